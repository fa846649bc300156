/*
 * Receives event notifications through the _DCDWriterXPEvents interface and passes each one on to
 * a handler held in a matching public delegate field. Every interface method follows the same
 * pattern: it checks its own field, and if a handler is set it calls that handler with the
 * arguments unchanged. If the field is null, the method does nothing and returns. The fields start
 * out null. Other code in the assembly must assign them before any notification can reach a
 * handler.
 */
using System;
using System.Runtime.InteropServices;

namespace CDWriterXPLib
{
	/// <summary>
	/// ClassInterfaceType.None stops COM from generating a class interface, so COM callers reach
	/// this object only through the interfaces it implements, here _DCDWriterXPEvents.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	internal sealed class _DCDWriterXPEvents_SinkHelper : _DCDWriterXPEvents
	{
		/// <summary>
		/// Set to 0 by the constructor and never read or written anywhere else in this class, so
		/// any meaningful value must be stored here by other code.
		/// </summary>
		public int m_dwCookie;
		/// <summary>
		/// Each delegate field backs exactly one interface method below, and a null field means
		/// that event is ignored. The fields are public and writable, so code in this assembly can
		/// assign them directly. The class is internal, so nothing outside the assembly can reach
		/// them.
		/// </summary>
		public _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler m_ReplaceImportedISOFileDelegate;
		public _DCDWriterXPEvents_ISOImageResetEventHandler m_ISOImageResetDelegate;
		public _DCDWriterXPEvents_TrackFileErrorEventHandler m_TrackFileErrorDelegate;
		public _DCDWriterXPEvents_EnumISOItemsEventHandler m_EnumISOItemsDelegate;
		public _DCDWriterXPEvents_ISODestPathChangedEventHandler m_ISODestPathChangedDelegate;
		public _DCDWriterXPEvents_ISOItemRenamedEventHandler m_ISOItemRenamedDelegate;
		public _DCDWriterXPEvents_ISOItemRemovedEventHandler m_ISOItemRemovedDelegate;
		public _DCDWriterXPEvents_ISOItemAddedEventHandler m_ISOItemAddedDelegate;
		public _DCDWriterXPEvents_EnumAudioTrackEventHandler m_EnumAudioTrackDelegate;
		public _DCDWriterXPEvents_ReadingFileEventHandler m_ReadingFileDelegate;
		public _DCDWriterXPEvents_CachingTrackStatusEventHandler m_CachingTrackStatusDelegate;
		public _DCDWriterXPEvents_CachingTrackEventHandler m_CachingTrackDelegate;
		public _DCDWriterXPEvents_ReadBufferStatusEventHandler m_ReadBufferStatusDelegate;
		public _DCDWriterXPEvents_ClosingTrackEventHandler m_ClosingTrackDelegate;
		public _DCDWriterXPEvents_WriteErrorEventHandler m_WriteErrorDelegate;
		public _DCDWriterXPEvents_TrackWriteStatusEventHandler m_TrackWriteStatusDelegate;
		public _DCDWriterXPEvents_TrackWriteStartEventHandler m_TrackWriteStartDelegate;
		public _DCDWriterXPEvents_CreatingDirectoriesEventHandler m_CreatingDirectoriesDelegate;
		public _DCDWriterXPEvents_PreparingToWriteEventHandler m_PreparingToWriteDelegate;
		public _DCDWriterXPEvents_WritingCompleteEventHandler m_WritingCompleteDelegate;
		public _DCDWriterXPEvents_WritingCancelledEventHandler m_WritingCancelledDelegate;
		public _DCDWriterXPEvents_EraseCompleteEventHandler m_EraseCompleteDelegate;
		public _DCDWriterXPEvents_ErasingDiscEventHandler m_ErasingDiscDelegate;
		public _DCDWriterXPEvents_ClosingSessionEventHandler m_ClosingSessionDelegate;
		public _DCDWriterXPEvents_ClosingDiscEventHandler m_ClosingDiscDelegate;

		/// <summary>
		/// Fields of a class already default to 0 and null, so these assignments restate the
		/// starting state and leave every event without a handler.
		/// </summary>
		internal _DCDWriterXPEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ReplaceImportedISOFileDelegate = null;
			m_ISOImageResetDelegate = null;
			m_TrackFileErrorDelegate = null;
			m_EnumISOItemsDelegate = null;
			m_ISODestPathChangedDelegate = null;
			m_ISOItemRenamedDelegate = null;
			m_ISOItemRemovedDelegate = null;
			m_ISOItemAddedDelegate = null;
			m_EnumAudioTrackDelegate = null;
			m_ReadingFileDelegate = null;
			m_CachingTrackStatusDelegate = null;
			m_CachingTrackDelegate = null;
			m_ReadBufferStatusDelegate = null;
			m_ClosingTrackDelegate = null;
			m_WriteErrorDelegate = null;
			m_TrackWriteStatusDelegate = null;
			m_TrackWriteStartDelegate = null;
			m_CreatingDirectoriesDelegate = null;
			m_PreparingToWriteDelegate = null;
			m_WritingCompleteDelegate = null;
			m_WritingCancelledDelegate = null;
			m_EraseCompleteDelegate = null;
			m_ErasingDiscDelegate = null;
			m_ClosingSessionDelegate = null;
			m_ClosingDiscDelegate = null;
		}

