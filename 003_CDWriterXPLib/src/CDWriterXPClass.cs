/*
 * Lets .NET code create and drive a COM ActiveX control: constructing CDWriterXPClass makes the
 * runtime create the COM object registered under the class GUID. Every member is extern, so each
 * call, property access and event subscription is carried by the runtime to that object, and no
 * managed body runs. The two partial parts merge into one type: methods with DispIds 20 to 72 plus
 * -552 in one part, properties and events in the other. Strings cross as BSTRs, drives and tracks
 * are addressed by short indexes, most operations report a bool, and the parameterless queries
 * read state the object keeps between calls.
 */
namespace CDWriterXPLib
{
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("87C8091C-A3D9-4532-8984-E1FB6D23BB81")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("CDWriterXPLib._DCDWriterXPEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public partial class CDWriterXPClass : _DCDWriterXP, CDWriterXP, _DCDWriterXPEvents_Event
    {
        /// <summary>
        /// The marshaler converts the returned BSTR into a managed string and frees the BSTR.
        /// DispId 20 is the lowest method id; ids 1 to 19 belong to the properties in the other
        /// part of the class.
        /// </summary>
        [System.Runtime.InteropServices.DispId(20)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetVersion();
        /// <summary>
        /// FileName is marshaled to a BSTR that exists only for this call, and LoggingOn is
        /// marshaled as a COM boolean. A false return is only a value, not an exception, so callers
        /// must check it themselves.
        /// </summary>
        [System.Runtime.InteropServices.DispId(21)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool SetLogging([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, bool LoggingOn);
        /// <summary>
        /// It takes no argument, so the eCDError it returns is state held inside the COM object
        /// from earlier calls. It is a member of this control and unrelated to Win32 error
        /// retrieval through Marshal.GetLastWin32Error.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern CDWriterXPLib.eCDError GetLastError();
        /// <summary>
        /// Like GetLastError, it takes nothing and so reports state the object already holds. Its
        /// text is produced entirely by the control and reaches managed code as a converted BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispId(23)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetErrorData();
        /// <summary>
        /// Returns a short count. The DriveIndex parameters of GetDriveLetter, GetDriveVendor,
        /// GetDriveName and OpenDrive are shorts too, so the count and the indexes share one 16-bit
        /// range.
        /// </summary>
        [System.Runtime.InteropServices.DispId(24)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern short GetDriveCount();
        /// <summary>
        /// The control resolves DriveIndex and returns a BSTR. The wrapper does no range check, so
        /// what an index outside the count yields is decided by the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(25)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetDriveLetter(short DriveIndex);
        /// <summary>
        /// Has the same shape as GetDriveLetter and GetDriveName: one short index in, one marshaled
        /// string out, with the lookup done inside the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(26)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetDriveVendor(short DriveIndex);
        /// <summary>
        /// Each of the three per-index string queries takes the index afresh, so they can be called
        /// in any order and need no opened drive in their signatures.
        /// </summary>
        [System.Runtime.InteropServices.DispId(27)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetDriveName(short DriveIndex);
        /// <summary>
        /// This is the only DriveIndex method that returns bool. The drive actions and disc queries
        /// that follow take no index, so the drive they act on is state inside the control rather
        /// than something passed per call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(28)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool OpenDrive(short DriveIndex);
        /// <summary>
        /// Parameterless and bool-returning. Like the tray, lock and media calls after it, it
        /// cannot name a drive, so its target is whatever the control currently holds.
        /// </summary>
        [System.Runtime.InteropServices.DispId(29)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool Eject();
        /// <summary>
        /// A false return is the only failure signal this signature carries. After one,
        /// GetLastError and GetErrorData are the members that can say more.
        /// </summary>
        [System.Runtime.InteropServices.DispId(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool CloseDriveTray();
        /// <summary>
        /// LockDrive and UnlockDrive share no argument, so any lock state lives in the control
        /// between the two calls, and pairing them is left to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool LockDrive();
        /// <summary>
        /// Counterpart to LockDrive. It takes nothing, so it can only act on the drive state the
        /// control already holds.
        /// </summary>
        [System.Runtime.InteropServices.DispId(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool UnlockDrive();
        /// <summary>
        /// Here the bool is the answer itself, so a false result cannot, from the signature alone,
        /// be told apart from a query that failed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(33)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool IsMediaLoaded();
        /// <summary>
        /// No arguments are passed, so whatever it writes and whatever options it honours must
        /// already be held by the control, set through properties and the content-building methods.
        /// </summary>
        [System.Runtime.InteropServices.DispId(34)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool WriteDisc();
        /// <summary>
        /// QuickErase is the only input and crosses as a COM boolean. The result is the control's
        /// own success flag; EraseComplete and ErasingDisc events are declared in the other part.
        /// </summary>
        [System.Runtime.InteropServices.DispId(35)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool EraseDisc(bool QuickErase);
        /// <summary>
        /// The CloseDisc argument shares its name with the CloseDisc property (DispId 4), but it is
        /// a separate value that applies to this call only.
        /// </summary>
        [System.Runtime.InteropServices.DispId(36)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool CloseLastSession(bool CloseDisc);
        /// <summary>
        /// SpeedMultiplier is a short, as is the result of GetMaxWriteSpeed, so a value read from
        /// one fits the other. How an out-of-range value is treated is up to the control; only the
        /// bool comes back.
        /// </summary>
        [System.Runtime.InteropServices.DispId(37)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool SetWriteSpeed(short SpeedMultiplier);
        /// <summary>
        /// Returns the short that pairs with SetWriteSpeed's parameter. It takes no drive index, so
        /// it reports on the control's current drive state.
        /// </summary>
        [System.Runtime.InteropServices.DispId(38)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern short GetMaxWriteSpeed();
        /// <summary>
        /// Returns nothing, so the call gives no confirmation in itself. A WritingCancelled event
        /// is declared in the other part of the class.
        /// </summary>
        [System.Runtime.InteropServices.DispId(39)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void CancelWrite();
        /// <summary>
        /// One capability per call: the eCDRCapabilities value is marshaled as its underlying
        /// integer and the control answers true or false. Testing several capabilities therefore
        /// means several calls into the object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(40)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool GetDriveCapability(CDWriterXPLib.eCDRCapabilities DriveCapability);
        /// <summary>
        /// The integer from the control is cast to eDiscStatus without validation. A number the
        /// enum does not name still arrives, so a switch on it needs a default branch.
        /// </summary>
        [System.Runtime.InteropServices.DispId(41)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern CDWriterXPLib.eDiscStatus GetDiscStatus();
        /// <summary>
        /// Uses the same enum-return path as GetDiscStatus, with the same need to handle values
        /// outside the declared eDiscType members.
        /// </summary>
        [System.Runtime.InteropServices.DispId(42)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern CDWriterXPLib.eDiscType GetDiscType();
        /// <summary>
        /// A bool query with no argument, so it depends on the drive state the control already
        /// holds.
        /// </summary>
        [System.Runtime.InteropServices.DispId(43)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool IsDiscRewritable();
        /// <summary>
        /// Returns an int count that can depend on the eWriteType passed. ConvertBlocksToBytes
        /// takes the same enum, so converting with the mode that produced the count keeps the
        /// figures consistent.
        /// </summary>
        [System.Runtime.InteropServices.DispId(44)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetDiscFreeSpaceBlocks(CDWriterXPLib.eWriteType WriteMode);
        /// <summary>
        /// The result is an int, so any figure above Int32.MaxValue (2,147,483,647) cannot be
        /// represented by this signature.
        /// </summary>
        [System.Runtime.InteropServices.DispId(45)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int ConvertBlocksToBytes(int Blocks, CDWriterXPLib.eWriteType WriteMode);
        /// <summary>
        /// The conversion happens in the control; the managed side only receives the finished BSTR,
        /// so its layout comes from the control's output.
        /// </summary>
        [System.Runtime.InteropServices.DispId(46)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string ConvertBlocksToMSFString(int Blocks);
        /// <summary>
        /// A short count from the control's current state. No session index is taken anywhere in
        /// the class: GetLastSessionStatus reports only on the last one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(47)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern short GetSessionCount();
        /// <summary>
        /// Returns an eSessionStatus cast from the control's integer, with the same need as the
        /// other enum results to handle values the enum does not name.
        /// </summary>
        [System.Runtime.InteropServices.DispId(48)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern CDWriterXPLib.eSessionStatus GetLastSessionStatus();
        /// <summary>
        /// Returns nothing. An ISOImageReset event is declared in the other part, and the Insert,
        /// Clone, Remove and Rename methods below work on the same ISO content.
        /// </summary>
        [System.Runtime.InteropServices.DispId(49)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void ClearISOImage();
        /// <summary>
        /// An int that can be passed as the Blocks argument of ConvertBlocksToBytes or
        /// ConvertBlocksToMSFString.
        /// </summary>
        [System.Runtime.InteropServices.DispId(50)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetISOVolumeSizeBlocks();
        /// <summary>
        /// GetISOFileCount, GetISODirectoryCount and GetISODirectoryDepth are separate int reads of
        /// state the control holds, so each reflects the calls made before it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(51)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetISOFileCount();
        /// <summary>
        /// A separate call from GetISOFileCount, so reading both gives two snapshots rather than
        /// one consistent pair if the content changes in between.
        /// </summary>
        [System.Runtime.InteropServices.DispId(52)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetISODirectoryCount();
        /// <summary>
        /// Returns an int depth; which level the root counts as is defined by the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(53)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetISODirectoryDepth();
        /// <summary>
        /// DestinationPath is the same kind of path that the insert, remove and rename methods take
        /// as their target, as opposed to the SourcePath arguments of the insert and clone methods.
        /// </summary>
        [System.Runtime.InteropServices.DispId(54)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool DoesISOItemExist([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestinationPath);
        /// <summary>
        /// DestinationPath comes first and SourcePath second. Both are strings, so swapping them
        /// compiles without warning, and both are marshaled as BSTRs for the call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(55)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool InsertISOItem([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestinationPath, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourcePath);
        /// <summary>
        /// Uses the same argument order as InsertISOItem, destination then source. A bool carries
        /// no count, so a false return does not say how much was added.
        /// </summary>
        [System.Runtime.InteropServices.DispId(56)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool CloneDirectoryToISO([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestinationPath, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourcePath);
        /// <summary>
        /// Takes only the destination-side path. An ISOItemRemoved event is declared alongside the
        /// other events.
        /// </summary>
        [System.Runtime.InteropServices.DispId(57)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool RemoveISOItem([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestinationPath);
        /// <summary>
        /// Files and directories are renamed by separate methods. Going by its parameter name, the
        /// second argument is a name, NewFileName, not a second path.
        /// </summary>
        [System.Runtime.InteropServices.DispId(58)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool RenameISOFile([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestinationPath, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NewFileName);
        /// <summary>
        /// The directory counterpart: it takes the current destination path first and the new
        /// directory name second, and reports only a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispId(59)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool RenameISODirectory([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string OriginalDestPath, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NewDirName);
        /// <summary>
        /// Takes a file name rather than using the drive held by the control, and reports only a
        /// bool.
        /// </summary>
        [System.Runtime.InteropServices.DispId(60)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool CreateISOImageFile([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Shares its exact signature with CreateISOImageFile, so calling the wrong one of the two
        /// compiles without complaint.
        /// </summary>
        [System.Runtime.InteropServices.DispId(61)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool WriteISOImage([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Returns only a bool, so the items themselves do not come back from this call. The class
        /// declares an EnumISOItems event, and a handler attached before the call is where the
        /// control can report them.
        /// </summary>
        [System.Runtime.InteropServices.DispId(62)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool EnumerateISOItems([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParentDestPath);
        /// <summary>
        /// Returns nothing and is a separate call from ClearISOImage. An ISOImageReset event exists
        /// for the ISO side only.
        /// </summary>
        [System.Runtime.InteropServices.DispId(63)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void ClearAudioTracks();
        /// <summary>
        /// A short count, matching the short Track index used by RemoveAudioTrack and
        /// InsertAudioTrack.
        /// </summary>
        [System.Runtime.InteropServices.DispId(64)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern short GetAudioTrackCount();
        /// <summary>
        /// An int count, the audio counterpart of GetISOVolumeSizeBlocks, which
        /// ConvertBlocksToBytes accepts as its Blocks argument.
        /// </summary>
        [System.Runtime.InteropServices.DispId(65)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetAudioVolumeSizeBlocks();
        /// <summary>
        /// Track is a short index. Whether later tracks shift after a removal is decided by the
        /// control, so recount with GetAudioTrackCount rather than reuse older indexes.
        /// </summary>
        [System.Runtime.InteropServices.DispId(66)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool RemoveAudioTrack(short Track);
        /// <summary>
        /// FileName comes first and the short Track position second. The bool result is the
        /// control's verdict; a TrackFileError event is declared in the other part.
        /// </summary>
        [System.Runtime.InteropServices.DispId(67)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool InsertAudioTrack([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, short Track);
        /// <summary>
        /// Void and argument-free, so nothing returns from the call itself. An EnumAudioTrack event
        /// is declared, and a handler must be attached beforehand to see what the control reports.
        /// </summary>
        [System.Runtime.InteropServices.DispId(68)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void EnumerateAudioTracks();
        /// <summary>
        /// ImportJoliet is its own per-call argument. The Joliet property (DispId 9) is a separate
        /// member, and a ReplaceImportedISOFile event is declared in the other part.
        /// </summary>
        [System.Runtime.InteropServices.DispId(69)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool ImportISOTrack(bool ImportJoliet);
        /// <summary>
        /// Requesting the mode and asking whether the drive supports it are separate calls. The
        /// bool here is the control's answer to the request.
        /// </summary>
        [System.Runtime.InteropServices.DispId(70)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool SetBurnProofMode(bool UseBurnProof);
        /// <summary>
        /// A dedicated bool query beside the general GetDriveCapability. It takes no index, so it
        /// reflects the control's current drive.
        /// </summary>
        [System.Runtime.InteropServices.DispId(71)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool IsDriveBurnProofCapable();
        /// <summary>
        /// Returns a BSTR assembled by the control; to managed code it is plain text, not a parsed
        /// structure.
        /// </summary>
        [System.Runtime.InteropServices.DispId(72)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetATIPInfoString();
        /// <summary>
        /// -552 is the standard OLE dispatch id for an about box, so hosts that look for that id
        /// find this method. It returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// The control's properties (DispIds 1 to 19) and its events, as the coclass exposes them.
    /// </summary>
    public partial class CDWriterXPClass
    {
        /// <summary>
        /// Every accessor below is an extern call into the COM object, not a managed field read, so
        /// each get or set crosses the interop boundary. The class carries FLicensed, meaning COM
        /// may require a license at creation; this string is a separate run-time member.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern string LicenseCode { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// A flag held by the control between calls. Because WriteDisc takes no arguments, options
        /// like this must be set before a write rather than passed to it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern bool TestWrite { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The data-track caching flag is independent of CacheAudioTracks (DispId 6). CachingTrack
        /// and CachingTrackStatus events are declared below.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern bool CacheDataTrack { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// A property held by the control, distinct from the CloseDisc argument of
        /// CloseLastSession. Setting one does not pass a value to the other through this wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern bool CloseDisc { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Another bool held by the control, with its own DispId and separate from the CloseDisc
        /// property above it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern bool CloseSession { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Independent of CacheDataTrack, so each kind of content can be given its own setting.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern bool CacheAudioTracks { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Holds an eWriteType, the enum GetDiscFreeSpaceBlocks and ConvertBlocksToBytes take
        /// explicitly. Passing this property's value to them keeps their figures in step with the
        /// mode set here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        public virtual extern CDWriterXPLib.eWriteType WriteType { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// A bool held by the control; like the other flags, it is a separate round trip to read or
        /// change.
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        public virtual extern bool UseFileDates { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Joliet and UseISOLevel1Filenames are independent flags, and nothing here stops both
        /// being set, so how they combine is up to the control.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)]
        public virtual extern bool Joliet { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Read and written separately from Joliet; the wrapper adds no coupling between the two.
        /// </summary>
        [System.Runtime.InteropServices.DispId(10)]
        public virtual extern bool UseISOLevel1Filenames { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// VolumeSystemIdentifier through VolumeBiblioFileIdentifier are nine string properties.
        /// Each setter hands a BSTR to the control, and any length or character rule is left to the
        /// control, since the wrapper checks nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(11)]
        public virtual extern string VolumeSystemIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Same marshaling as the other identifier strings: a BSTR on set, a converted managed
        /// string on get.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)]
        public virtual extern string VolumeIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(13)]
        public virtual extern string VolumeSetIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(14)]
        public virtual extern string VolumePublisherIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(15)]
        public virtual extern string VolumeDataPreparerIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(16)]
        public virtual extern string VolumeApplicationIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(17)]
        public virtual extern string VolumeCopyrightFileIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(18)]
        public virtual extern string VolumeAbstractFileIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        [System.Runtime.InteropServices.DispId(19)]
        public virtual extern string VolumeBiblioFileIdentifier { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Each event is extern: adding or removing a handler makes the runtime connect or
        /// disconnect a sink on the _DCDWriterXPEvents source interface, and each delegate type
        /// fixes the arguments its handler receives.
        /// </summary>
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ReplaceImportedISOFileEventHandler ReplaceImportedISOFile;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ISOImageResetEventHandler ISOImageReset;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_TrackFileErrorEventHandler TrackFileError;
        /// <summary>
        /// ISO-side events (this one and the three rename, remove and add events after it) share
        /// names with the ISO methods above. Handlers must be attached before the call whose
        /// effects they are meant to see.
        /// </summary>
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_EnumISOItemsEventHandler EnumISOItems;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ISODestPathChangedEventHandler ISODestPathChanged;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ISOItemRenamedEventHandler ISOItemRenamed;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ISOItemRemovedEventHandler ISOItemRemoved;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ISOItemAddedEventHandler ISOItemAdded;
        /// <summary>
        /// The event declared alongside EnumerateAudioTracks, which returns nothing itself.
        /// </summary>
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_EnumAudioTrackEventHandler EnumAudioTrack;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ReadingFileEventHandler ReadingFile;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_CachingTrackStatusEventHandler CachingTrackStatus;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_CachingTrackEventHandler CachingTrack;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ReadBufferStatusEventHandler ReadBufferStatus;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ClosingTrackEventHandler ClosingTrack;
        /// <summary>
        /// WriteError sits among the write-progress events, so a failure can reach the caller
        /// through this handler as well as through a method's bool result.
        /// </summary>
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_WriteErrorEventHandler WriteError;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_TrackWriteStatusEventHandler TrackWriteStatus;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_TrackWriteStartEventHandler TrackWriteStart;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_CreatingDirectoriesEventHandler CreatingDirectories;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_PreparingToWriteEventHandler PreparingToWrite;
        /// <summary>
        /// The completion and cancellation events come separately, so a caller waiting for a write
        /// to end must handle both WritingComplete and WritingCancelled.
        /// </summary>
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_WritingCompleteEventHandler WritingComplete;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_WritingCancelledEventHandler WritingCancelled;
        /// <summary>
        /// The erase and closing events (this one through ClosingDisc) are declared near EraseDisc
        /// and CloseLastSession; removing handlers once they are done disconnects the sink again.
        /// </summary>
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_EraseCompleteEventHandler EraseComplete;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ErasingDiscEventHandler ErasingDisc;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ClosingSessionEventHandler ClosingSession;
        public virtual extern event CDWriterXPLib._DCDWriterXPEvents_ClosingDiscEventHandler ClosingDisc;
    }
}
