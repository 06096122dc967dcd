/*
 * Bridges .NET event subscriptions to a COM connection point found on the container object given
 * to the constructor. Each add call creates its own sink helper, advises it on the connection
 * point and keeps it in a list with its cookie. Each remove call finds the first helper holding an
 * equal delegate, unadvises it and drops it. The connection point and the list are created on the
 * first add and released when the last helper goes or on Dispose. All of this state changes under
 * a lock on the instance.
 */
namespace DbcocxLib
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class _DDbcocxEvents_EventProvider : _DDbcocxEvents_Event, IDisposable
    {
        /// <summary>
        /// Kept for the object's lifetime so Init can look the connection point up again after it
        /// has been released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per add, in add order; null before the first add and again after
        /// the last remove or Dispose.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint pCP = null;
            // Interface ID of the event source looked up on the container; passed by ref because
            // the FindConnectionPoint signature requires it.
            Guid id_GUID_EVENT = new Guid(new byte[]
            {
                0x42,
                0x9b,
                0x9b,
                0x2f,
                0x9a,
                0x16,
                0x1c,
                0x10,
                0x97,
                0x32,
                0x0,
                0x80,
                0xc8,
                0x10,
                0x34,
                0x15
            });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref id_GUID_EVENT, out pCP);
            this.m_ConnectionPoint = pCP;
            // A new list here means no helpers from an earlier connection carry over when Init
            // runs again.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public void add_ClickIn(_DDbcocxEvents_ClickInEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Every add gets its own helper and cookie, so adding the same delegate twice
                // advises twice and needs two removes.
                _DDbcocxEvents_SinkHelper helper = new _DDbcocxEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                // The cookie is the only handle Unadvise accepts, so it is stored with the helper.
                helper.m_dwCookie = pdwCookie;
                helper.m_ClickInDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_ClickIn(_DDbcocxEvents_ClickInEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count is taken before RemoveAt, so a value of 1 means the list has just
                    // become empty; with two helpers, removing one keeps the connection point.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DDbcocxEvents_SinkHelper helper = (_DDbcocxEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        if ((helper.m_ClickInDelegate != null) && helper.m_ClickInDelegate.Equals(handler))
                        {
                            // The loop stops at the first match, so one remove call undoes one
                            // add.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                // Releasing the connection point and nulling both fields makes the
                                // next add run Init again.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_ClickOut(_DDbcocxEvents_ClickOutEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Same steps as add_ClickIn; only the delegate field set on the helper differs.
                _DDbcocxEvents_SinkHelper helper = new _DDbcocxEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ClickOutDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_ClickOut(_DDbcocxEvents_ClickOutEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DDbcocxEvents_SinkHelper helper = (_DDbcocxEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        // Only helpers created by add_ClickOut carry this delegate, so helpers
                        // added for the other event are skipped.
                        if ((helper.m_ClickOutDelegate != null) && helper.m_ClickOutDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public _DDbcocxEvents_EventProvider(object container)
        {
            // The cast throws InvalidCastException if the object is not a connection point
            // container; no connection is made until the first add.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        // Unadvises every sink still connected and releases the connection point.
        private void Finalize()
        {
            lock (this)
            {
                // Before the first add or after the last remove nothing is connected, so there is
                // nothing to release.
                if (this.m_ConnectionPoint == null) return;
                foreach (_DDbcocxEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                this.m_ConnectionPoint = null;
                this.m_aEventSinkHelpers = null;
            }
        }

        public void Dispose()
        {
            Finalize();
            // Tells the runtime not to call the finalizer for this object once cleanup has already
            // run.
            GC.SuppressFinalize(this);
        }
    }
}