		/// <summary>
		/// The only event whose handler can send a value back. Because replace is passed by ref,
		/// whatever the handler assigns flows back to the caller. With no handler set, replace
		/// keeps the value the caller passed in. For example, if it arrives as false, it stays
		/// false.
		/// </summary>
		public void ReplaceImportedISOFile(string sourcePath, string destPath, string fileName, ref bool replace)
		{ if (m_ReplaceImportedISOFileDelegate != null) m_ReplaceImportedISOFileDelegate(sourcePath, destPath, fileName, ref replace); }

		/// <summary>
		/// The parameterless notifications here and below carry no data, so a handler learns only
		/// that the event happened.
		/// </summary>
		public void ISOImageReset()
		{ if (m_ISOImageResetDelegate != null) m_ISOImageResetDelegate(); }

		public void TrackFileError(eTrackFileError error, string fileName)
		{ if (m_TrackFileErrorDelegate != null) m_TrackFileErrorDelegate(error, fileName); }

		/// <summary>
		/// Has the same parameter list as ISOItemAdded but goes to a separate field, so one handler
		/// can be attached to one event without the other.
		/// </summary>
		public void EnumISOItems(string name, string sourcePath, string destPath, string shortName, bool isFolder, System.DateTime modified, int size)
		{ if (m_EnumISOItemsDelegate != null) m_EnumISOItemsDelegate(name, sourcePath, destPath, shortName, isFolder, modified, size); }

		public void ISODestPathChanged(string oldPath, string newPath, bool isFolder)
		{ if (m_ISODestPathChangedDelegate != null) m_ISODestPathChangedDelegate(oldPath, newPath, isFolder); }

		public void ISOItemRenamed(string path, string oldName, string newName, bool isFolder)
		{ if (m_ISOItemRenamedDelegate != null) m_ISOItemRenamedDelegate(path, oldName, newName, isFolder); }

		public void ISOItemRemoved(string path, string name, bool isFolder)
		{ if (m_ISOItemRemovedDelegate != null) m_ISOItemRemovedDelegate(path, name, isFolder); }

		public void ISOItemAdded(string name, string sourcePath, string destPath, string shortName, bool isFolder, System.DateTime modified, int size)
		{ if (m_ISOItemAddedDelegate != null) m_ISOItemAddedDelegate(name, sourcePath, destPath, shortName, isFolder, modified, size); }

		public void EnumAudioTrack(string fileName, eAudioFormat format, int length, int size, short trackNumber)
		{ if (m_EnumAudioTrackDelegate != null) m_EnumAudioTrackDelegate(fileName, format, length, size, trackNumber); }

		/// <summary>
		/// The number is forwarded as received, and no range or sign check is made here.
		/// </summary>
		public void ReadingFile(int fileNumber)
		{ if (m_ReadingFileDelegate != null) m_ReadingFileDelegate(fileNumber); }

		/// <summary>
		/// The percent is passed through unchanged. Nothing here clamps it to 0–100, and that stays
		/// true for the other percent values below.
		/// </summary>
		public void CachingTrackStatus(int percent)
		{ if (m_CachingTrackStatusDelegate != null) m_CachingTrackStatusDelegate(percent); }

		public void CachingTrack(short track, int size)
		{ if (m_CachingTrackDelegate != null) m_CachingTrackDelegate(track, size); }

		/// <summary>
		/// Here the percent arrives as a short, while CachingTrackStatus delivers an int.
		/// </summary>
		public void ReadBufferStatus(short percent)
		{ if (m_ReadBufferStatusDelegate != null) m_ReadBufferStatusDelegate(percent); }

		public void ClosingTrack(short track)
		{ if (m_ClosingTrackDelegate != null) m_ClosingTrackDelegate(track); }

		/// <summary>
		/// Both error values are enum members handed on unchanged, and any exception a handler
		/// throws propagates back to the caller of this method.
		/// </summary>
		public void WriteError(eWriteError error, eCDError cdError)
		{ if (m_WriteErrorDelegate != null) m_WriteErrorDelegate(error, cdError); }

		/// <summary>
		/// The track number, the byte count and the percent are forwarded together in one call, so
		/// a handler sees a consistent set of values for one update.
		/// </summary>
		public void TrackWriteStatus(short track, int bytesWritten, short percent)
		{ if (m_TrackWriteStatusDelegate != null) m_TrackWriteStatusDelegate(track, bytesWritten, percent); }

		public void TrackWriteStart(short track, int size)
		{ if (m_TrackWriteStartDelegate != null) m_TrackWriteStartDelegate(track, size); }

		public void CreatingDirectories()
		{ if (m_CreatingDirectoriesDelegate != null) m_CreatingDirectoriesDelegate(); }

		public void PreparingToWrite()
		{ if (m_PreparingToWriteDelegate != null) m_PreparingToWriteDelegate(); }

		public void WritingComplete()
		{ if (m_WritingCompleteDelegate != null) m_WritingCompleteDelegate(); }

		public void WritingCancelled()
		{ if (m_WritingCancelledDelegate != null) m_WritingCancelledDelegate(); }

		public void EraseComplete()
		{ if (m_EraseCompleteDelegate != null) m_EraseCompleteDelegate(); }

		public void ErasingDisc()
		{ if (m_ErasingDiscDelegate != null) m_ErasingDiscDelegate(); }

		public void ClosingSession()
		{ if (m_ClosingSessionDelegate != null) m_ClosingSessionDelegate(); }

		/// <summary>
		/// Same forwarding pattern as every other event, and it is a no-op while
		/// m_ClosingDiscDelegate is null.
		/// </summary>
		public void ClosingDisc()
		{ if (m_ClosingDiscDelegate != null) m_ClosingDiscDelegate(); }

	};
}
