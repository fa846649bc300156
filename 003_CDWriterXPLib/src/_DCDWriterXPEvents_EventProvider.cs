/*
 * Bridges COM connection-point events to .NET event subscribers through one shared connection
 * point. The constructor only keeps the source as a connection point container. An event's add
 * accessor calls Init when no connection point is held, then advises a new sink helper, records
 * its cookie and the handler in it, and appends it to a list. A remove accessor looks for the
 * first helper holding an equal handler for its event, drops it and unadvises its cookie, and
 * releases the connection point once the list is empty. Cleanup, run by Dispose or the finalizer,
 * unadvises whatever helpers remain, and all accessors and Cleanup lock the same instance.
 */
namespace CDWriterXPLib {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.Versioning;

    // Manages the connection point with the source object and one sink helper per subscribed handler.
    internal sealed class _DCDWriterXPEvents_EventProvider : _DCDWriterXPEvents_Event, IDisposable {
        /// <summary>
        /// Runs Cleanup and then tells the garbage collector to skip the finalizer, so Cleanup does
        /// not run again on the finalizer thread after an explicit Dispose. Dispose takes no lock
        /// of its own; the lock is taken inside Cleanup. Calling Dispose twice does no harm,
        /// because the second Cleanup finds m_ConnectionPoint null and returns.
        /// </summary>
        public void Dispose() {
            Cleanup();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Covers instances that are never disposed: Cleanup runs on the finalizer thread so that
        /// each cookie still listed gets unadvised. If the last remove or an earlier Dispose
        /// already cleared the connection point, Cleanup returns at once.
        /// </summary>
        ~_DCDWriterXPEvents_EventProvider() {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink helper still connected and drops the connection point, as the
        /// last remove accessor does.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private void Cleanup() {
            // Every exception from the loop or from Unadvise is caught and dropped here. If one
            // Unadvise throws, the helpers after it are not unadvised and both fields keep their
            // values, so a later Cleanup or remove still sees the old list.
            try {
                // A null connection point means either that no event was ever subscribed or that
                // the last remove or an earlier Cleanup already released it. In both cases there
                // is nothing to unadvise.
                if (m_ConnectionPoint == null)
                    return;
                // Unadvises in subscription order, using the cookie each helper got from Advise.
                // The list is only read here, never changed, so enumerating it with foreach does
                // not throw for modification.
                foreach (_DCDWriterXPEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                // Clearing both fields puts the provider back in the state the constructor left.
                // The container is kept, so a subscription made after Cleanup runs Init again and
                // reconnects.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
            catch (Exception) {
            }
        }

        /// <summary>
        /// Set once by the constructor and never cleared. Because it is kept, Init can look the
        /// connection point up again after the last subscriber leaves or after Cleanup.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per successful add, in subscription order. It is null whenever
        /// m_ConnectionPoint is null, because Init, the remove accessors and Cleanup set and clear
        /// the two fields together.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// The one connection point shared by all 25 events. Null means not connected; every add
        /// accessor tests it to decide whether Init must run first.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called only from the add accessors, while they hold the instance lock, and only when
        /// m_ConnectionPoint is null. If FindConnectionPoint throws, neither field is assigned, so
        /// the next add tries Init again.
        /// </summary>
        private void Init() {
            UCOMIConnectionPoint tmpConnectionPoint = null;
            var CTLIID_0556E412_29B7_4711_A128_D1C018AF378A = new Guid(0x0556e412, 0x29b7, 0x4711, 0xa1, 0x28, 0xd1, 0xc0, 0x18, 0xaf, 0x37, 0x8a);
            // The fixed GUID is passed by ref as the interface identifier that FindConnectionPoint
            // expects. Any failure here leaves the add accessor before a helper is created or
            // advised.
            m_ConnectionPointContainer.FindConnectionPoint(ref CTLIID_0556E412_29B7_4711_A128_D1C018AF378A, out tmpConnectionPoint);
            m_ConnectionPoint = (UCOMIConnectionPoint) tmpConnectionPoint;
            // A new empty list is made each time Init runs, so helpers from before a disconnect
            // never carry over into a new connection.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each handler added here gets its own helper and its own Advise call. Three handlers on
        /// this event mean three cookies on the one shared connection point.
        /// </summary>
        public event _DCDWriterXPEvents_ReplaceImportedISOFileEventHandler ReplaceImportedISOFile {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // Connects lazily. The first add to any event, or the first add after the list was
                // emptied, runs Init here while holding the instance lock.
                if (m_ConnectionPoint == null)
                    Init();

                // A new helper is made on every call, even when the same delegate is added twice.
                // Two adds of one delegate give two helpers and two cookies, and each remove takes
                // away only one of them.
                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                // Advise runs before the helper is stored. If it throws, the helper never enters
                // the list and there is nothing to undo, although Init may already have connected.
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                // The cookie is the only handle that remove and Cleanup later pass to Unadvise for
                // this helper.
                sinkHelper.m_dwCookie = tmp;
                // The delegate is stored exactly as passed, including null. A helper stored with
                // null here is skipped by the null test in every remove, so only Cleanup unadvises
                // it.
                sinkHelper.m_ReplaceImportedISOFileDelegate = value;
                // Appending keeps list order equal to subscription order. Remove searches in this
                // order and Cleanup unadvises in it.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                // With nothing subscribed, or after the last removal, there is no list and nothing
                // to remove.
                if (m_aEventSinkHelpers == null)
                    return;
                // count is the size before any removal and is not updated after RemoveAt. The
                // break right after a removal is what keeps the loop from indexing past the
                // shortened list.
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // Helpers added for other events have this field null and are skipped.
                    // Delegate.Equals compares target and method (for a multicast delegate, the
                    // whole invocation list), so a separately created but equal delegate still
                    // matches. Removing null matches nothing.
                    if (curSinkHelper.m_ReplaceImportedISOFileDelegate == null || !curSinkHelper.m_ReplaceImportedISOFileDelegate.Equals(value))
                        continue;

                    // The helper is taken out of the list before Unadvise. If Unadvise then
                    // throws, the helper is already gone from the list, and Cleanup will not
                    // unadvise it later.
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // count is the size before removal and cannot be 0 inside the loop, so this
                    // test means the list held exactly one helper and is now empty. Example: with
                    // 3 helpers and a match at index 1, count is 3 and the connection stays; with
                    // 1 helper, count is 1 and both fields are cleared.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    // Only the first matching helper is removed per call, so a handler added twice
                    // needs two removes.
                    break;
                }
            }
        }

        /// <summary>
        /// Follows the same add/remove pattern as the other events, keyed on the helper's
        /// ISOImageReset field.
        /// </summary>
        public event _DCDWriterXPEvents_ISOImageResetEventHandler ISOImageReset {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                // The cookie comes back through tmp and identifies this one advise on the
                // connection point.
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ISOImageResetDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                // Testing the list rather than the connection point covers the same state, because
                // the two are set and cleared together.
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ISOImageResetDelegate == null || !curSinkHelper.m_ISOImageResetDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    // Unadvise gets the cookie this helper received in its own add, so the other
                    // helpers on the same connection point stay advised.
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_TrackFileErrorEventHandler TrackFileError {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // If another event has already connected, Init is skipped and the new helper joins
                // the existing connection point and list.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_TrackFileErrorDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // Example: with handlers A and B on TrackFileError and C on WriteError, the
                    // list holds three helpers. Removing B checks index 0 (A, not equal), then
                    // index 1 (B, a match), so only B's cookie is unadvised.
                    if (curSinkHelper.m_TrackFileErrorDelegate == null || !curSinkHelper.m_TrackFileErrorDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // In that example count is 3, so the connection stays open for A and C.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_EnumISOItemsEventHandler EnumISOItems {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // The Synchronized attribute locks the provider instance, so this null check and
                // Init cannot race with another thread's add, remove or Cleanup.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_EnumISOItemsDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                // Trace for a single remaining helper: count is 1, index 0 matches, RemoveAt
                // leaves 0 items, Unadvise releases its cookie, and the count test below clears
                // both fields.
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_EnumISOItemsDelegate == null || !curSinkHelper.m_EnumISOItemsDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ISODestPathChangedEventHandler ISODestPathChanged {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                // Any failure from Advise surfaces here as an exception, before this helper's
                // cookie or delegate is stored.
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ISODestPathChangedDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // A helper whose ISODestPathChanged field is set but unequal is skipped, so
                    // removing a handler that was never added leaves the list and the connection
                    // unchanged.
                    if (curSinkHelper.m_ISODestPathChangedDelegate == null || !curSinkHelper.m_ISODestPathChangedDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ISOItemRenamedEventHandler ISOItemRenamed {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // Example: adding handler H to ISOItemRenamed twice gives two helpers, each
                // holding H here with its own cookie. Two removes of H are needed before both are
                // unadvised.
                sinkHelper.m_ISOItemRenamedDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ISOItemRenamedDelegate == null || !curSinkHelper.m_ISOItemRenamedDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // After this branch the list is null, so a further remove returns at its first
                    // check and the next add goes back through Init.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ISOItemRemovedEventHandler ISOItemRemoved {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                // tmp starts at 0 only because an out argument needs a variable; Advise overwrites
                // it.
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ISOItemRemovedDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                // The loop bound is fixed here. Because the body breaks right after a removal,
                // every index read before that point still exists.
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ISOItemRemovedDelegate == null || !curSinkHelper.m_ISOItemRemovedDelegate.Equals(value))
                        continue;

                    // RemoveAt shifts the later helpers down by one. Nothing reads the list again
                    // in this call, so the shift has no effect on the search.
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ISOItemAddedEventHandler ISOItemAdded {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ISOItemAddedDelegate = value;
                // Storing the helper after a successful Advise is what lets remove and Cleanup
                // find its cookie later.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // An EnumAudioTrack or ISOItemRemoved helper has a null ISOItemAdded field and
                    // is passed over here, even if it holds the same delegate object.
                    if (curSinkHelper.m_ISOItemAddedDelegate == null || !curSinkHelper.m_ISOItemAddedDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_EnumAudioTrackEventHandler EnumAudioTrack {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // Only this event's field is assigned, which is how remove tells which event a
                // helper was added for.
                sinkHelper.m_EnumAudioTrackDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_EnumAudioTrackDelegate == null || !curSinkHelper.m_EnumAudioTrackDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // Clearing here disconnects the shared point for every event at once. It
                    // happens only when this was the last helper of any event.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ReadingFileEventHandler ReadingFile {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // The lock is held across Init, Advise and the list append, so no remove can see a
                // connected point without a list.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ReadingFileDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // Matching uses value equality of delegates, not reference identity, so
                    // "x.ReadingFile -= Handler" finds a helper added with "+= Handler".
                    if (curSinkHelper.m_ReadingFileDelegate == null || !curSinkHelper.m_ReadingFileDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_CachingTrackStatusEventHandler CachingTrackStatus {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_CachingTrackStatusDelegate = value;
                // After this add, the list length counts all advised helpers across every event,
                // not just CachingTrackStatus ones.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // Helpers added with a null CachingTrackStatus delegate fail the null test
                    // here and can only be released by Cleanup.
                    if (curSinkHelper.m_CachingTrackStatusDelegate == null || !curSinkHelper.m_CachingTrackStatusDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_CachingTrackEventHandler CachingTrack {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                // Example: if three other events already have one helper each, this call leaves
                // four helpers and four distinct cookies in the list.
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_CachingTrackDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_CachingTrackDelegate == null || !curSinkHelper.m_CachingTrackDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // With four helpers and this one removed, count is 4, so the connection point
                    // and the other three helpers remain.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ReadBufferStatusEventHandler ReadBufferStatus {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // An add after Dispose reconnects through Init here, because Cleanup left the
                // connection point null but kept the container.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ReadBufferStatusDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // The scan starts at index 0 each call, so with duplicates of one handler the
                    // earliest subscription is removed first.
                    if (curSinkHelper.m_ReadBufferStatusDelegate == null || !curSinkHelper.m_ReadBufferStatusDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ClosingTrackEventHandler ClosingTrack {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // When m_ConnectionPoint is already set, the accessor reuses it without looking it
                // up again in the container.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_ClosingTrackDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ClosingTrackDelegate == null || !curSinkHelper.m_ClosingTrackDelegate.Equals(value))
                        continue;

                    // Removing before unadvising means the list and the advised set differ only if
                    // Unadvise throws after this line.
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_WriteErrorEventHandler WriteError {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // A failed Init leaves m_ConnectionPoint null, so the exception reaches the
                // subscriber and the handler is not added.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_WriteErrorDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // A stale WriteError delegate that no longer matches any helper makes this
                    // remove return without a change, since the loop ends without a match.
                    if (curSinkHelper.m_WriteErrorDelegate == null || !curSinkHelper.m_WriteErrorDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_TrackWriteStatusEventHandler TrackWriteStatus {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                // Each of the 25 add accessors repeats this check, so whichever event is
                // subscribed first triggers the single lookup.
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_TrackWriteStatusDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_TrackWriteStatusDelegate == null || !curSinkHelper.m_TrackWriteStatusDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // Reaching this line with count 2 or more leaves the connection in place; only
                    // the removal that empties the list tears it down.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_TrackWriteStartEventHandler TrackWriteStart {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // The helper records the handler only after Advise has given it a cookie, matching
                // the order in every other add.
                sinkHelper.m_TrackWriteStartDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // The field test comes first so that Equals is never called on a null field.
                    if (curSinkHelper.m_TrackWriteStartDelegate == null || !curSinkHelper.m_TrackWriteStartDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_CreatingDirectoriesEventHandler CreatingDirectories {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // Every add appends exactly one entry, so the list length equals the number of
                // successful adds not yet removed, across all events.
                sinkHelper.m_CreatingDirectoriesDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_CreatingDirectoriesDelegate == null || !curSinkHelper.m_CreatingDirectoriesDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // Example: one CreatingDirectories helper left and nothing else subscribed
                    // gives count 1, so both fields go to null and Cleanup later has nothing to
                    // do.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_PreparingToWriteEventHandler PreparingToWrite {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // The same delegate may also be stored in helpers for other events; each is
                // removed only through its own event's accessor.
                sinkHelper.m_PreparingToWriteDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_PreparingToWriteDelegate == null || !curSinkHelper.m_PreparingToWriteDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    // Clearing the connection point and the list here, under the lock, keeps the
                    // add accessors' null check in step with an empty list.
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_WritingCompleteEventHandler WritingComplete {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // Subscribing the same handler to WritingComplete and to WritingCancelled creates
                // two separate helpers, one for each event.
                sinkHelper.m_WritingCompleteDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_WritingCompleteDelegate == null || !curSinkHelper.m_WritingCompleteDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_WritingCancelledEventHandler WritingCancelled {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_WritingCancelledDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    // Only a helper whose WritingCancelled field holds an equal delegate matches;
                    // a WritingComplete helper with the same handler stays.
                    if (curSinkHelper.m_WritingCancelledDelegate == null || !curSinkHelper.m_WritingCancelledDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_EraseCompleteEventHandler EraseComplete {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                sinkHelper.m_EraseCompleteDelegate = value;
                // The helper joins the end of the list, after any helpers added earlier for other
                // events.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_EraseCompleteDelegate == null || !curSinkHelper.m_EraseCompleteDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        // When the list reaches zero, it is replaced by null rather than left
                        // empty, which is the state remove and Cleanup treat as disconnected.
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ErasingDiscEventHandler ErasingDisc {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // As with the other events, one add gives one helper with one cookie; nothing here
                // merges handlers.
                sinkHelper.m_ErasingDiscDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ErasingDiscDelegate == null || !curSinkHelper.m_ErasingDiscDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        // After this, Dispose or the finalizer finds the connection point null and
                        // skips unadvising.
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ClosingSessionEventHandler ClosingSession {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // Holding the lock from Advise through Add keeps Cleanup from unadvising the list
                // while this helper is advised but not yet stored.
                sinkHelper.m_ClosingSessionDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ClosingSessionDelegate == null || !curSinkHelper.m_ClosingSessionDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        // This is the same teardown that Cleanup does, limited here to the case of
                        // a single last helper.
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    break;
                }
            }
        }

        public event _DCDWriterXPEvents_ClosingDiscEventHandler ClosingDisc {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                if (m_ConnectionPoint == null)
                    Init();

                var sinkHelper = new _DCDWriterXPEvents_SinkHelper();
                var tmp = 0;
                m_ConnectionPoint.Advise(sinkHelper, out tmp);
                sinkHelper.m_dwCookie = tmp;
                // ClosingDisc is the last of the 25 events, and its add and remove follow exactly
                // the pattern described for the first.
                sinkHelper.m_ClosingDiscDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                if (m_aEventSinkHelpers == null)
                    return;
                var count = m_aEventSinkHelpers.Count;
                for (var index = 0; index < count; index++) {
                    var curSinkHelper = (_DCDWriterXPEvents_SinkHelper) m_aEventSinkHelpers[index];
                    if (curSinkHelper.m_ClosingDiscDelegate == null || !curSinkHelper.m_ClosingDiscDelegate.Equals(value))
                        continue;

                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(curSinkHelper.m_dwCookie);
                    if (count <= 1) {
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                    }
                    // Leaving the loop here means a second equal ClosingDisc helper, if any, stays
                    // advised until another remove or Cleanup.
                    break;
                }
            }
        }

        // Stores the connection point container; the connection point itself is looked up on first subscription.
        public _DCDWriterXPEvents_EventProvider(Object container) {
            // The cast throws InvalidCastException if the container does not implement the
            // connection point container interface, so a wrong object fails here, before any
            // subscription.
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer) (container);
        }
    }
}
