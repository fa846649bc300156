/*
 * Recasts each _DCDWriterXPEvents sink method that has parameters, sixteen in all, into the
 * sender-plus-arguments shape: an argument class, and a delegate taking (object sender, e). The
 * constructors only assign and check nothing, so null or empty strings and any numeric values pass
 * through unchanged. The classes share no state. The delegate names repeat those in CDWriterXPLib
 * but with different signatures, so code that imports both namespaces must qualify them.
 */
namespace AxCDWriterXPLib {
    
    
    // The argument objects and handler types of AxCDWriterXP's events: one public field for each
    // parameter of the matching _DCDWriterXPEvents method, filled in that order.

    public class _DCDWriterXPEvents_ReplaceImportedISOFileEvent {
        
        public string destPath;
        
        public string newSourcePath;
        
        public string fileName;
        
        /// <summary>
        /// Unlike the sink's ref parameter ReplaceFile, this is an ordinary field. A handler may
        /// assign it, but the new value reaches the component only if the code raising the event
        /// reads the field back after the handlers run.
        /// </summary>
        public bool replaceFile;
        
        /// <summary>
        /// The first three parameters are all strings, so passing them in the wrong order still
        /// compiles and quietly mislabels the paths.
        /// </summary>
        public _DCDWriterXPEvents_ReplaceImportedISOFileEvent(string destPath, string newSourcePath, string fileName, bool replaceFile) {
            this.destPath = destPath;
            this.newSourcePath = newSourcePath;
            this.fileName = fileName;
            this.replaceFile = replaceFile;
        }
    }
    
    /// <summary>
    /// When several handlers are combined in one delegate, they all receive the same argument
    /// object in turn, so a later handler sees any replaceFile value an earlier one set.
    /// </summary>
    public delegate void _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler(object sender, _DCDWriterXPEvents_ReplaceImportedISOFileEvent e);

    public class _DCDWriterXPEvents_TrackFileErrorEvent {
        
        /// <summary>
        /// fileError is typed with the CDWriterXPLib enum itself, so this code depends on that
        /// interop assembly.
        /// </summary>
        public CDWriterXPLib.eTrackFileError fileError;
        
        public string fileName;
        
        public _DCDWriterXPEvents_TrackFileErrorEvent(CDWriterXPLib.eTrackFileError fileError, string fileName) {
            this.fileError = fileError;
            this.fileName = fileName;
        }
    }
    
    public delegate void _DCDWriterXPEvents_TrackFileErrorEventHandler(object sender, _DCDWriterXPEvents_TrackFileErrorEvent e);

    /// <summary>
    /// Has the same seven fields, in the same order and with the same types, as
    /// _DCDWriterXPEvents_ISOItemAddedEvent. The two classes are still unrelated types, and one
    /// cannot be passed where the other is expected.
    /// </summary>
    public class _DCDWriterXPEvents_EnumISOItemsEvent {
        
        public string parentDestPath;
        
        public string itemDestPath;
        
        public string itemName;
        
        public string sourceFilePath;
        
        public bool isDirectory;
        
        public System.DateTime fileDate;
        
        /// <summary>
        /// A 32-bit int like the sink's FileSize, so it holds at most 2,147,483,647.
        /// </summary>
        public int fileSize;
        
        /// <summary>
        /// Four strings come before the flag, date and size, so any reordering among the strings
        /// compiles.
        /// </summary>
        public _DCDWriterXPEvents_EnumISOItemsEvent(string parentDestPath, string itemDestPath, string itemName, string sourceFilePath, bool isDirectory, System.DateTime fileDate, int fileSize) {
            this.parentDestPath = parentDestPath;
            this.itemDestPath = itemDestPath;
            this.itemName = itemName;
            this.sourceFilePath = sourceFilePath;
            this.isDirectory = isDirectory;
            this.fileDate = fileDate;
            this.fileSize = fileSize;
        }
    }
    
    public delegate void _DCDWriterXPEvents_EnumISOItemsEventHandler(object sender, _DCDWriterXPEvents_EnumISOItemsEvent e);

    /// <summary>
    /// Carries the old and new destination paths plus the directory flag. The rename event below
    /// adds newItemName to the same three.
    /// </summary>
    public class _DCDWriterXPEvents_ISODestPathChangedEvent {
        
