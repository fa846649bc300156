#pragma warning disable 1591

namespace CDWriterXPLib
{
    using System;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Calls through this dispatch interface are bound by DispId through IDispatch, not by slot
    /// order. Member names and order can change, but each DispId must keep matching the component's
    /// or calls reach the wrong method.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
    [Guid("645C36CC-AD81-4F5C-A68F-1E87A393C801")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DCDWriterXP {
        
        /// <summary>
        /// LicenseCode is marshaled as a BSTR in both directions. The attributes sit on each
        /// accessor separately, so changing one side changes only that direction.
        /// </summary>
        [DispId(1)]
        string LicenseCode { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// DispIds 2 through 10, except 7, are plain bool flags with no marshaling attributes. The
        /// interop layer converts them to and from the automation boolean.
        /// </summary>
        [DispId(2)]
        bool TestWrite { get; set; }
        
        [DispId(3)]
        bool CacheDataTrack { get; set; }
        
        [DispId(4)]
        bool CloseDisc { get; set; }
        
        [DispId(5)]
        bool CloseSession { get; set; }
        
        [DispId(6)]
        bool CacheAudioTracks { get; set; }
        
        /// <summary>
        /// WriteType has the same eWriteType type as the WriteMode parameters of
        /// GetDiscFreeSpaceBlocks and ConvertBlocksToBytes, so its value can be passed straight to
        /// them.
        /// </summary>
        [DispId(7)]
        eWriteType WriteType { get; set; }
        
        [DispId(8)]
        bool UseFileDates { get; set; }
        
        [DispId(9)]
        bool Joliet { get; set; }
        
        [DispId(10)]
        bool UseISOLevel1Filenames { get; set; }
        
        /// <summary>
        /// The nine Volume...Identifier properties, DispIds 11 to 19, all follow the LicenseCode
        /// pattern of a BSTR on both accessors. None of them takes or returns a length, and nothing
        /// on this side checks their content.
        /// </summary>
        [DispId(11)]
        string VolumeSystemIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(12)]
        string VolumeIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(13)]
        string VolumeSetIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(14)]
        string VolumePublisherIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(15)]
        string VolumeDataPreparerIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(16)]
        string VolumeApplicationIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(17)]
        string VolumeCopyrightFileIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(18)]
        string VolumeAbstractFileIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(19)]
        string VolumeBiblioFileIdentifier { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// String results are marshaled as BSTRs, as automation requires.
        /// </summary>
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetVersion();
        
        /// <summary>
        /// SetLogging takes the file name first and the on-or-off flag second, and returns a bool.
        /// </summary>
        [DispId(21)]
        bool SetLogging([MarshalAs(UnmanagedType.BStr)] string FileName, bool LoggingOn);
        
        /// <summary>
        /// GetLastError and GetErrorData take no arguments, so they can only describe state held
        /// inside the component.
        /// </summary>
        [DispId(22)]
        eCDError GetLastError();
        
        [DispId(23)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorData();
        
        /// <summary>
        /// GetDriveCount returns a short, and the drive index taken by GetDriveLetter,
        /// GetDriveVendor, GetDriveName and OpenDrive has the same type. Counts and indexes
        /// therefore cannot exceed 32,767.
        /// </summary>
        [DispId(24)]
        short GetDriveCount();
        
        [DispId(25)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDriveLetter(short DriveIndex);
        
        [DispId(26)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDriveVendor(short DriveIndex);
        
        [DispId(27)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDriveName(short DriveIndex);
        
        /// <summary>
        /// Drive indexes are shorts, matching GetDriveCount. Eject, LockDrive, WriteDisc and the
        /// other drive operations take no index.
        /// </summary>
        [DispId(28)]
        bool OpenDrive(short DriveIndex);
        
        [DispId(29)]
        bool Eject();
        
        [DispId(30)]
        bool CloseDriveTray();
        
        [DispId(31)]
        bool LockDrive();
        
        [DispId(32)]
        bool UnlockDrive();
        
        [DispId(33)]
        bool IsMediaLoaded();
        
        /// <summary>
        /// WriteDisc takes no arguments and returns only a bool. Any further detail would have to
        /// come through the sink interface below, which declares TrackWriteStart, TrackWriteStatus,
        /// WriteError and WritingComplete.
        /// </summary>
        [DispId(34)]
        bool WriteDisc();
        
        /// <summary>
        /// EraseDisc takes one bool, QuickErase, and returns a bool. The sink declares ErasingDisc
        /// and EraseComplete, and neither has parameters.
        /// </summary>
        [DispId(35)]
        bool EraseDisc(bool QuickErase);
        
        /// <summary>
        /// This CloseDisc argument shares its name with the CloseDisc property at DispId 4 but is a
        /// separate value passed with each call.
        /// </summary>
        [DispId(36)]
        bool CloseLastSession(bool CloseDisc);
        
        /// <summary>
        /// SpeedMultiplier and the result of GetMaxWriteSpeed are both shorts, so the value from
        /// GetMaxWriteSpeed can be passed to SetWriteSpeed without conversion.
        /// </summary>
        [DispId(37)]
        bool SetWriteSpeed(short SpeedMultiplier);
        
        [DispId(38)]
        short GetMaxWriteSpeed();
        
        /// <summary>
        /// CancelWrite returns nothing, so the call itself gives no result. The sink declares
        /// WritingCancelled, which takes no parameters.
        /// </summary>
        [DispId(39)]
        void CancelWrite();
        
        /// <summary>
        /// GetDriveCapability answers for one eCDRCapabilities value per call with a bool, so
        /// testing several capabilities takes one call each.
        /// </summary>
        [DispId(40)]
        bool GetDriveCapability(eCDRCapabilities DriveCapability);
        
        [DispId(41)]
        eDiscStatus GetDiscStatus();
        
        [DispId(42)]
        eDiscType GetDiscType();
        
        [DispId(43)]
        bool IsDiscRewritable();
        
        /// <summary>
        /// Free space is given in blocks for the given write mode. Use ConvertBlocksToBytes with
        /// that mode to get bytes.
        /// </summary>
        [DispId(44)]
        int GetDiscFreeSpaceBlocks(eWriteType WriteMode);
        
        /// <summary>
        /// Pass the same write mode used with GetDiscFreeSpaceBlocks. The mode is a parameter here,
        /// so the bytes-per-block result depends on it.
        /// </summary>
        [DispId(45)]
        int ConvertBlocksToBytes(int Blocks, eWriteType WriteMode);
        
        /// <summary>
        /// Unlike ConvertBlocksToBytes, this conversion takes only the block count and no
        /// write-mode argument.
        /// </summary>
        [DispId(46)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ConvertBlocksToMSFString(int Blocks);
        
        /// <summary>
        /// GetSessionCount returns a short and GetLastSessionStatus an eSessionStatus. Neither
        /// takes an index, so these two calls give the status of the last session only.
        /// </summary>
        [DispId(47)]
        short GetSessionCount();
        
        [DispId(48)]
        eSessionStatus GetLastSessionStatus();
        
        /// <summary>
        /// ClearISOImage returns nothing. The sink declares ISOImageReset, which has no parameters.
        /// </summary>
        [DispId(49)]
        void ClearISOImage();
        
        /// <summary>
        /// The ISO size comes back in blocks with no write mode attached, while
        /// ConvertBlocksToBytes needs one. GetISOFileCount, GetISODirectoryCount and
        /// GetISODirectoryDepth return plain ints.
        /// </summary>
        [DispId(50)]
        int GetISOVolumeSizeBlocks();
        
        [DispId(51)]
        int GetISOFileCount();
        
        [DispId(52)]
        int GetISODirectoryCount();
        
        [DispId(53)]
        int GetISODirectoryDepth();
        
        /// <summary>
        /// DoesISOItemExist takes only a destination path. RemoveISOItem takes the same kind of
        /// argument, and so does the first parameter of InsertISOItem and CloneDirectoryToISO.
        /// </summary>
        [DispId(54)]
        bool DoesISOItemExist([MarshalAs(UnmanagedType.BStr)] string DestinationPath);
        
        /// <summary>
        /// Destination comes first and source second. Both are BSTR strings, so swapping them still
        /// compiles and reaches the component with the roles reversed.
        /// </summary>
        [DispId(55)]
        bool InsertISOItem(
                    [MarshalAs(UnmanagedType.BStr)] string DestinationPath, 
                    [MarshalAs(UnmanagedType.BStr)] string SourcePath);

        /// <summary>
        /// CloneDirectoryToISO keeps the same destination-then-source order as InsertISOItem, and a
        /// swap compiles here as well.
        /// </summary>
        [DispId(56)]
        bool CloneDirectoryToISO(
                            [MarshalAs(UnmanagedType.BStr)] string DestinationPath, 
                            [MarshalAs(UnmanagedType.BStr)] string SourcePath);

        [DispId(57)]
        bool RemoveISOItem([MarshalAs(UnmanagedType.BStr)] string DestinationPath);

        /// <summary>
        /// Files and directories are renamed through separate members, each taking a destination
        /// path followed by a new name.
        /// </summary>
        [DispId(58)]
        bool RenameISOFile(
                    [MarshalAs(UnmanagedType.BStr)] string DestinationPath, 
                    [MarshalAs(UnmanagedType.BStr)] string NewFileName);

        [DispId(59)]
        bool RenameISODirectory(
                            [MarshalAs(UnmanagedType.BStr)] string OriginalDestPath, 
                            [MarshalAs(UnmanagedType.BStr)] string NewDirName);

        /// <summary>
        /// CreateISOImageFile and WriteISOImage each take one BSTR file name and return a bool.
        /// </summary>
        [DispId(60)]
        bool CreateISOImageFile([MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(61)]
        bool WriteISOImage([MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// Returns only a bool. No item list comes back from this call itself.
        /// </summary>
        [DispId(62)]
        bool EnumerateISOItems([MarshalAs(UnmanagedType.BStr)] string ParentDestPath);

        /// <summary>
        /// ClearAudioTracks returns nothing. GetAudioTrackCount returns a short, the same type as
        /// the track numbers used by InsertAudioTrack and RemoveAudioTrack.
        /// </summary>
        [DispId(63)]
        void ClearAudioTracks();
        
        [DispId(64)]
        short GetAudioTrackCount();        
        
        /// <summary>
        /// Reports blocks, in parallel with GetISOVolumeSizeBlocks for the data image.
        /// </summary>
        [DispId(65)]
        int GetAudioVolumeSizeBlocks();
        
        [DispId(66)]
        bool RemoveAudioTrack(short Track);
        
        /// <summary>
        /// Track numbers are shorts here and in RemoveAudioTrack and the track events.
        /// </summary>
        [DispId(67)]
        bool InsertAudioTrack([MarshalAs(UnmanagedType.BStr)] string FileName, short Track);
               
        /// <summary>
        /// Returns nothing. The events interface has EnumAudioTrack, which carries per-track file
        /// name, format, sizes and number.
        /// </summary>
        [DispId(68)]
        void EnumerateAudioTracks();
        
        /// <summary>
        /// ImportISOTrack takes a single flag named for Joliet, which is separate from the Joliet
        /// property at DispId 9.
        /// </summary>
        [DispId(69)]
        bool ImportISOTrack(bool ImportJoliet);
        
        /// <summary>
        /// SetBurnProofMode returns a bool, and IsDriveBurnProofCapable takes no arguments. Neither
        /// takes a drive index.
        /// </summary>
        [DispId(70)]
        bool SetBurnProofMode(bool UseBurnProof);
        
        [DispId(71)]
        bool IsDriveBurnProofCapable();
        
        [DispId(72)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetATIPInfoString();
        
        /// <summary>
        /// -552 is the standard automation DISPID for an About box, so this member sits outside the
        /// 20-72 range used by the other methods.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
    }
    
    /// <summary>
    /// Event sink interface. Its DispIds restart at 1 and are separate from those of _DCDWriterXP,
    /// so the shared value 20 is not a conflict.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("0556E412-29B7-4711-A128-D1C018AF378A")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DCDWriterXPEvents {
        
        /// <summary>
        /// The first eight sink methods, DispIds 1 to 8, take no parameters, and each has a
        /// matching parameterless delegate below.
        /// </summary>
        [DispId(1)]
        void ClosingDisc();
        
        [DispId(2)]
        void ClosingSession();
        
        [DispId(3)]
        void ErasingDisc();
        
        [DispId(4)]
        void EraseComplete();
        
        [DispId(5)]
        void WritingCancelled();
        
        [DispId(6)]
        void WritingComplete();
        
        [DispId(7)]
        void PreparingToWrite();
        
        [DispId(8)]
        void CreatingDirectories();
        
        /// <summary>
        /// TrackWriteStart carries a short track and an int block count. TrackWriteStatus and
        /// ClosingTrack identify their track with the same short type.
        /// </summary>
        [DispId(9)]
        void TrackWriteStart(short Track, int BlocksToWrite);
        
        /// <summary>
        /// DeviceBufferUsed is a short reported alongside the running block count for the track
        /// announced by TrackWriteStart.
        /// </summary>
        [DispId(10)]
        void TrackWriteStatus(
                            short Track, 
                            int BlocksWritten, 
                            short DeviceBufferUsed);
        
        /// <summary>
        /// Carries both a write-level error and a device-level eCDError, the same type GetLastError
        /// returns.
        /// </summary>
        [DispId(11)]
        void WriteError(eWriteError WriteError, eCDError DeviceError);
        
        [DispId(12)]
        void ClosingTrack(short Track);
        
        /// <summary>
        /// ReadBufferUsed and TrackWriteStatus's DeviceBufferUsed are both shorts, but they belong
        /// to different events, so a handler for one receives nothing from the other.
        /// </summary>
        [DispId(13)]
        void ReadBufferStatus(short ReadBufferUsed);
        
        /// <summary>
        /// CachingTrack gives a track and the number of blocks to cache. CachingTrackStatus carries
        /// only BlocksCached with no track, so a handler that needs the track must keep it from
        /// CachingTrack.
        /// </summary>
        [DispId(14)]
        void CachingTrack(short Track, int BlocksToCache);
        
        [DispId(15)]
        void CachingTrackStatus(int BlocksCached);
        
        /// <summary>
        /// ReadingFile carries an int index rather than a path or a name.
        /// </summary>
        [DispId(16)]
        void ReadingFile(int FileIndex);
        
        /// <summary>
        /// The sizes arrive as two separate ints, one in blocks and one in bytes, and nothing in
        /// this interface derives one from the other.
        /// </summary>
        [DispId(17)]
        void EnumAudioTrack(
                    [MarshalAs(UnmanagedType.BStr)] string FileName, 
                    eAudioFormat TrackFormat, 
                    int TotalSizeBlocks, 
                    int TotalSizeBytes, 
                    short TrackNumber);
        
        /// <summary>
        /// FileDate crosses the dispatch boundary as an automation date and FileSize as a 32-bit
        /// int.
        /// </summary>
        [DispId(18)]
        void ISOItemAdded([MarshalAs(UnmanagedType.BStr)] string ParentDestPath, 
                          [MarshalAs(UnmanagedType.BStr)] string ItemDestPath, 
                          [MarshalAs(UnmanagedType.BStr)] string ItemName, 
                          [MarshalAs(UnmanagedType.BStr)] string SourceFilePath, 
                          bool IsDirectory, 
                          DateTime FileDate, 
                          int FileSize);
        
        /// <summary>
        /// ISOItemRemoved passes the destination path, the item name and the directory flag. Unlike
        /// ISOItemAdded, it passes no source path, date or size.
        /// </summary>
        [DispId(19)]
        void ISOItemRemoved(
                    [MarshalAs(UnmanagedType.BStr)] string DestinationPath, 
                    [MarshalAs(UnmanagedType.BStr)] string ItemName, 
                    bool IsDirectory);
        
        /// <summary>
        /// ISOItemRenamed adds NewItemName to the old and new paths that ISODestPathChanged also
        /// carries, with the same IsDirectory flag at the end.
        /// </summary>
        [DispId(20)]
        void ISOItemRenamed(
                    [MarshalAs(UnmanagedType.BStr)] string OldDestPath, 
                    [MarshalAs(UnmanagedType.BStr)] string NewDestPath, 
                    [MarshalAs(UnmanagedType.BStr)] string NewItemName, 
                    bool IsDirectory);
        
        [DispId(21)]
        void ISODestPathChanged(
                            [MarshalAs(UnmanagedType.BStr)] string OldDestPath, 
                            [MarshalAs(UnmanagedType.BStr)] string NewDestPath, 
                            bool IsDirectory);
        
        /// <summary>
        /// Same parameter layout as ISOItemAdded. This is the event through which
        /// EnumerateISOItems' entries can be delivered, since that method returns only a bool.
        /// </summary>
        [DispId(22)]
        void EnumISOItems(
                    [MarshalAs(UnmanagedType.BStr)] string ParentDestPath,
                    [MarshalAs(UnmanagedType.BStr)] string ItemDestPath,
                    [MarshalAs(UnmanagedType.BStr)] string ItemName, 
                    [MarshalAs(UnmanagedType.BStr)] string SourceFilePath, 
                    bool IsDirectory, 
                    DateTime FileDate, 
                    int FileSize);
        
        /// <summary>
        /// TrackFileError puts the error code before the file name.
        /// </summary>
        [DispId(23)]
        void TrackFileError(
                        eTrackFileError FileError, 
                        [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        [DispId(24)]
        void ISOImageReset();
        
        /// <summary>
        /// ReplaceFile is passed by reference, so a value the handler assigns goes back to the
        /// component; a handler that leaves it untouched hands back whatever value the component
        /// passed in.
        /// </summary>
        [DispId(25)]
        void ReplaceImportedISOFile(
                                [MarshalAs(UnmanagedType.BStr)] string DestPath, 
                                [MarshalAs(UnmanagedType.BStr)] string NewSourcePath, 
                                [MarshalAs(UnmanagedType.BStr)] string FileName, 
                                ref bool ReplaceFile);
    }
    
    /// <summary>
    /// These delegates are not exposed to COM. Each must keep the same parameter types and order as
    /// the matching method of _DCDWriterXPEvents.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_CachingTrackEventHandler(
                    short Track, 
                    int BlocksToCache);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_CachingTrackStatusEventHandler(int BlocksCached);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ClosingDiscEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ClosingSessionEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ClosingTrackEventHandler(short Track);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_CreatingDirectoriesEventHandler();
    
    /// <summary>
    /// ReplaceFile is ref here too, so a handler invoked through this delegate can assign it and
    /// the caller sees the new value.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler(string DestPath, string NewSourcePath, string FileName, ref bool ReplaceFile);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ISOImageResetEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_TrackFileErrorEventHandler(eTrackFileError FileError, string FileName);
    
    /// <summary>
    /// The EnumISOItems and ISOItemAdded delegates have identical signatures, so one method can be
    /// subscribed to both events. The two delegate types still cannot be converted to each other.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_EnumISOItemsEventHandler(string ParentDestPath, string ItemDestPath, string ItemName, string SourceFilePath, bool IsDirectory, DateTime FileDate, int FileSize);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ISODestPathChangedEventHandler(string OldDestPath, string NewDestPath, bool IsDirectory);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ISOItemRenamedEventHandler(string OldDestPath, string NewDestPath, string NewItemName, bool IsDirectory);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ISOItemRemovedEventHandler(string DestinationPath, string ItemName, bool IsDirectory);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ISOItemAddedEventHandler(string ParentDestPath, string ItemDestPath, string ItemName, string SourceFilePath, bool IsDirectory, DateTime FileDate, int FileSize);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_EnumAudioTrackEventHandler(string FileName, eAudioFormat TrackFormat, int TotalSizeBlocks, int TotalSizeBytes, short TrackNumber);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ReadingFileEventHandler(int FileIndex);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ReadBufferStatusEventHandler(short ReadBufferUsed);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_WriteErrorEventHandler(eWriteError WriteError, eCDError DeviceError);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_TrackWriteStatusEventHandler(short Track, int BlocksWritten, short DeviceBufferUsed);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_TrackWriteStartEventHandler(short Track, int BlocksToWrite);
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_PreparingToWriteEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_WritingCompleteEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_WritingCancelledEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_EraseCompleteEventHandler();
    
    [ComVisible(false)]
    public delegate void _DCDWriterXPEvents_ErasingDiscEventHandler();
    
    public enum eWriteType { }
    
    public enum eSessionStatus { }
    
    public enum eDiscType { }
    
    public enum eDiscStatus { }
    
    public enum eCDRCapabilities { }
    
    public enum eCDError { }
    
    public enum eTrackFileError { }
    
    public enum eAudioFormat { }
    
    public enum eWriteError { }
    
    /// <summary>
    /// The coclass interface: the control's methods and its events on one type.
    /// </summary>
    [Guid("645C36CC-AD81-4F5C-A68F-1E87A393C801")]
    [CoClass(typeof(CDWriterXPClass))]
    [ComImport()]
    public interface CDWriterXP : _DCDWriterXP, _DCDWriterXPEvents_Event {
    }
    
    /// <summary>
    /// The control's events as .NET events; _DCDWriterXPEvents_EventProvider connects each
    /// handler to the connection point of _DCDWriterXPEvents.
    /// </summary>
    [ComEventInterface(typeof(_DCDWriterXPEvents), typeof(_DCDWriterXPEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DCDWriterXPEvents_Event {
        /// <summary>
        /// Declared in descending DispId order, from ReplaceImportedISOFile at 25 down to
        /// ClosingDisc at 1. The order does not matter, because _DCDWriterXPEvents_EventProvider
        /// implements each event by name.
        /// </summary>
        event _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler ReplaceImportedISOFile;
        event _DCDWriterXPEvents_ISOImageResetEventHandler ISOImageReset;
        event _DCDWriterXPEvents_TrackFileErrorEventHandler TrackFileError;
        event _DCDWriterXPEvents_EnumISOItemsEventHandler EnumISOItems;
        event _DCDWriterXPEvents_ISODestPathChangedEventHandler ISODestPathChanged;
        event _DCDWriterXPEvents_ISOItemRenamedEventHandler ISOItemRenamed;
        event _DCDWriterXPEvents_ISOItemRemovedEventHandler ISOItemRemoved;
        event _DCDWriterXPEvents_ISOItemAddedEventHandler ISOItemAdded;
        event _DCDWriterXPEvents_EnumAudioTrackEventHandler EnumAudioTrack;
        event _DCDWriterXPEvents_ReadingFileEventHandler ReadingFile;
        event _DCDWriterXPEvents_CachingTrackStatusEventHandler CachingTrackStatus;
        event _DCDWriterXPEvents_CachingTrackEventHandler CachingTrack;
        event _DCDWriterXPEvents_ReadBufferStatusEventHandler ReadBufferStatus;
        event _DCDWriterXPEvents_ClosingTrackEventHandler ClosingTrack;
        event _DCDWriterXPEvents_WriteErrorEventHandler WriteError;
        event _DCDWriterXPEvents_TrackWriteStatusEventHandler TrackWriteStatus;
        event _DCDWriterXPEvents_TrackWriteStartEventHandler TrackWriteStart;
        event _DCDWriterXPEvents_CreatingDirectoriesEventHandler CreatingDirectories;
        event _DCDWriterXPEvents_PreparingToWriteEventHandler PreparingToWrite;
        event _DCDWriterXPEvents_WritingCompleteEventHandler WritingComplete;
        event _DCDWriterXPEvents_WritingCancelledEventHandler WritingCancelled;
        event _DCDWriterXPEvents_EraseCompleteEventHandler EraseComplete;
        event _DCDWriterXPEvents_ErasingDiscEventHandler ErasingDisc;
        event _DCDWriterXPEvents_ClosingSessionEventHandler ClosingSession;
        event _DCDWriterXPEvents_ClosingDiscEventHandler ClosingDisc;
    }
}
#pragma warning restore 1591
