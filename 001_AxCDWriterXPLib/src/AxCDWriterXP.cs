/*
 * Wraps a COM burning control in a Windows Forms host so that forms can drive it like an ordinary
 * control. The host creates the COM instance and then calls AttachInterfaces, which stores its
 * dispatch interface in ocx. It then calls CreateSink, which connects an event sink to the
 * control's event interface. Every public property and method checks that ocx is set and then
 * passes the call through unchanged. The internal RaiseOn methods take events that come back from
 * the control and hand them to whatever .NET handlers are subscribed in the synchronized
 * add/remove accessors.
 */
namespace AxCDWriterXPLib {
    
    
    /// <summary>
    /// The designer uses the default event for double-click handler generation. It names
    /// ClosingDisc, so double-clicking the control on a form creates a ClosingDisc handler rather
    /// than one for the first-declared event.
    /// </summary>
    [System.ComponentModel.DefaultEventAttribute("ClosingDisc")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{87c8091c-a3d9-4532-8984-e1fb6d23bb81}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxCDWriterXP : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Holds the control's dispatch interface once AttachInterfaces has run. It stays null if
        /// creation has not happened yet or if the cast there failed, and every public member tests
        /// it before use.
        /// </summary>
        private CDWriterXPLib._DCDWriterXP ocx;
        
        /// <summary>
        /// The sink object created in CreateSink and passed to the connection point. It is
        /// constructed with a reference back to this host.
        /// </summary>
        private AxCDWriterXPEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Records the connection-point subscription made in CreateSink. DetachSink disconnects
        /// through it, so it is null if CreateSink never ran or failed before assigning it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Backing delegates for the public events below start here. Each is null until a handler
        /// is added, and it returns to null when the last handler is removed through
        /// Delegate.Remove.
        /// </summary>
        private _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler ReplaceImportedISOFileEvent;
        /// <summary>
        /// Plain EventHandler fields, like this one, back events whose arguments are just
        /// EventArgs. The RaiseOn methods for these receive no control-specific data.
        /// </summary>
        private System.EventHandler ISOImageResetEvent;
        /// <summary>
        /// Typed handler fields like this carry a dedicated event-args class whose fields come from
        /// the control's event parameters.
        /// </summary>
        private _DCDWriterXPEvents_TrackFileErrorEventHandler TrackFileErrorEvent;
        
        /// <summary>
        /// Backs EnumISOItems and is invoked through RaiseOnEnumISOItems.
        /// </summary>
        private _DCDWriterXPEvents_EnumISOItemsEventHandler EnumISOItemsEvent;
        
        /// <summary>
        /// Backs ISODestPathChanged and is invoked through RaiseOnISODestPathChanged.
        /// </summary>
        private _DCDWriterXPEvents_ISODestPathChangedEventHandler ISODestPathChangedEvent;
        
        /// <summary>
        /// Backs ISOItemRenamed and is invoked through RaiseOnISOItemRenamed.
        /// </summary>
        private _DCDWriterXPEvents_ISOItemRenamedEventHandler ISOItemRenamedEvent;
        
        /// <summary>
        /// Backs ISOItemRemoved and is invoked through RaiseOnISOItemRemoved.
        /// </summary>
        private _DCDWriterXPEvents_ISOItemRemovedEventHandler ISOItemRemovedEvent;
        
        /// <summary>
        /// Backs ISOItemAdded and is invoked through RaiseOnISOItemAdded.
        /// </summary>
        private _DCDWriterXPEvents_ISOItemAddedEventHandler ISOItemAddedEvent;
        
        /// <summary>
        /// Backs EnumAudioTrack and is invoked through RaiseOnEnumAudioTrack.
        /// </summary>
        private _DCDWriterXPEvents_EnumAudioTrackEventHandler EnumAudioTrackEvent;
        
        /// <summary>
        /// Backs ReadingFile and is invoked through RaiseOnReadingFile.
        /// </summary>
        private _DCDWriterXPEvents_ReadingFileEventHandler ReadingFileEvent;
        
        /// <summary>
        /// Backs CachingTrackStatus and is invoked through RaiseOnCachingTrackStatus.
        /// </summary>
        private _DCDWriterXPEvents_CachingTrackStatusEventHandler CachingTrackStatusEvent;
        
        /// <summary>
        /// Backs CachingTrack and is invoked through RaiseOnCachingTrack.
        /// </summary>
        private _DCDWriterXPEvents_CachingTrackEventHandler CachingTrackEvent;
        
        /// <summary>
        /// Backs ReadBufferStatus and is invoked through RaiseOnReadBufferStatus.
        /// </summary>
        private _DCDWriterXPEvents_ReadBufferStatusEventHandler ReadBufferStatusEvent;
        
        /// <summary>
        /// Backs ClosingTrack and is invoked through RaiseOnClosingTrack.
        /// </summary>
        private _DCDWriterXPEvents_ClosingTrackEventHandler ClosingTrackEvent;
        
        /// <summary>
        /// Backs WriteError and is invoked through RaiseOnWriteError.
        /// </summary>
        private _DCDWriterXPEvents_WriteErrorEventHandler WriteErrorEvent;
        
        /// <summary>
        /// Backs TrackWriteStatus and is invoked through RaiseOnTrackWriteStatus.
        /// </summary>
        private _DCDWriterXPEvents_TrackWriteStatusEventHandler TrackWriteStatusEvent;
        
        /// <summary>
        /// Backs TrackWriteStart and is invoked through RaiseOnTrackWriteStart.
        /// </summary>
        private _DCDWriterXPEvents_TrackWriteStartEventHandler TrackWriteStartEvent;
        
        /// <summary>
        /// From here down the fields are argument-less notifications. Each one backs the public
        /// event of the same name without the Event suffix.
        /// </summary>
        private System.EventHandler CreatingDirectoriesEvent;
        
        private System.EventHandler PreparingToWriteEvent;
        
        private System.EventHandler WritingCompleteEvent;
        
        private System.EventHandler WritingCancelledEvent;
        
        private System.EventHandler EraseCompleteEvent;
        
        private System.EventHandler ErasingDiscEvent;
        
        private System.EventHandler ClosingSessionEvent;
        
        /// <summary>
        /// Backs ClosingDisc, which is the event named by the DefaultEventAttribute on the class.
        /// </summary>
        private System.EventHandler ClosingDiscEvent;

        /// <summary>
        /// The constructor only records the CLSID and an About delegate. The COM object itself is
        /// created later by AxHost when the control's handle is needed, so ocx is still null when
        /// this returns.
        /// </summary>
        public AxCDWriterXP() : 
                base("87c8091c-a3d9-4532-8984-e1fb6d23bb81") {
            // Registering AboutBox lets the designer offer an About command. That command calls
            // the AboutBox method below, which throws if the ActiveX instance has not been created
            // yet.
            this.SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// DispId values 1 through 19 on these properties must match the member ids of the
        /// control's dispatch interface. Renumbering them breaks property-change notification and
        /// binding done by id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string LicenseCode {
            get {
                // Reading before AttachInterfaces has stored ocx reports the member name and
                // PropertyGet in the exception, so the failure points to this exact accessor.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LicenseCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LicenseCode;
            }
            set {
                // The setter runs the same null guard but passes PropertySet, which tells the
                // caller that the write, not the read, happened too early.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LicenseCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is handed over as given; this wrapper neither trims nor validates it,
                // and any rejection comes from the control.
                this.ocx.LicenseCode = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual bool TestWrite {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TestWrite", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TestWrite;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TestWrite", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // No cached state is updated here. A later read goes back to ocx and returns what
                // the control kept, which may differ from value if the control adjusted it.
                this.ocx.TestWrite = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual bool CacheDataTrack {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CacheDataTrack", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CacheDataTrack;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CacheDataTrack", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Assigning this before the control is created throws rather than being
                // remembered, because the wrapper has no field to hold a pending value.
                this.ocx.CacheDataTrack = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual bool CloseDisc {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseDisc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CloseDisc;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseDisc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control unchanged; this class does not relate it to
                // CloseSession or enforce any combination of the two.
                this.ocx.CloseDisc = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual bool CloseSession {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseSession", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CloseSession;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseSession", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // No interaction with CloseDisc is coded here; each flag is written independently
                // to the control.
                this.ocx.CloseSession = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual bool CacheAudioTracks {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CacheAudioTracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CacheAudioTracks;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CacheAudioTracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The assignment is forwarded as-is, and nothing in the wrapper re-reads or
                // confirms it.
                this.ocx.CacheAudioTracks = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual CDWriterXPLib.eWriteType WriteType {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.WriteType;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Whatever enum value the caller supplies, including one outside the named
                // members, is passed through untouched, since the wrapper performs no range check.
                this.ocx.WriteType = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual bool UseFileDates {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseFileDates", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UseFileDates;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseFileDates", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is written directly; the wrapper keeps no history of earlier values.
                this.ocx.UseFileDates = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool Joliet {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Joliet", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Joliet;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Joliet", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is handed to the control; no related property is updated alongside it
                // in this class.
                this.ocx.Joliet = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool UseISOLevel1Filenames {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseISOLevel1Filenames", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UseISOLevel1Filenames;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseISOLevel1Filenames", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is forwarded unchanged; the wrapper does nothing to existing items
                // when it changes.
                this.ocx.UseISOLevel1Filenames = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual string VolumeSystemIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeSystemIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeSystemIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeSystemIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A null or over-long string reaches the control as given; any truncation or error
                // is the control's behaviour, not this wrapper's.
                this.ocx.VolumeSystemIdentifier = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string VolumeIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is not validated here.
                this.ocx.VolumeIdentifier = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string VolumeSetIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeSetIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeSetIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeSetIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumeSetIdentifier = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual string VolumePublisherIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumePublisherIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumePublisherIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumePublisherIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumePublisherIdentifier = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual string VolumeDataPreparerIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeDataPreparerIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeDataPreparerIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeDataPreparerIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumeDataPreparerIdentifier = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual string VolumeApplicationIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeApplicationIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeApplicationIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeApplicationIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumeApplicationIdentifier = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual string VolumeCopyrightFileIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeCopyrightFileIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeCopyrightFileIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeCopyrightFileIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumeCopyrightFileIdentifier = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual string VolumeAbstractFileIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeAbstractFileIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeAbstractFileIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeAbstractFileIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumeAbstractFileIdentifier = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        public virtual string VolumeBiblioFileIdentifier {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeBiblioFileIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeBiblioFileIdentifier;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VolumeBiblioFileIdentifier", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded unchanged.
                this.ocx.VolumeBiblioFileIdentifier = value;
            }
        }
        
        /// <summary>
        /// The events use hand-written accessors over the private delegate fields instead of
        /// field-like events. This lets the internal RaiseOn methods read those fields directly.
        /// </summary>
        public event _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler ReplaceImportedISOFile {
            // Synchronized makes the accessor take a lock on this instance. Concurrent adds and
            // removes therefore cannot lose each other's handlers while combining delegates.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Delegate.Combine with a null field returns value itself, so the first subscriber
                // becomes the whole invocation list. Later ones are appended in subscription
                // order, which is the order they are called.
                this.ReplaceImportedISOFileEvent = ((_DCDWriterXPEvents_ReplaceImportedISOFileEventHandler)(System.Delegate.Combine(this.ReplaceImportedISOFileEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                // Delegate.Remove drops the last matching occurrence of value. If the same handler
                // was added twice, one removal leaves one copy still attached; removing the only
                // handler sets the field back to null.
                this.ReplaceImportedISOFileEvent = ((_DCDWriterXPEvents_ReplaceImportedISOFileEventHandler)(System.Delegate.Remove(this.ReplaceImportedISOFileEvent, value)));
            }
        }
        
        /// <summary>
        /// This event has argument-less notifications using the plain EventHandler signature.
        /// Accessors lock on this instance the same way as above.
        /// </summary>
        public event System.EventHandler ISOImageReset {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Subscribing adds the handler to ISOImageResetEvent, which RaiseOnISOImageReset
                // invokes.
                this.ISOImageResetEvent = ((System.EventHandler)(System.Delegate.Combine(this.ISOImageResetEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ISOImageResetEvent = ((System.EventHandler)(System.Delegate.Remove(this.ISOImageResetEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed TrackFileError argument object that RaiseOnTrackFileError is
        /// given.
        /// </summary>
        public event _DCDWriterXPEvents_TrackFileErrorEventHandler TrackFileError {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.TrackFileErrorEvent = ((_DCDWriterXPEvents_TrackFileErrorEventHandler)(System.Delegate.Combine(this.TrackFileErrorEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.TrackFileErrorEvent = ((_DCDWriterXPEvents_TrackFileErrorEventHandler)(System.Delegate.Remove(this.TrackFileErrorEvent, value)));
            }
        }
        
        /// <summary>
        /// Subscribers receive the typed argument object passed to RaiseOnEnumISOItems.
        /// EnumerateISOItems is the method in this class whose name pairs with it.
        /// </summary>
        public event _DCDWriterXPEvents_EnumISOItemsEventHandler EnumISOItems {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.EnumISOItemsEvent = ((_DCDWriterXPEvents_EnumISOItemsEventHandler)(System.Delegate.Combine(this.EnumISOItemsEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.EnumISOItemsEvent = ((_DCDWriterXPEvents_EnumISOItemsEventHandler)(System.Delegate.Remove(this.EnumISOItemsEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnISODestPathChanged.
        /// </summary>
        public event _DCDWriterXPEvents_ISODestPathChangedEventHandler ISODestPathChanged {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ISODestPathChangedEvent = ((_DCDWriterXPEvents_ISODestPathChangedEventHandler)(System.Delegate.Combine(this.ISODestPathChangedEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ISODestPathChangedEvent = ((_DCDWriterXPEvents_ISODestPathChangedEventHandler)(System.Delegate.Remove(this.ISODestPathChangedEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnISOItemRenamed.
        /// </summary>
        public event _DCDWriterXPEvents_ISOItemRenamedEventHandler ISOItemRenamed {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ISOItemRenamedEvent = ((_DCDWriterXPEvents_ISOItemRenamedEventHandler)(System.Delegate.Combine(this.ISOItemRenamedEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ISOItemRenamedEvent = ((_DCDWriterXPEvents_ISOItemRenamedEventHandler)(System.Delegate.Remove(this.ISOItemRenamedEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnISOItemRemoved.
        /// </summary>
        public event _DCDWriterXPEvents_ISOItemRemovedEventHandler ISOItemRemoved {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ISOItemRemovedEvent = ((_DCDWriterXPEvents_ISOItemRemovedEventHandler)(System.Delegate.Combine(this.ISOItemRemovedEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ISOItemRemovedEvent = ((_DCDWriterXPEvents_ISOItemRemovedEventHandler)(System.Delegate.Remove(this.ISOItemRemovedEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnISOItemAdded.
        /// </summary>
        public event _DCDWriterXPEvents_ISOItemAddedEventHandler ISOItemAdded {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ISOItemAddedEvent = ((_DCDWriterXPEvents_ISOItemAddedEventHandler)(System.Delegate.Combine(this.ISOItemAddedEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ISOItemAddedEvent = ((_DCDWriterXPEvents_ISOItemAddedEventHandler)(System.Delegate.Remove(this.ISOItemAddedEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnEnumAudioTrack.
        /// EnumerateAudioTracks is the method whose name pairs with it.
        /// </summary>
        public event _DCDWriterXPEvents_EnumAudioTrackEventHandler EnumAudioTrack {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.EnumAudioTrackEvent = ((_DCDWriterXPEvents_EnumAudioTrackEventHandler)(System.Delegate.Combine(this.EnumAudioTrackEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.EnumAudioTrackEvent = ((_DCDWriterXPEvents_EnumAudioTrackEventHandler)(System.Delegate.Remove(this.EnumAudioTrackEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnReadingFile.
        /// </summary>
        public event _DCDWriterXPEvents_ReadingFileEventHandler ReadingFile {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ReadingFileEvent = ((_DCDWriterXPEvents_ReadingFileEventHandler)(System.Delegate.Combine(this.ReadingFileEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ReadingFileEvent = ((_DCDWriterXPEvents_ReadingFileEventHandler)(System.Delegate.Remove(this.ReadingFileEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnCachingTrackStatus.
        /// </summary>
        public event _DCDWriterXPEvents_CachingTrackStatusEventHandler CachingTrackStatus {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.CachingTrackStatusEvent = ((_DCDWriterXPEvents_CachingTrackStatusEventHandler)(System.Delegate.Combine(this.CachingTrackStatusEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.CachingTrackStatusEvent = ((_DCDWriterXPEvents_CachingTrackStatusEventHandler)(System.Delegate.Remove(this.CachingTrackStatusEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnCachingTrack.
        /// </summary>
        public event _DCDWriterXPEvents_CachingTrackEventHandler CachingTrack {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.CachingTrackEvent = ((_DCDWriterXPEvents_CachingTrackEventHandler)(System.Delegate.Combine(this.CachingTrackEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.CachingTrackEvent = ((_DCDWriterXPEvents_CachingTrackEventHandler)(System.Delegate.Remove(this.CachingTrackEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnReadBufferStatus.
        /// </summary>
        public event _DCDWriterXPEvents_ReadBufferStatusEventHandler ReadBufferStatus {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ReadBufferStatusEvent = ((_DCDWriterXPEvents_ReadBufferStatusEventHandler)(System.Delegate.Combine(this.ReadBufferStatusEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ReadBufferStatusEvent = ((_DCDWriterXPEvents_ReadBufferStatusEventHandler)(System.Delegate.Remove(this.ReadBufferStatusEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnClosingTrack.
        /// </summary>
        public event _DCDWriterXPEvents_ClosingTrackEventHandler ClosingTrack {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ClosingTrackEvent = ((_DCDWriterXPEvents_ClosingTrackEventHandler)(System.Delegate.Combine(this.ClosingTrackEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ClosingTrackEvent = ((_DCDWriterXPEvents_ClosingTrackEventHandler)(System.Delegate.Remove(this.ClosingTrackEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnWriteError.
        /// </summary>
        public event _DCDWriterXPEvents_WriteErrorEventHandler WriteError {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.WriteErrorEvent = ((_DCDWriterXPEvents_WriteErrorEventHandler)(System.Delegate.Combine(this.WriteErrorEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.WriteErrorEvent = ((_DCDWriterXPEvents_WriteErrorEventHandler)(System.Delegate.Remove(this.WriteErrorEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnTrackWriteStatus.
        /// </summary>
        public event _DCDWriterXPEvents_TrackWriteStatusEventHandler TrackWriteStatus {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.TrackWriteStatusEvent = ((_DCDWriterXPEvents_TrackWriteStatusEventHandler)(System.Delegate.Combine(this.TrackWriteStatusEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.TrackWriteStatusEvent = ((_DCDWriterXPEvents_TrackWriteStatusEventHandler)(System.Delegate.Remove(this.TrackWriteStatusEvent, value)));
            }
        }
        
        /// <summary>
        /// Handlers receive the typed argument object passed to RaiseOnTrackWriteStart.
        /// </summary>
        public event _DCDWriterXPEvents_TrackWriteStartEventHandler TrackWriteStart {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.TrackWriteStartEvent = ((_DCDWriterXPEvents_TrackWriteStartEventHandler)(System.Delegate.Combine(this.TrackWriteStartEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.TrackWriteStartEvent = ((_DCDWriterXPEvents_TrackWriteStartEventHandler)(System.Delegate.Remove(this.TrackWriteStartEvent, value)));
            }
        }
        
        /// <summary>
        /// The remaining events all use System.EventHandler, so handlers get only the sender and
        /// EventArgs passed to the matching RaiseOn method.
        /// </summary>
        public event System.EventHandler CreatingDirectories {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.CreatingDirectoriesEvent = ((System.EventHandler)(System.Delegate.Combine(this.CreatingDirectoriesEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.CreatingDirectoriesEvent = ((System.EventHandler)(System.Delegate.Remove(this.CreatingDirectoriesEvent, value)));
            }
        }
        
        /// <summary>
        /// This is an argument-less notification raised through RaiseOnPreparingToWrite.
        /// </summary>
        public event System.EventHandler PreparingToWrite {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.PreparingToWriteEvent = ((System.EventHandler)(System.Delegate.Combine(this.PreparingToWriteEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.PreparingToWriteEvent = ((System.EventHandler)(System.Delegate.Remove(this.PreparingToWriteEvent, value)));
            }
        }
        
        /// <summary>
        /// This is an argument-less notification raised through RaiseOnWritingComplete.
        /// </summary>
        public event System.EventHandler WritingComplete {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.WritingCompleteEvent = ((System.EventHandler)(System.Delegate.Combine(this.WritingCompleteEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.WritingCompleteEvent = ((System.EventHandler)(System.Delegate.Remove(this.WritingCompleteEvent, value)));
            }
        }
        
        /// <summary>
        /// This is an argument-less notification raised through RaiseOnWritingCancelled.
        /// CancelWrite is the method whose name pairs with it.
        /// </summary>
        public event System.EventHandler WritingCancelled {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.WritingCancelledEvent = ((System.EventHandler)(System.Delegate.Combine(this.WritingCancelledEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.WritingCancelledEvent = ((System.EventHandler)(System.Delegate.Remove(this.WritingCancelledEvent, value)));
            }
        }
        
        /// <summary>
        /// This is an argument-less notification raised through RaiseOnEraseComplete.
        /// </summary>
        public event System.EventHandler EraseComplete {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.EraseCompleteEvent = ((System.EventHandler)(System.Delegate.Combine(this.EraseCompleteEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.EraseCompleteEvent = ((System.EventHandler)(System.Delegate.Remove(this.EraseCompleteEvent, value)));
            }
        }
        
        /// <summary>
        /// This is an argument-less notification raised through RaiseOnErasingDisc.
        /// </summary>
        public event System.EventHandler ErasingDisc {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ErasingDiscEvent = ((System.EventHandler)(System.Delegate.Combine(this.ErasingDiscEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ErasingDiscEvent = ((System.EventHandler)(System.Delegate.Remove(this.ErasingDiscEvent, value)));
            }
        }
        
        /// <summary>
        /// This is an argument-less notification raised through RaiseOnClosingSession.
        /// </summary>
        public event System.EventHandler ClosingSession {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ClosingSessionEvent = ((System.EventHandler)(System.Delegate.Combine(this.ClosingSessionEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ClosingSessionEvent = ((System.EventHandler)(System.Delegate.Remove(this.ClosingSessionEvent, value)));
            }
        }
        
        /// <summary>
        /// This is the designer's default event per the class attribute, and it is raised through
        /// RaiseOnClosingDisc.
        /// </summary>
        public event System.EventHandler ClosingDisc {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // This is a synchronized combine into the backing field.
                this.ClosingDiscEvent = ((System.EventHandler)(System.Delegate.Combine(this.ClosingDiscEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.ClosingDiscEvent = ((System.EventHandler)(System.Delegate.Remove(this.ClosingDiscEvent, value)));
            }
        }
        
        /// <summary>
        /// This is also the target of the delegate registered in the constructor, so the designer's
        /// About command lands here. It throws if the control instance does not exist yet.
        /// </summary>
        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// Methods from here on each pass MethodInvoke to the guard exception. Apart from that
        /// guard, they return the control's result unchanged.
        /// </summary>
        public virtual string GetATIPInfoString() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetATIPInfoString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetATIPInfoString();
        }
        
        /// <summary>
        /// The returned bool comes straight from the control; the wrapper adds no caching, so each
        /// call queries again.
        /// </summary>
        public virtual bool IsDriveBurnProofCapable() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsDriveBurnProofCapable", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.IsDriveBurnProofCapable();
        }
        
        /// <summary>
        /// The flag is forwarded and the control's bool result returned. A false result raises no
        /// exception or event here, so callers must check it.
        /// </summary>
        public virtual bool SetBurnProofMode(bool useBurnProof) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetBurnProofMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SetBurnProofMode(useBurnProof);
        }
        
        /// <summary>
        /// Forwards the importJoliet flag and returns the control's success value untouched.
        /// </summary>
        public virtual bool ImportISOTrack(bool importJoliet) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImportISOTrack", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ImportISOTrack(importJoliet);
        }
        
        /// <summary>
        /// This returns nothing. Any results must arrive through events such as EnumAudioTrack,
        /// whose handlers run only if RaiseOnEnumAudioTrack is reached.
        /// </summary>
        public virtual void EnumerateAudioTracks() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnumerateAudioTracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.EnumerateAudioTracks();
        }
        
        /// <summary>
        /// Both the file name and the short track number are forwarded unchanged. This class does
        /// not compare track with GetAudioTrackCount.
        /// </summary>
        public virtual bool InsertAudioTrack(string fileName, short track) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertAudioTrack", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.InsertAudioTrack(fileName, track);
        }
        
        /// <summary>
        /// The track number is passed unchanged with no bounds check here, and the control's bool
        /// result is returned.
        /// </summary>
        public virtual bool RemoveAudioTrack(short track) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoveAudioTrack", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.RemoveAudioTrack(track);
        }
        
        /// <summary>
        /// Returns the control's block count as an int. ConvertBlocksToMSFString and
        /// ConvertBlocksToBytes are the wrapper methods that accept such a count.
        /// </summary>
        public virtual int GetAudioVolumeSizeBlocks() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAudioVolumeSizeBlocks", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetAudioVolumeSizeBlocks();
        }
        
        /// <summary>
        /// The count is a short, the same type used for the track parameters of InsertAudioTrack
        /// and RemoveAudioTrack.
        /// </summary>
        public virtual short GetAudioTrackCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAudioTrackCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetAudioTrackCount();
        }
        
        /// <summary>
        /// This is a void pass-through; the wrapper keeps no list of tracks to clear on its own
        /// side.
        /// </summary>
        public virtual void ClearAudioTracks() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearAudioTracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ClearAudioTracks();
        }
        
        /// <summary>
        /// The path string is forwarded unchanged and the control's bool returned. EnumISOItems is
        /// the event whose name pairs with this call.
        /// </summary>
        public virtual bool EnumerateISOItems(string parentDestPath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnumerateISOItems", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.EnumerateISOItems(parentDestPath);
        }
        
        /// <summary>
        /// The file name is forwarded without any existence or path check in this class.
        /// </summary>
        public virtual bool WriteISOImage(string fileName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteISOImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.WriteISOImage(fileName);
        }
        
        /// <summary>
        /// The file name is forwarded without any check in this class, and the control's bool
        /// result comes back as is.
        /// </summary>
        public virtual bool CreateISOImageFile(string fileName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateISOImageFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.CreateISOImageFile(fileName);
        }
        
        /// <summary>
        /// Both path arguments pass through unchanged, and the control's bool result is returned.
        /// </summary>
        public virtual bool RenameISODirectory(string originalDestPath, string newDirName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RenameISODirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.RenameISODirectory(originalDestPath, newDirName);
        }
        
        /// <summary>
        /// Both arguments pass through unchanged, and the control's bool result is returned.
        /// </summary>
        public virtual bool RenameISOFile(string destinationPath, string newFileName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RenameISOFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.RenameISOFile(destinationPath, newFileName);
        }
        
        /// <summary>
        /// The path passes through unchanged, and the control's bool result is returned.
        /// </summary>
        public virtual bool RemoveISOItem(string destinationPath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoveISOItem", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.RemoveISOItem(destinationPath);
        }
        
        /// <summary>
        /// Destination comes before source in this signature, as it does in InsertISOItem. Swapping
        /// the arguments still compiles because both are strings.
        /// </summary>
        public virtual bool CloneDirectoryToISO(string destinationPath, string sourcePath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloneDirectoryToISO", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.CloneDirectoryToISO(destinationPath, sourcePath);
        }
        
        /// <summary>
        /// Same argument order as CloneDirectoryToISO: destination first, then source.
        /// </summary>
        public virtual bool InsertISOItem(string destinationPath, string sourcePath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertISOItem", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.InsertISOItem(destinationPath, sourcePath);
        }
        
        /// <summary>
        /// The result comes straight from the control on every call and is never stored.
        /// </summary>
        public virtual bool DoesISOItemExist(string destinationPath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoesISOItemExist", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.DoesISOItemExist(destinationPath);
        }
        
        /// <summary>
        /// This is a direct int query with no local computation.
        /// </summary>
        public virtual int GetISODirectoryDepth() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetISODirectoryDepth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetISODirectoryDepth();
        }
        
        /// <summary>
        /// This is a direct int query with no local computation.
        /// </summary>
        public virtual int GetISODirectoryCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetISODirectoryCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetISODirectoryCount();
        }
        
        /// <summary>
        /// This is a direct int query with no local computation.
        /// </summary>
        public virtual int GetISOFileCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetISOFileCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetISOFileCount();
        }
        
        /// <summary>
        /// Returns the control's block count as an int, which can be passed on to
        /// ConvertBlocksToBytes or ConvertBlocksToMSFString.
        /// </summary>
        public virtual int GetISOVolumeSizeBlocks() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetISOVolumeSizeBlocks", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetISOVolumeSizeBlocks();
        }
        
        /// <summary>
        /// This is a void pass-through. ISOImageReset is the event whose name pairs with it, if the
        /// control raises it.
        /// </summary>
        public virtual void ClearISOImage() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearISOImage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ClearISOImage();
        }
        
        /// <summary>
        /// Returns the control's own enum value without mapping it.
        /// </summary>
        public virtual CDWriterXPLib.eSessionStatus GetLastSessionStatus() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLastSessionStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetLastSessionStatus();
        }
        
        /// <summary>
        /// Returns a short count straight from the control.
        /// </summary>
        public virtual short GetSessionCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSessionCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetSessionCount();
        }
        
        /// <summary>
        /// The block count is forwarded and the control builds the string; no formatting happens in
        /// this class.
        /// </summary>
        public virtual string ConvertBlocksToMSFString(int blocks) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertBlocksToMSFString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ConvertBlocksToMSFString(blocks);
        }
        
        /// <summary>
        /// Both the count and the write mode are forwarded; the multiplication or lookup, if any,
        /// is done by the control. The result is an int, the same width as the blocks argument.
        /// </summary>
        public virtual int ConvertBlocksToBytes(int blocks, CDWriterXPLib.eWriteType writeMode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConvertBlocksToBytes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ConvertBlocksToBytes(blocks, writeMode);
        }
        
        /// <summary>
        /// The write mode is forwarded unchanged, and the result is a block count from the control.
        /// </summary>
        public virtual int GetDiscFreeSpaceBlocks(CDWriterXPLib.eWriteType writeMode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDiscFreeSpaceBlocks", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDiscFreeSpaceBlocks(writeMode);
        }
        
        /// <summary>
        /// This is a direct bool query.
        /// </summary>
        public virtual bool IsDiscRewritable() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsDiscRewritable", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.IsDiscRewritable();
        }
        
        /// <summary>
        /// Returns the control's enum unchanged.
        /// </summary>
        public virtual CDWriterXPLib.eDiscType GetDiscType() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDiscType", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDiscType();
        }
        
        /// <summary>
        /// Returns the control's enum unchanged.
        /// </summary>
        public virtual CDWriterXPLib.eDiscStatus GetDiscStatus() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDiscStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDiscStatus();
        }
        
        /// <summary>
        /// Takes one capability enum value and returns the control's answer for it. The wrapper
        /// does not combine or split flag values.
        /// </summary>
        public virtual bool GetDriveCapability(CDWriterXPLib.eCDRCapabilities driveCapability) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveCapability", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDriveCapability(driveCapability);
        }
        
        /// <summary>
        /// This is void, so the outcome is seen only through events such as WritingCancelled, if
        /// the control raises them.
        /// </summary>
        public virtual void CancelWrite() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelWrite", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.CancelWrite();
        }
        
        /// <summary>
        /// Returns a short from the control. SetWriteSpeed also takes a short, but this class does
        /// not clamp one to the other.
        /// </summary>
        public virtual short GetMaxWriteSpeed() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMaxWriteSpeed", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetMaxWriteSpeed();
        }
        
        /// <summary>
        /// The multiplier is forwarded without comparison to GetMaxWriteSpeed; the control's bool
        /// result is returned.
        /// </summary>
        public virtual bool SetWriteSpeed(short speedMultiplier) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetWriteSpeed", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SetWriteSpeed(speedMultiplier);
        }
        
        /// <summary>
        /// The closeDisc argument is passed per call and is independent of the CloseDisc property,
        /// which this method neither reads nor changes.
        /// </summary>
        public virtual bool CloseLastSession(bool closeDisc) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseLastSession", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.CloseLastSession(closeDisc);
        }
        
        /// <summary>
        /// The quickErase flag is forwarded and the control's bool returned. Progress and
        /// completion are reported through ErasingDisc and EraseComplete only if the control raises
        /// them.
        /// </summary>
        public virtual bool EraseDisc(bool quickErase) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EraseDisc", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.EraseDisc(quickErase);
        }
        
        /// <summary>
        /// Starts the write using whatever the control has been given through the properties and
        /// insert calls. This method passes no arguments of its own.
        /// </summary>
        public virtual bool WriteDisc() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteDisc", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.WriteDisc();
        }
        
        /// <summary>
        /// This is a direct bool query.
        /// </summary>
        public virtual bool IsMediaLoaded() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsMediaLoaded", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.IsMediaLoaded();
        }
        
        /// <summary>
        /// Returns the control's bool. The wrapper does not track whether the drive was locked
        /// before.
        /// </summary>
        public virtual bool UnlockDrive() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UnlockDrive", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.UnlockDrive();
        }
        
        /// <summary>
        /// Returns the control's bool. No matching unlock is performed automatically by this class,
        /// for example on dispose.
        /// </summary>
        public virtual bool LockDrive() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockDrive", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.LockDrive();
        }
        
        /// <summary>
        /// This is a direct pass-through returning the control's bool.
        /// </summary>
        public virtual bool CloseDriveTray() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseDriveTray", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.CloseDriveTray();
        }
        
        /// <summary>
        /// This is a direct pass-through returning the control's bool.
        /// </summary>
        public virtual bool Eject() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Eject", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Eject();
        }
        
        /// <summary>
        /// The index is forwarded without a range check against GetDriveCount, and the control's
        /// bool result is returned.
        /// </summary>
        public virtual bool OpenDrive(short driveIndex) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenDrive", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.OpenDrive(driveIndex);
        }
        
        /// <summary>
        /// The index is forwarded unchanged; this class neither bounds it nor checks it against
        /// GetDriveCount.
        /// </summary>
        public virtual string GetDriveName(short driveIndex) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveName", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDriveName(driveIndex);
        }
        
        /// <summary>
        /// Same unchecked index pass-through as GetDriveName.
        /// </summary>
        public virtual string GetDriveVendor(short driveIndex) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveVendor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDriveVendor(driveIndex);
        }
        
        /// <summary>
        /// Same unchecked index pass-through as GetDriveName.
        /// </summary>
        public virtual string GetDriveLetter(short driveIndex) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveLetter", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDriveLetter(driveIndex);
        }
        
        /// <summary>
        /// Returns the control's count as a short, matching the short driveIndex parameters above.
        /// </summary>
        public virtual short GetDriveCount() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDriveCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDriveCount();
        }
        
        /// <summary>
        /// Returns the control's string as is.
        /// </summary>
        public virtual string GetErrorData() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetErrorData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetErrorData();
        }
        
        /// <summary>
        /// Returns the control's enum value. Every preceding call whose bool result came back false
        /// leaves its reporting to this and GetErrorData, because the wrapper itself throws only
        /// for a missing instance.
        /// </summary>
        public virtual CDWriterXPLib.eCDError GetLastError() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLastError", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetLastError();
        }
        
        /// <summary>
        /// Both the file name and the flag are forwarded, and the control's bool is returned.
        /// </summary>
        public virtual bool SetLogging(string fileName, bool loggingOn) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetLogging", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SetLogging(fileName, loggingOn);
        }
        
        /// <summary>
        /// Returns the control's string unchanged.
        /// </summary>
        public virtual string GetVersion() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetVersion();
        }
        
        /// <summary>
        /// AxHost calls this to connect events once the COM object exists. The multicaster gets
        /// this host so it can reach the RaiseOn methods, and the cookie subscribes it to the
        /// control's event interface.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The sink is created before the cookie because the ConnectionPointCookie
                // constructor needs a live sink object to advise.
                this.eventMulticaster = new AxCDWriterXPEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(CDWriterXPLib._DCDWriterXPEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this when tearing down the COM connection. Disconnecting the cookie stops
        /// the control from calling the sink.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this after creating the COM instance. It is the only place ocx is assigned,
        /// so it must run before any property or method here can succeed.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // The cast requests the control's dispatch interface from the object returned by
                // GetOcx. If the object does not support it, the cast throws.
                this.ocx = ((CDWriterXPLib._DCDWriterXP)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// No member of this class calls the RaiseOn methods; they are internal entry points for
        /// code elsewhere in this assembly. Each one invokes the subscribed handlers in the order
        /// they were added, passing sender and the args object through untouched.
        /// </summary>
        internal void RaiseOnReplaceImportedISOFile(object sender, _DCDWriterXPEvents_ReplaceImportedISOFileEvent e) {
            // With no subscribers the field is null and the event is silently dropped. Without
            // this check, invoking would throw NullReferenceException.
            if ((this.ReplaceImportedISOFileEvent != null)) {
                this.ReplaceImportedISOFileEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less counterpart: the EventArgs value received is handed to handlers
        /// as is.
        /// </summary>
        internal void RaiseOnISOImageReset(object sender, System.EventArgs e) {
            if ((this.ISOImageResetEvent != null)) {
                this.ISOImageResetEvent(sender, e);
            }
        }
        
        /// <summary>
        /// The args object is passed on without copying, so handlers share the same instance.
        /// </summary>
        internal void RaiseOnTrackFileError(object sender, _DCDWriterXPEvents_TrackFileErrorEvent e) {
            if ((this.TrackFileErrorEvent != null)) {
                this.TrackFileErrorEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Handlers run one after another. If one throws, the remaining handlers in the list are
        /// not called, because the invocation has no try/catch.
        /// </summary>
        internal void RaiseOnEnumISOItems(object sender, _DCDWriterXPEvents_EnumISOItemsEvent e) {
            if ((this.EnumISOItemsEvent != null)) {
                this.EnumISOItemsEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnISODestPathChanged(object sender, _DCDWriterXPEvents_ISODestPathChangedEvent e) {
            if ((this.ISODestPathChangedEvent != null)) {
                this.ISODestPathChangedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnISOItemRenamed(object sender, _DCDWriterXPEvents_ISOItemRenamedEvent e) {
            if ((this.ISOItemRenamedEvent != null)) {
                this.ISOItemRenamedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnISOItemRemoved(object sender, _DCDWriterXPEvents_ISOItemRemovedEvent e) {
            if ((this.ISOItemRemovedEvent != null)) {
                this.ISOItemRemovedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnISOItemAdded(object sender, _DCDWriterXPEvents_ISOItemAddedEvent e) {
            if ((this.ISOItemAddedEvent != null)) {
                this.ISOItemAddedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnEnumAudioTrack(object sender, _DCDWriterXPEvents_EnumAudioTrackEvent e) {
            if ((this.EnumAudioTrackEvent != null)) {
                this.EnumAudioTrackEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnReadingFile(object sender, _DCDWriterXPEvents_ReadingFileEvent e) {
            if ((this.ReadingFileEvent != null)) {
                this.ReadingFileEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnCachingTrackStatus(object sender, _DCDWriterXPEvents_CachingTrackStatusEvent e) {
            if ((this.CachingTrackStatusEvent != null)) {
                this.CachingTrackStatusEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnCachingTrack(object sender, _DCDWriterXPEvents_CachingTrackEvent e) {
            if ((this.CachingTrackEvent != null)) {
                this.CachingTrackEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnReadBufferStatus(object sender, _DCDWriterXPEvents_ReadBufferStatusEvent e) {
            if ((this.ReadBufferStatusEvent != null)) {
                this.ReadBufferStatusEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnClosingTrack(object sender, _DCDWriterXPEvents_ClosingTrackEvent e) {
            if ((this.ClosingTrackEvent != null)) {
                this.ClosingTrackEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke; an exception from a handler propagates out of this method
        /// to its caller.
        /// </summary>
        internal void RaiseOnWriteError(object sender, _DCDWriterXPEvents_WriteErrorEvent e) {
            if ((this.WriteErrorEvent != null)) {
                this.WriteErrorEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnTrackWriteStatus(object sender, _DCDWriterXPEvents_TrackWriteStatusEvent e) {
            if ((this.TrackWriteStatusEvent != null)) {
                this.TrackWriteStatusEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is a null-guarded invoke of the subscribed handlers with the given arguments.
        /// </summary>
        internal void RaiseOnTrackWriteStart(object sender, _DCDWriterXPEvents_TrackWriteStartEvent e) {
            if ((this.TrackWriteStartEvent != null)) {
                this.TrackWriteStartEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnCreatingDirectories(object sender, System.EventArgs e) {
            if ((this.CreatingDirectoriesEvent != null)) {
                this.CreatingDirectoriesEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnPreparingToWrite(object sender, System.EventArgs e) {
            if ((this.PreparingToWriteEvent != null)) {
                this.PreparingToWriteEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnWritingComplete(object sender, System.EventArgs e) {
            if ((this.WritingCompleteEvent != null)) {
                this.WritingCompleteEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnWritingCancelled(object sender, System.EventArgs e) {
            if ((this.WritingCancelledEvent != null)) {
                this.WritingCancelledEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnEraseComplete(object sender, System.EventArgs e) {
            if ((this.EraseCompleteEvent != null)) {
                this.EraseCompleteEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnErasingDisc(object sender, System.EventArgs e) {
            if ((this.ErasingDiscEvent != null)) {
                this.ErasingDiscEvent(sender, e);
            }
        }
        
        /// <summary>
        /// This is an argument-less notification, forwarded only when at least one handler is
        /// subscribed.
        /// </summary>
        internal void RaiseOnClosingSession(object sender, System.EventArgs e) {
            if ((this.ClosingSessionEvent != null)) {
                this.ClosingSessionEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Raises the designer's default event. Like the others, it does nothing when no handler is
        /// attached.
        /// </summary>
        internal void RaiseOnClosingDisc(object sender, System.EventArgs e) {
            if ((this.ClosingDiscEvent != null)) {
                this.ClosingDiscEvent(sender, e);
            }
        }
    }
}
