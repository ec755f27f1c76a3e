/*
 * Connects .NET event handlers to a COM connection point by giving each handler its own sink
 * helper object with its own advise cookie. Every add accessor takes the lock on this instance and
 * calls Init lazily when no connection point is held. It then advises a new helper, stores the
 * returned cookie and the handler on that helper, and appends it to one list shared by all events.
 * Every remove accessor takes the same lock and searches that list for the first helper whose
 * field for its event equals the handler. It unadvises that helper's cookie and, if that helper
 * was the only entry in the list, releases the connection point and nulls both shared fields.
 */
using System;
using System.Runtime.InteropServices;
using IConnectionPoint=System.Runtime.InteropServices.ComTypes.IConnectionPoint;

namespace QUAREVIA
{
    internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, IDisposable 
    {
        /// <summary>
        /// Registers a DataError handler through a new helper and a new advise connection. Only the
        /// DataError field is set on this helper, so one helper serves exactly one handler of one
        /// event.
        /// </summary>
        public void add_DataError(_ICQGCELEvents_DataErrorEventHandler handler)
        {
            // Locks on the instance itself, like every accessor here, because all of them read and
            // replace m_ConnectionPoint and m_aEventSinkHelpers. Without the lock, two first-time
            // adds could both see a null connection point and both run Init.
            lock (this)
            {
                // The connection point is null before the first add and again after the last
                // registration is removed, so Init runs on first use and again after a full
                // teardown. The lines below need Init to leave both m_ConnectionPoint and
                // m_aEventSinkHelpers non-null.
                if (m_ConnectionPoint == null)
                    Init();

                // A fresh helper is made on every call, so adding the same handler twice gives two
                // helpers with two cookies, and two removes are needed to detach both.
                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the helper is stored. If Advise throws, nothing is added to
                // the list and no cookie is kept.
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                // The cookie is the only handle Unadvise accepts later, so the helper must keep it
                // for the remove accessor to detach this connection.
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                _ICQGCELEvents_SinkHelper.m_DataErrorDelegate = handler;
                // The list keeps registration order, and remove searches from index 0, so with
                // duplicates the earliest registration is removed first.
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes at most one registration: the first helper whose DataError delegate equals handler.
        /// Delegate equality compares target and method, so a new delegate to the same method on
        /// the same object still matches. If nothing matches, or the list is already null, nothing
        /// happens.
        /// </summary>
        public void remove_DataError(_ICQGCELEvents_DataErrorEventHandler handler)
        {
            // Takes the same lock as the add accessors, so a removal cannot interleave with an
            // Init or with an Advise on another thread.
            lock (this)
            {
                // A null list means nothing is registered, either before any add or after the last
                // removal. In that case the call does nothing and does not run Init.
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    // The count is read before any removal. It bounds the loop and later shows
                    // whether the removed helper was the last entry. Because the loop breaks right
                    // after RemoveAt, the now-stale bound never indexes past the shorter list.
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Helpers made by other events' add accessors are not given a DataError
                        // delegate by the code shown, so they are skipped by the null test. A null
                        // handler never matches, because Equals(null) on a non-null delegate
                        // returns false.
                        if ((_ICQGCELEvents_SinkHelper.m_DataErrorDelegate != null) && (_ICQGCELEvents_SinkHelper.m_DataErrorDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise with this helper's own cookie detaches only its connection.
                            // Every other helper in the list stays advised.
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // numOfElements is the count before RemoveAt. With 3 helpers it is 3,
                            // so 2 remain and the connection point is kept. With 1 helper, the
                            // list is now empty, so the connection point is released and both
                            // fields are set to null.
                            if (numOfElements == 1)
                            {
                                // ReleaseComObject lowers the reference count of the runtime
                                // callable wrapper. Setting the field to null afterwards makes the
                                // next add accessor run Init again rather than reuse the released
                                // wrapper.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match, so one call removes at most one
                            // registration even when several helpers hold equal delegates.
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Same steps as add_DataError, but the handler goes into m_CELStartedDelegate. The helper
        /// still joins the one list that every event shares, so the list count covers registrations
        /// of all events together.
        /// </summary>
        public void add_CELStarted(_ICQGCELEvents_CELStartedEventHandler handler)
        {
            // The lock is shared with every other accessor, so a CELStarted registration and a
            // DataError removal on different threads run one after the other.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Each Advise adds one more connection to the same connection point. Registering
                // three handlers here yields three cookies, one per helper.
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                _ICQGCELEvents_SinkHelper.m_CELStartedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the first helper holding an equal CELStarted delegate. Because the list is
        /// shared, a DataError helper still in the list keeps the connection point alive after this
        /// removal.
        /// </summary>
        public void remove_CELStarted(_ICQGCELEvents_CELStartedEventHandler handler)
        {
            lock (this)
            {
                // The list is null if nothing is registered, so calling remove before any add is a
                // no-op.
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only CELStarted fields are compared. A DataError helper whose handler is
                        // the very same delegate object is not matched, because its CELStarted
                        // field is not set by the code shown.
                        if ((_ICQGCELEvents_SinkHelper.m_CELStartedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_CELStartedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // The count includes helpers of all events. For example, with one
                            // DataError and one CELStarted helper, removing CELStarted sees 2, so
                            // teardown does not happen until the DataError helper is removed too.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds an IncorrectSymbol handler by the same advise-then-store steps. Its helper is
        /// appended after all earlier helpers of any event.
        /// </summary>
        public void add_IncorrectSymbol(_ICQGCELEvents_IncorrectSymbolEventHandler handler)
        {
            lock (this)
            {
                // The null test of the connection point is the only trigger for Init. A list that
                // is present but empty is not checked.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // The cookie is written into a local and then copied to the helper. The helper is
                // not in the list until Add runs, so a failure at this point leaves the list
                // unchanged.
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                _ICQGCELEvents_SinkHelper.m_IncorrectSymbolDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Searches the shared list for the IncorrectSymbol field only. If the handler was never
        /// added, the loop ends without a change.
        /// </summary>
        public void remove_IncorrectSymbol(_ICQGCELEvents_IncorrectSymbolEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    // A linear scan in list order, so the cost grows with the number of
                    // registrations of all events, not just this one.
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((_ICQGCELEvents_SinkHelper.m_IncorrectSymbolDelegate != null) && (_ICQGCELEvents_SinkHelper.m_IncorrectSymbolDelegate.Equals(handler)))
                        {
                            // RemoveAt shifts later helpers down one slot. This is harmless
                            // because the loop ends right after, at the break below.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Teardown happens only when this was the sole entry. Releasing the
                            // wrapper while other helpers were still advised would cut them off,
                            // which this check prevents.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Registers a CommodityInstrumentsResolved handler on its own helper. The connection point
        /// and the list are shared with every other event.
        /// </summary>
        public void add_CommodityInstrumentsResolved(_ICQGCELEvents_CommodityInstrumentsResolvedEventHandler handler)
        {
            lock (this)
            {
                // After a full teardown by any remove accessor, this call brings the connection
                // back through Init before advising.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // The handler is stored only after Advise has returned a cookie. A helper that is
                // in the list therefore always has its cookie set.
                _ICQGCELEvents_SinkHelper.m_CommodityInstrumentsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes one CommodityInstrumentsResolved registration that matches by delegate equality,
        /// comparing target and method.
        /// </summary>
        public void remove_CommodityInstrumentsResolved(_ICQGCELEvents_CommodityInstrumentsResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Equals on delegates compares target and method, so a newly built
                        // delegate for the same method on the same object still finds the stored
                        // one.
                        if ((_ICQGCELEvents_SinkHelper.m_CommodityInstrumentsResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_CommodityInstrumentsResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Example: three helpers remain, one of them this event's. Removing it
                            // leaves two, so Marshal.ReleaseComObject is not called and the fields
                            // keep their values.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a GWEnvironmentChanged handler. Each registration costs one Advise call, so N
        /// handlers mean N connections on the same point.
        /// </summary>
        public void add_GWEnvironmentChanged(_ICQGCELEvents_GWEnvironmentChangedEventHandler handler)
        {
            lock (this)
            {
                // Init runs while the lock is held, so no other accessor sees a half-initialised
                // pair of fields.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Only the GWEnvironmentChanged field is assigned. Later removes for other events
                // skip this helper because of that.
                _ICQGCELEvents_SinkHelper.m_GWEnvironmentChangedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Unregisters the first matching GWEnvironmentChanged helper, or does nothing if none
        /// matches or the list is null.
        /// </summary>
        public void remove_GWEnvironmentChanged(_ICQGCELEvents_GWEnvironmentChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // The null test comes first, so Equals is never called on a missing
                        // delegate.
                        if ((_ICQGCELEvents_SinkHelper.m_GWEnvironmentChangedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_GWEnvironmentChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // When this removal empties the list, teardown also nulls the list. A
                            // later remove of any event then exits at the list null test.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a CurrencyRatesChanged handler with the same lazy Init, Advise, store and append
        /// steps.
        /// </summary>
        public void add_CurrencyRatesChanged(_ICQGCELEvents_CurrencyRatesChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // The connection point takes the new helper as the sink for this connection. The
                // cookie it returns identifies that connection alone.
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                _ICQGCELEvents_SinkHelper.m_CurrencyRatesChangedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the earliest CurrencyRatesChanged registration whose delegate equals handler.
        /// </summary>
        public void remove_CurrencyRatesChanged(_ICQGCELEvents_CurrencyRatesChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // With the same handler added twice, two helpers match. The first in list
                        // order is removed and the second stays until another call.
                        if ((_ICQGCELEvents_SinkHelper.m_CurrencyRatesChangedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_CurrencyRatesChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Compares the pre-removal count with 1 rather than checking the list
                            // after RemoveAt. Both tests agree, since exactly one item is removed
                            // before the check.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Registers an OnQueryProgress handler on a new helper and appends it to the shared list.
        /// </summary>
        public void add_OnQueryProgress(_ICQGCELEvents_OnQueryProgressEventHandler handler)
        {
            lock (this)
            {
                // As with every add, a null connection point is the signal that setup is needed.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                _ICQGCELEvents_SinkHelper.m_OnQueryProgressDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes one OnQueryProgress registration. Helpers of other events are passed over even
        /// when they sit before it in the list.
        /// </summary>
        public void remove_OnQueryProgress(_ICQGCELEvents_OnQueryProgressEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only this event's field is tested. An entry added by another add
                        // accessor does not set it, so that entry never matches here.
                        if ((_ICQGCELEvents_SinkHelper.m_OnQueryProgressDelegate != null) && (_ICQGCELEvents_SinkHelper.m_OnQueryProgressDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Example: a single OnQueryProgress helper and nothing else. The count
                            // is 1, so after Unadvise the wrapper is released and both fields
                            // become null.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds an OrderChanged handler. Like the others, it opens a new advise connection rather
        /// than combining handlers into one delegate.
        /// </summary>
        public void add_OrderChanged(_ICQGCELEvents_OrderChangedEventHandler handler)
        {
            lock (this)
            {
                // Runs Init only when no connection point is held, whether because of first use or
                // a previous full teardown.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Assigns the handler to the helper that was just advised, pairing the cookie with
                // this OrderChanged handler.
                _ICQGCELEvents_SinkHelper.m_OrderChangedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the first helper holding an equal OrderChanged delegate and unadvises its
        /// cookie.
        /// </summary>
        public void remove_OrderChanged(_ICQGCELEvents_OrderChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A handler that was never added, or was already removed, finds no match,
                        // and the call returns after the scan.
                        if ((_ICQGCELEvents_SinkHelper.m_OrderChangedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_OrderChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise uses the cookie that this helper received from Advise in
                            // add_OrderChanged.
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Registers a DataSourcesResolved handler on a new helper with its own cookie.
        /// </summary>
        public void add_DataSourcesResolved(_ICQGCELEvents_DataSourcesResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Advise is called on the shared connection point, so it must be non-null here.
                // The lazy Init above guarantees that under the lock.
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                _ICQGCELEvents_SinkHelper.m_DataSourcesResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes one DataSourcesResolved registration from the shared list and its connection
        /// from the connection point.
        /// </summary>
        public void remove_DataSourcesResolved(_ICQGCELEvents_DataSourcesResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Matches on this event's field only. Registrations for
                        // DataSourceSymbolsResolved are separate helpers and are not touched.
                        if ((_ICQGCELEvents_SinkHelper.m_DataSourcesResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_DataSourcesResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Teardown depends on the total count across events, not on how many
                            // DataSourcesResolved helpers existed.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a DataSourceSymbolsResolved handler through its own helper. The helper is advised
        /// first and appended afterwards.
        /// </summary>
        public void add_DataSourceSymbolsResolved(_ICQGCELEvents_DataSourceSymbolsResolvedEventHandler handler)
        {
            lock (this)
            {
                // Init is called here only if m_ConnectionPoint is null. A non-null point with
                // helpers already present is reused.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // The delegate is stored in the DataSourceSymbolsResolved field, which the
                // matching remove accessor compares later.
                _ICQGCELEvents_SinkHelper.m_DataSourceSymbolsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the earliest equal DataSourceSymbolsResolved registration, at most one per call.
        /// </summary>
        public void remove_DataSourceSymbolsResolved(_ICQGCELEvents_DataSourceSymbolsResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A null handler never matches, so passing null leaves the list unchanged.
                        if ((_ICQGCELEvents_SinkHelper.m_DataSourceSymbolsResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_DataSourceSymbolsResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // If this was the last helper of any event, the wrapper is released
                            // and the list dropped. Otherwise both stay for the remaining helpers.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Registers a CustomSessionsResolved handler by advising a new helper and appending it to
        /// the shared list.
        /// </summary>
        public void add_CustomSessionsResolved(_ICQGCELEvents_CustomSessionsResolvedEventHandler handler)
        {
            lock (this)
            {
                // The add accessors share one connection point, so whichever event is registered
                // first triggers Init for all of them.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Only this field is set on the helper. Its other event fields stay at whatever
                // the helper's construction leaves.
                _ICQGCELEvents_SinkHelper.m_CustomSessionsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes one CustomSessionsResolved registration, searching the shared list from the
        /// front.
        /// </summary>
        public void remove_CustomSessionsResolved(_ICQGCELEvents_CustomSessionsResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality decides the match, so the handler passed here must
                        // equal the one that was added.
                        if ((_ICQGCELEvents_SinkHelper.m_CustomSessionsResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_CustomSessionsResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Example: two helpers, both CustomSessionsResolved. The first removal
                            // sees 2 and keeps the connection point. The second sees 1 and tears
                            // it down.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a TradableCommoditiesResolved handler. Each call opens its own advise connection
        /// through a new helper.
        /// </summary>
        public void add_TradableCommoditiesResolved(_ICQGCELEvents_TradableCommoditiesResolvedEventHandler handler)
        {
            lock (this)
            {
                // A list left null by an earlier teardown is rebuilt by Init along with the
                // connection point, because the null connection point triggers it.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Stores the handler on the helper that owns this cookie, so the remove accessor
                // can find both together.
                _ICQGCELEvents_SinkHelper.m_TradableCommoditiesResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes at most one TradableCommoditiesResolved registration and unadvises its cookie.
        /// </summary>
        public void remove_TradableCommoditiesResolved(_ICQGCELEvents_TradableCommoditiesResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Entries of other events leave this field unset and are skipped, so only
                        // helpers made by add_TradableCommoditiesResolved can match.
                        if ((_ICQGCELEvents_SinkHelper.m_TradableCommoditiesResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_TradableCommoditiesResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // With more than one entry before removal, the connection point stays
                            // held for the helpers that remain.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Registers a TicksResolved handler with the same lazy setup and per-handler Advise as the
        /// other add accessors.
        /// </summary>
        public void add_TicksResolved(_ICQGCELEvents_TicksResolvedEventHandler handler)
        {
            lock (this)
            {
                // Init is reached only inside the lock, so concurrent first adds for different
                // events still run it once.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Only the TicksResolved field is set, which keeps this helper apart from
                // TicksAdded registrations of the same handler.
                _ICQGCELEvents_SinkHelper.m_TicksResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the first TicksResolved helper whose delegate equals handler. A TicksAdded
        /// registration of the same delegate is left alone.
        /// </summary>
        public void remove_TicksResolved(_ICQGCELEvents_TicksResolvedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Compares only the TicksResolved field, so a handler added for both tick
                        // events must be removed from each separately.
                        if ((_ICQGCELEvents_SinkHelper.m_TicksResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_TicksResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Releases the connection point only when this helper was the sole
                            // entry across all events.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a TicksAdded handler on a new helper, advised before it is appended to the shared
        /// list.
        /// </summary>
        public void add_TicksAdded(_ICQGCELEvents_TicksAddedEventHandler handler)
        {
            lock (this)
            {
                // As elsewhere, a null connection point means nothing is attached yet or
                // everything was torn down, and Init restores it.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // The delegate goes into the TicksAdded field, which is what remove_TicksAdded
                // matches on.
                _ICQGCELEvents_SinkHelper.m_TicksAddedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes one TicksAdded registration. If the same handler was added twice, one call
        /// removes only the earlier of the two.
        /// </summary>
        public void remove_TicksAdded(_ICQGCELEvents_TicksAddedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Helpers whose TicksAdded field is unset are skipped without being
                        // compared.
                        if ((_ICQGCELEvents_SinkHelper.m_TicksAddedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_TicksAddedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // Example: one TicksAdded helper and one TicksResolved helper.
                            // Removing TicksAdded sees a count of 2 and keeps the connection
                            // point.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Registers a TimedBarsResolved handler on its own helper and advise connection.
        /// </summary>
        public void add_TimedBarsResolved(_ICQGCELEvents_TimedBarsResolvedEventHandler handler)
        {
            lock (this)
            {
                // Init runs only when the connection point is null. Otherwise the existing point
                // takes this new Advise.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Sets only the TimedBarsResolved field, so this helper matches only in
                // remove_TimedBarsResolved.
                _ICQGCELEvents_SinkHelper.m_TimedBarsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the first helper whose TimedBarsResolved delegate is equal to handler.
        /// </summary>
        public void remove_TimedBarsResolved(_ICQGCELEvents_TimedBarsResolvedEventHandler handler)
        {
            // Shares the instance lock with every add and remove accessor, since removal may null
            // the fields they all use.
            lock (this)
            {
                // Returns without effect when no helpers exist, including after a full teardown by
                // any remove accessor.
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    // Taken before RemoveAt, so a value of 1 means the list becomes empty once
                    // this entry goes.
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A null handler or an unregistered delegate finds no match, and the loop
                        // simply ends.
                        if ((_ICQGCELEvents_SinkHelper.m_TimedBarsResolvedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_TimedBarsResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // When the list empties, the wrapper is released and both fields are
                            // nulled, so the next add of any event runs Init again.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a TimedBarsAdded handler by advising a new helper, storing its cookie and delegate,
        /// and appending it.
        /// </summary>
        public void add_TimedBarsAdded(_ICQGCELEvents_TimedBarsAddedEventHandler handler)
        {
            lock (this)
            {
                // The final add accessor follows the same lazy setup, so registering only
                // TimedBarsAdded still creates the connection point.
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(_ICQGCELEvents_SinkHelper, out cookie);
                _ICQGCELEvents_SinkHelper.m_dwCookie = cookie;
                // Stores the handler in the TimedBarsAdded field, separate from the
                // TimedBarsResolved field of other helpers.
                _ICQGCELEvents_SinkHelper.m_TimedBarsAddedDelegate = handler;
                m_aEventSinkHelpers.Add(_ICQGCELEvents_SinkHelper);
            }
        }

        /// <summary>
        /// Removes the first helper with an equal TimedBarsAdded delegate and unadvises its
        /// connection.
        /// </summary>
        public void remove_TimedBarsAdded(_ICQGCELEvents_TimedBarsAddedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int numOfElements;
                    numOfElements = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < numOfElements; ++i)
                    {
                        _ICQGCELEvents_SinkHelper _ICQGCELEvents_SinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Only this event's field is compared, so TimedBarsResolved registrations
                        // of the same handler stay attached.
                        if ((_ICQGCELEvents_SinkHelper.m_TimedBarsAddedDelegate != null) && (_ICQGCELEvents_SinkHelper.m_TimedBarsAddedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(_ICQGCELEvents_SinkHelper.m_dwCookie);
                            // If this helper was the last entry of any event, the connection point
                            // is released and the shared fields reset. Otherwise they stay for the
                            // remaining helpers.
                            if (numOfElements == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Ends the search after one removal, so repeated registrations need
                            // repeated calls.
                            break;
                        }
                    }
                }
            }
        }
    }
}
