/*
 * Relays each callback of the CDWriterXPLib event interface to the AxCDWriterXP wrapper, so that
 * handlers attached to the wrapper receive them as .NET events. Every method packs its arguments
 * into a matching event-argument object, or a plain EventArgs when there are none. It then hands
 * that object to the parent's RaiseOn method of the same name, with the parent as sender. The only
 * shared state is the parent reference set by the constructor, and ReplaceImportedISOFile is the
 * one callback that also passes a value back to its caller.
 */
using System;
using System.Windows.Forms;
namespace AxCDWriterXPLib
{
    /// <summary>
    /// Implementing the event interface lets an instance be handed to whatever raises these
    /// callbacks; the members are virtual so a subclass can override one to intercept or alter a
    /// single event before, or instead of, forwarding it.
    /// </summary>
    public class AxCDWriterXPEventMulticaster : CDWriterXPLib._DCDWriterXPEvents
    {
        /// <summary>
        /// Target of every forwarded event and also the sender that handlers see; it is never
        /// replaced after construction.
        /// </summary>
        private AxCDWriterXP parent;
        /// <summary>
        /// No null check is made here, so a null parent only shows up later as a
        /// NullReferenceException on the first callback.
        /// </summary>
        public AxCDWriterXPEventMulticaster(AxCDWriterXP parent)
        {
            this.parent = parent;
        }
        /// <summary>
        /// The only callback with a ref parameter: handlers decide through the event object whether
        /// the imported file gets replaced.
        /// </summary>
        public virtual void ReplaceImportedISOFile(string destPath, string newSourcePath, string fileName, ref bool replaceFile)
        {
            // The incoming replaceFile value seeds the event, so handlers start from the caller's
            // value rather than from false.
            _DCDWriterXPEvents_ReplaceImportedISOFileEvent e = new _DCDWriterXPEvents_ReplaceImportedISOFileEvent(destPath, newSourcePath, fileName, replaceFile);
            parent.RaiseOnReplaceImportedISOFile(parent, e);
            // Copies the handlers' answer back into the ref parameter; without this step any
            // change made by a handler would be lost. For example, a caller passing true with a
            // handler that sets e.replaceFile to false receives false.
            replaceFile = e.replaceFile;
        }
        
        /// <summary>
        /// Callbacks without arguments, like this one, raise a fresh EventArgs that carries no
        /// data.
        /// </summary>
        public virtual void ISOImageReset()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnISOImageReset(parent, e);
        }
        
        /// <summary>
        /// fileError and fileName are passed through unchanged, and nothing is read back after
        /// raising.
        /// </summary>
        public virtual void TrackFileError(CDWriterXPLib.eTrackFileError fileError, string fileName)
        {
            _DCDWriterXPEvents_TrackFileErrorEvent e = new _DCDWriterXPEvents_TrackFileErrorEvent(fileError, fileName);
            parent.RaiseOnTrackFileError(parent, e);
        }
        
        /// <summary>
        /// Takes the same seven values as ISOItemAdded, in the same order, but raises them through
        /// a separate event so handlers can tell enumeration apart from addition.
        /// </summary>
        public virtual void EnumISOItems(string parentDestPath, string itemDestPath, string itemName, string sourceFilePath, bool isDirectory, System.DateTime fileDate, int fileSize)
        {
            _DCDWriterXPEvents_EnumISOItemsEvent e = new _DCDWriterXPEvents_EnumISOItemsEvent(parentDestPath, itemDestPath, itemName, sourceFilePath, isDirectory, fileDate, fileSize);
            parent.RaiseOnEnumISOItems(parent, e);
        }
        
        public virtual void ISODestPathChanged(string oldDestPath, string newDestPath, bool isDirectory)
        {
            _DCDWriterXPEvents_ISODestPathChangedEvent e = new _DCDWriterXPEvents_ISODestPathChangedEvent(oldDestPath, newDestPath, isDirectory);
            parent.RaiseOnISODestPathChanged(parent, e);
        }
        
        public virtual void ISOItemRenamed(string oldDestPath, string newDestPath, string newItemName, bool isDirectory)
        {
            _DCDWriterXPEvents_ISOItemRenamedEvent e = new _DCDWriterXPEvents_ISOItemRenamedEvent(oldDestPath, newDestPath, newItemName, isDirectory);
            parent.RaiseOnISOItemRenamed(parent, e);
        }
        
        public virtual void ISOItemRemoved(string destinationPath, string itemName, bool isDirectory)
        {
            _DCDWriterXPEvents_ISOItemRemovedEvent e = new _DCDWriterXPEvents_ISOItemRemovedEvent(destinationPath, itemName, isDirectory);
            parent.RaiseOnISOItemRemoved(parent, e);
        }
        