        public string oldDestPath;
        
        public string newDestPath;
        
        public bool isDirectory;
        
        public _DCDWriterXPEvents_ISODestPathChangedEvent(string oldDestPath, string newDestPath, bool isDirectory) {
            this.oldDestPath = oldDestPath;
            this.newDestPath = newDestPath;
            this.isDirectory = isDirectory;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ISODestPathChangedEventHandler(object sender, _DCDWriterXPEvents_ISODestPathChangedEvent e);

    public class _DCDWriterXPEvents_ISOItemRenamedEvent {
        
        public string oldDestPath;
        
        public string newDestPath;
        
        public string newItemName;
        
        public bool isDirectory;
        
        public _DCDWriterXPEvents_ISOItemRenamedEvent(string oldDestPath, string newDestPath, string newItemName, bool isDirectory) {
            this.oldDestPath = oldDestPath;
            this.newDestPath = newDestPath;
            this.newItemName = newItemName;
            this.isDirectory = isDirectory;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ISOItemRenamedEventHandler(object sender, _DCDWriterXPEvents_ISOItemRenamedEvent e);

    /// <summary>
    /// Holds only the destination path, the name and the directory flag, with no source path, date
    /// or size.
    /// </summary>
    public class _DCDWriterXPEvents_ISOItemRemovedEvent {
        
        public string destinationPath;
        
        public string itemName;
        
        public bool isDirectory;
        
        public _DCDWriterXPEvents_ISOItemRemovedEvent(string destinationPath, string itemName, bool isDirectory) {
            this.destinationPath = destinationPath;
            this.itemName = itemName;
            this.isDirectory = isDirectory;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ISOItemRemovedEventHandler(object sender, _DCDWriterXPEvents_ISOItemRemovedEvent e);

    public class _DCDWriterXPEvents_ISOItemAddedEvent {
        
        public string parentDestPath;
        
        public string itemDestPath;
        
        public string itemName;
        
        public string sourceFilePath;
        
        public bool isDirectory;
        
        public System.DateTime fileDate;
        
        public int fileSize;
        
        public _DCDWriterXPEvents_ISOItemAddedEvent(string parentDestPath, string itemDestPath, string itemName, string sourceFilePath, bool isDirectory, System.DateTime fileDate, int fileSize) {
            this.parentDestPath = parentDestPath;
            this.itemDestPath = itemDestPath;
            this.itemName = itemName;
            this.sourceFilePath = sourceFilePath;
            this.isDirectory = isDirectory;
            this.fileDate = fileDate;
            this.fileSize = fileSize;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ISOItemAddedEventHandler(object sender, _DCDWriterXPEvents_ISOItemAddedEvent e);

    public class _DCDWriterXPEvents_EnumAudioTrackEvent {
        
        public string fileName;
        
        public CDWriterXPLib.eAudioFormat trackFormat;
        
        /// <summary>
        /// totalSizeBlocks and totalSizeBytes are stored as two independent ints. Neither is
        /// computed from the other here, so each keeps whatever the component passed.
        /// </summary>
        public int totalSizeBlocks;
        
        public int totalSizeBytes;
        
        /// <summary>
        /// A short, like every track field in this file, so track numbers go up to 32,767.
        /// </summary>
        public short trackNumber;
        
        public _DCDWriterXPEvents_EnumAudioTrackEvent(string fileName, CDWriterXPLib.eAudioFormat trackFormat, int totalSizeBlocks, int totalSizeBytes, short trackNumber) {
            this.fileName = fileName;
            this.trackFormat = trackFormat;
            this.totalSizeBlocks = totalSizeBlocks;
            this.totalSizeBytes = totalSizeBytes;
            this.trackNumber = trackNumber;
        }
    }
    
    public delegate void _DCDWriterXPEvents_EnumAudioTrackEventHandler(object sender, _DCDWriterXPEvents_EnumAudioTrackEvent e);

    public class _DCDWriterXPEvents_ReadingFileEvent {
        
        /// <summary>
        /// An int index rather than a path or a name.
        /// </summary>
        public int fileIndex;
        
        public _DCDWriterXPEvents_ReadingFileEvent(int fileIndex) {
            this.fileIndex = fileIndex;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ReadingFileEventHandler(object sender, _DCDWriterXPEvents_ReadingFileEvent e);

    public class _DCDWriterXPEvents_CachingTrackStatusEvent {
        
        /// <summary>
        /// Carries no track number, unlike _DCDWriterXPEvents_CachingTrackEvent, so a handler that
        /// needs the track has to keep it from that event.
        /// </summary>
        public int blocksCached;
        
        public _DCDWriterXPEvents_CachingTrackStatusEvent(int blocksCached) {
            this.blocksCached = blocksCached;
        }
    }
    
    public delegate void _DCDWriterXPEvents_CachingTrackStatusEventHandler(object sender, _DCDWriterXPEvents_CachingTrackStatusEvent e);

    public class _DCDWriterXPEvents_CachingTrackEvent {
        
        public short track;
        
        public int blocksToCache;
        
        public _DCDWriterXPEvents_CachingTrackEvent(short track, int blocksToCache) {
            this.track = track;
            this.blocksToCache = blocksToCache;
        }
    }
    
    public delegate void _DCDWriterXPEvents_CachingTrackEventHandler(object sender, _DCDWriterXPEvents_CachingTrackEvent e);

    public class _DCDWriterXPEvents_ReadBufferStatusEvent {
        
        /// <summary>
        /// A short, like deviceBufferUsed in the track write status event, but the two belong to
        /// different events.
        /// </summary>
        public short readBufferUsed;
        
        public _DCDWriterXPEvents_ReadBufferStatusEvent(short readBufferUsed) {
            this.readBufferUsed = readBufferUsed;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ReadBufferStatusEventHandler(object sender, _DCDWriterXPEvents_ReadBufferStatusEvent e);

    public class _DCDWriterXPEvents_ClosingTrackEvent {
        
        public short track;
        
        public _DCDWriterXPEvents_ClosingTrackEvent(short track) {
            this.track = track;
        }
    }
    
    public delegate void _DCDWriterXPEvents_ClosingTrackEventHandler(object sender, _DCDWriterXPEvents_ClosingTrackEvent e);

    public class _DCDWriterXPEvents_WriteErrorEvent {
        
        /// <summary>
        /// The write-level and device-level errors have different enum types, so swapping them in
        /// the constructor call fails to compile.
        /// </summary>
        public CDWriterXPLib.eWriteError writeError;
        
        public CDWriterXPLib.eCDError deviceError;
        
        public _DCDWriterXPEvents_WriteErrorEvent(CDWriterXPLib.eWriteError writeError, CDWriterXPLib.eCDError deviceError) {
            this.writeError = writeError;
            this.deviceError = deviceError;
        }
    }
    
    public delegate void _DCDWriterXPEvents_WriteErrorEventHandler(object sender, _DCDWriterXPEvents_WriteErrorEvent e);

    public class _DCDWriterXPEvents_TrackWriteStatusEvent {
        
        public short track;
        
        /// <summary>
        /// blocksWritten is an int next to a short track, matching the sink's TrackWriteStatus
        /// parameters.
        /// </summary>
        public int blocksWritten;
        
        public short deviceBufferUsed;
        
        public _DCDWriterXPEvents_TrackWriteStatusEvent(short track, int blocksWritten, short deviceBufferUsed) {
            this.track = track;
            this.blocksWritten = blocksWritten;
            this.deviceBufferUsed = deviceBufferUsed;
        }
    }
    
    public delegate void _DCDWriterXPEvents_TrackWriteStatusEventHandler(object sender, _DCDWriterXPEvents_TrackWriteStatusEvent e);

    public class _DCDWriterXPEvents_TrackWriteStartEvent {
        
        public short track;
        
        /// <summary>
        /// blocksToWrite is the int counterpart of blocksWritten in the status event. This class
        /// holds only the values given at the start.
        /// </summary>
        public int blocksToWrite;
        
        public _DCDWriterXPEvents_TrackWriteStartEvent(short track, int blocksToWrite) {
            this.track = track;
            this.blocksToWrite = blocksToWrite;
        }
    }
    
    public delegate void _DCDWriterXPEvents_TrackWriteStartEventHandler(object sender, _DCDWriterXPEvents_TrackWriteStartEvent e);
}
