// Stand-in for the CD-writer ActiveX control, compiled into the AxCDWriterXPLib project. It carries
// the control's CLSID, so the AxHost stand-in creates it for AxCDWriterXP. There is no CD-R drive
// here: the drive is a folder, "disc" in the working folder, and writing the disc copies what is
// queued (audio tracks, then data files) into it, replacing what the last write left there.
// Members that nothing in the program calls are one line each.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace CDWriterXPLib
{
    [Guid("87C8091C-A3D9-4532-8984-E1FB6D23BB81")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CDWriterXPDrive : _DCDWriterXP
    {
        private readonly List<string> audioTracks = new List<string>();
        private readonly List<KeyValuePair<string, string>> isoItems = new List<KeyValuePair<string, string>>();

        public static string DiscFolder
        {
            get { return Path.Combine(Environment.CurrentDirectory, "disc"); }
        }

        public void ClearAudioTracks() { audioTracks.Clear(); }

        public short GetAudioTrackCount() { return (short)audioTracks.Count; }

        /// <summary>
        /// Queues an existing MP3 (ID3 tag or MPEG frame sync) or WAV (RIFF/WAVE header) file at
        /// the given 1-based track; anything else is refused. Names are matched ignoring case, as
        /// on the Windows drive the program was written for.
        /// </summary>
        public bool InsertAudioTrack(string FileName, short Track)
        {
            string path = Resolve(FileName);
            if (path == null || Track < 1 || Track > audioTracks.Count + 1 || !IsAudio(path))
                return false;
            audioTracks.Insert(Track - 1, path);
            return true;
        }

        public void ClearISOImage() { isoItems.Clear(); }

        public int GetISOFileCount() { return isoItems.Count; }

        public bool InsertISOItem(string DestinationPath, string SourcePath)
        {
            string path = Resolve(SourcePath);
            if (path == null)
                return false;
            isoItems.Add(new KeyValuePair<string, string>(DestinationPath.Replace('\\', '/').TrimStart('/'), path));
            return true;
        }

        public bool WriteDisc()
        {
            if (audioTracks.Count == 0 && isoItems.Count == 0)
                return false;
            if (Directory.Exists(DiscFolder))
                Directory.Delete(DiscFolder, true);
            Directory.CreateDirectory(DiscFolder);
            for (int i = 0; i < audioTracks.Count; i++)
                File.Copy(audioTracks[i], Path.Combine(DiscFolder, "Track" + (i + 1).ToString("00") + Path.GetExtension(audioTracks[i])));
            foreach (KeyValuePair<string, string> item in isoItems)
            {
                string target = Path.Combine(DiscFolder, item.Key);
                Directory.CreateDirectory(Path.GetDirectoryName(target));
                File.Copy(item.Value, target, true);
            }
            return true;
        }

        private static bool IsAudio(string path)
        {
            byte[] head = new byte[12];
            int read;
            using (FileStream stream = File.OpenRead(path))
                read = stream.Read(head, 0, head.Length);
            if (read >= 3 && head[0] == 'I' && head[1] == 'D' && head[2] == '3')
                return true;
            if (read >= 2 && head[0] == 0xFF && (head[1] & 0xE0) == 0xE0)
                return true;
            return read >= 12 && System.Text.Encoding.ASCII.GetString(head, 0, 4) == "RIFF"
                && System.Text.Encoding.ASCII.GetString(head, 8, 4) == "WAVE";
        }

        private static string Resolve(string fileName)
        {
            if (File.Exists(fileName))
                return fileName;
            if (string.IsNullOrEmpty(fileName))
                return null;
            string full = Path.GetFullPath(fileName);
            string path = Path.GetPathRoot(full);
            foreach (string part in full.Substring(path.Length).Split(Path.DirectorySeparatorChar))
            {
                string match = null;
                if (Directory.Exists(path))
                    foreach (string entry in Directory.GetFileSystemEntries(path))
                        if (string.Equals(Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase))
                            match = entry;
                if (match == null)
                    return null;
                path = match;
            }
            return File.Exists(path) ? path : null;
        }

        public string LicenseCode { get; set; }
        public bool TestWrite { get; set; }
        public bool CacheDataTrack { get; set; }
        public bool CloseDisc { get; set; }
        public bool CloseSession { get; set; }
        public bool CacheAudioTracks { get; set; }
        public eWriteType WriteType { get; set; }
        public bool UseFileDates { get; set; }
        public bool Joliet { get; set; }
        public bool UseISOLevel1Filenames { get; set; }
        public string VolumeSystemIdentifier { get; set; }
        public string VolumeIdentifier { get; set; }
        public string VolumeSetIdentifier { get; set; }
        public string VolumePublisherIdentifier { get; set; }
        public string VolumeDataPreparerIdentifier { get; set; }
        public string VolumeApplicationIdentifier { get; set; }
        public string VolumeCopyrightFileIdentifier { get; set; }
        public string VolumeAbstractFileIdentifier { get; set; }
        public string VolumeBiblioFileIdentifier { get; set; }
        public string GetVersion() { throw new NotSupportedException(); }
        public bool SetLogging(string FileName, bool LoggingOn) { throw new NotSupportedException(); }
        public eCDError GetLastError() { throw new NotSupportedException(); }
        public string GetErrorData() { throw new NotSupportedException(); }
        public short GetDriveCount() { throw new NotSupportedException(); }
        public string GetDriveLetter(short DriveIndex) { throw new NotSupportedException(); }
        public string GetDriveVendor(short DriveIndex) { throw new NotSupportedException(); }
        public string GetDriveName(short DriveIndex) { throw new NotSupportedException(); }
        public bool OpenDrive(short DriveIndex) { throw new NotSupportedException(); }
        public bool Eject() { throw new NotSupportedException(); }
        public bool CloseDriveTray() { throw new NotSupportedException(); }
        public bool LockDrive() { throw new NotSupportedException(); }
        public bool UnlockDrive() { throw new NotSupportedException(); }
        public bool IsMediaLoaded() { throw new NotSupportedException(); }
        public bool EraseDisc(bool QuickErase) { throw new NotSupportedException(); }
        public bool CloseLastSession(bool CloseDisc) { throw new NotSupportedException(); }
        public bool SetWriteSpeed(short SpeedMultiplier) { throw new NotSupportedException(); }
        public short GetMaxWriteSpeed() { throw new NotSupportedException(); }
        public void CancelWrite() { throw new NotSupportedException(); }
        public bool GetDriveCapability(eCDRCapabilities DriveCapability) { throw new NotSupportedException(); }
        public eDiscStatus GetDiscStatus() { throw new NotSupportedException(); }
        public eDiscType GetDiscType() { throw new NotSupportedException(); }
        public bool IsDiscRewritable() { throw new NotSupportedException(); }
        public int GetDiscFreeSpaceBlocks(eWriteType WriteMode) { throw new NotSupportedException(); }
        public int ConvertBlocksToBytes(int Blocks, eWriteType WriteMode) { throw new NotSupportedException(); }
        public string ConvertBlocksToMSFString(int Blocks) { throw new NotSupportedException(); }
        public short GetSessionCount() { throw new NotSupportedException(); }
        public eSessionStatus GetLastSessionStatus() { throw new NotSupportedException(); }
        public int GetISOVolumeSizeBlocks() { throw new NotSupportedException(); }
        public int GetISODirectoryCount() { throw new NotSupportedException(); }
        public int GetISODirectoryDepth() { throw new NotSupportedException(); }
        public bool DoesISOItemExist(string DestinationPath) { throw new NotSupportedException(); }
        public bool CloneDirectoryToISO(string DestinationPath, string SourcePath) { throw new NotSupportedException(); }
        public bool RemoveISOItem(string DestinationPath) { throw new NotSupportedException(); }
        public bool RenameISOFile(string DestinationPath, string NewFileName) { throw new NotSupportedException(); }
        public bool RenameISODirectory(string OriginalDestPath, string NewDirName) { throw new NotSupportedException(); }
        public bool CreateISOImageFile(string FileName) { throw new NotSupportedException(); }
        public bool WriteISOImage(string FileName) { throw new NotSupportedException(); }
        public bool EnumerateISOItems(string ParentDestPath) { throw new NotSupportedException(); }
        public int GetAudioVolumeSizeBlocks() { throw new NotSupportedException(); }
        public bool RemoveAudioTrack(short Track) { throw new NotSupportedException(); }
        public void EnumerateAudioTracks() { throw new NotSupportedException(); }
        public bool ImportISOTrack(bool ImportJoliet) { throw new NotSupportedException(); }
        public bool SetBurnProofMode(bool UseBurnProof) { throw new NotSupportedException(); }
        public bool IsDriveBurnProofCapable() { throw new NotSupportedException(); }
        public string GetATIPInfoString() { throw new NotSupportedException(); }
        public void AboutBox() { throw new NotSupportedException(); }
    }
}