        public virtual void ISOItemAdded(string parentDestPath, string itemDestPath, string itemName, string sourceFilePath, bool isDirectory, System.DateTime fileDate, int fileSize)
        {
            _DCDWriterXPEvents_ISOItemAddedEvent e = new _DCDWriterXPEvents_ISOItemAddedEvent(parentDestPath, itemDestPath, itemName, sourceFilePath, isDirectory, fileDate, fileSize);
            parent.RaiseOnISOItemAdded(parent, e);
        }

        /// <summary>
        /// Sizes arrive both in blocks and in bytes; both are forwarded as received, with no
        /// conversion or consistency check between them.
        /// </summary>
        public virtual void EnumAudioTrack(string fileName, CDWriterXPLib.eAudioFormat trackFormat, int totalSizeBlocks, int totalSizeBytes, short trackNumber)
        {
            _DCDWriterXPEvents_EnumAudioTrackEvent e = new _DCDWriterXPEvents_EnumAudioTrackEvent(fileName, trackFormat, totalSizeBlocks, totalSizeBytes, trackNumber);
            parent.RaiseOnEnumAudioTrack(parent, e);
        }
        
        public virtual void ReadingFile(int fileIndex)
        {
            _DCDWriterXPEvents_ReadingFileEvent e = new _DCDWriterXPEvents_ReadingFileEvent(fileIndex);
            parent.RaiseOnReadingFile(parent, e);
        }
        
        public virtual void CachingTrackStatus(int blocksCached)
        {
            _DCDWriterXPEvents_CachingTrackStatusEvent e = new _DCDWriterXPEvents_CachingTrackStatusEvent(blocksCached);
            parent.RaiseOnCachingTrackStatus(parent, e);
        }
        
        public virtual void CachingTrack(short track, int blocksToCache)
        {
            _DCDWriterXPEvents_CachingTrackEvent e = new _DCDWriterXPEvents_CachingTrackEvent(track, blocksToCache);
            parent.RaiseOnCachingTrack(parent, e);
        }
        
        public virtual void ReadBufferStatus(short readBufferUsed)
        {
            _DCDWriterXPEvents_ReadBufferStatusEvent e = new _DCDWriterXPEvents_ReadBufferStatusEvent(readBufferUsed);
            parent.RaiseOnReadBufferStatus(parent, e);
        }
        
        public virtual void ClosingTrack(short track)
        {
            _DCDWriterXPEvents_ClosingTrackEvent e = new _DCDWriterXPEvents_ClosingTrackEvent(track);
            parent.RaiseOnClosingTrack(parent, e);
        }
        
        /// <summary>
        /// Two error codes from different enums are forwarded side by side; neither is checked or
        /// mapped here.
        /// </summary>
        public virtual void WriteError(CDWriterXPLib.eWriteError writeError, CDWriterXPLib.eCDError deviceError)
        {
            _DCDWriterXPEvents_WriteErrorEvent e = new _DCDWriterXPEvents_WriteErrorEvent(writeError, deviceError);
            parent.RaiseOnWriteError(parent, e);
        }
        
        /// <summary>
        /// Arguments are forwarded as received; the multicaster keeps no running totals across
        /// calls, so any progress figure built from blocksWritten has to be worked out by the
        /// handler.
        /// </summary>
        public virtual void TrackWriteStatus(short track, int blocksWritten, short deviceBufferUsed)
        {
            _DCDWriterXPEvents_TrackWriteStatusEvent e = new _DCDWriterXPEvents_TrackWriteStatusEvent(track, blocksWritten, deviceBufferUsed);
            parent.RaiseOnTrackWriteStatus(parent, e);
        }
        
        public virtual void TrackWriteStart(short track, int blocksToWrite)
        {
            _DCDWriterXPEvents_TrackWriteStartEvent e = new _DCDWriterXPEvents_TrackWriteStartEvent(track, blocksToWrite);
            parent.RaiseOnTrackWriteStart(parent, e);
        }
        
        /// <summary>
        /// The remaining stage notifications, down to ClosingDisc, all follow the argument-free
        /// pattern and return nothing to the caller.
        /// </summary>
        public virtual void CreatingDirectories()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnCreatingDirectories(parent, e);
        }
        
        public virtual void PreparingToWrite()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnPreparingToWrite(parent, e);
        }
        
        public virtual void WritingComplete()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnWritingComplete(parent, e);
        }
        
        public virtual void WritingCancelled()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnWritingCancelled(parent, e);
        }
        
        public virtual void EraseComplete()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnEraseComplete(parent, e);
        }
        
        public virtual void ErasingDisc()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnErasingDisc(parent, e);
        }
        
        public virtual void ClosingSession()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnClosingSession(parent, e);
        }
        
        public virtual void ClosingDisc()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnClosingDisc(parent, e);
        }
    }
}
