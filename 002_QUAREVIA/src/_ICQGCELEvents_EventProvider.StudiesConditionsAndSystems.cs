/*
 * Connects .NET handlers to events raised by a COM source through a connection point, one
 * add/remove pair per event. Each add takes the instance lock, calls Init when no connection point
 * is held, creates a fresh sink helper, advises it to get a cookie, stores the handler in that
 * event's slot of the helper and appends the helper to the shared list. Each remove takes the same
 * lock, finds the first helper whose slot for that event equals the handler, drops it and
 * unadvises its cookie. When the last helper of any event goes, the connection point is released
 * and both shared fields are nulled, so the next add starts over through Init.
 */
namespace QUAREVIA
{
    using System;
    using System.Runtime.InteropServices.ComTypes;
    
    
    internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, IDisposable
    {
        // ConditionDefinitionsResolved
        public void remove_ConditionDefinitionsResolved(_ICQGCELEvents_ConditionDefinitionsResolvedEventHandler handler)
        {
            // Removal is a linear scan of the shared helper list; only the first helper that
            // matches is removed, so a handler added twice needs two removes.
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            // lockTaken lets the finally block release the monitor only if Enter really acquired
            // it, even when an exception interrupts the acquisition.
            bool lockTaken = default(bool);
            try {
                // Every add and remove here locks on this, so changes to the helper list, the
                // cookies and the connection point never interleave between threads.
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                // A null list means nothing has been added yet or the last subscription was
                // already removed; the call then does nothing and raises no error.
                if (m_aEventSinkHelpers != null)
                {
                    // count is read once before the loop and serves both as the loop bound and as
                    // the size of the list before removal when deciding whether to close the
                    // connection.
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Each helper carries one handler in one event's slot and leaves the
                        // others null, so the null test skips helpers made for other events.
                        // Delegate.Equals compares target and method, so a new delegate built from
                        // the same method and object still matches; a null handler never matches.
                        if (((null != helper.m_ConditionDefinitionsResolvedDelegate) 
                                    && (true == helper.m_ConditionDefinitionsResolvedDelegate.Equals(((object)(handler))))))
                        {
                            // The helper stays in the local variable after it leaves the list, so
                            // its cookie is still readable for the Unadvise call on the next line.
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie is the value Advise handed back when this helper was
                            // added; passing it stops the COM source from calling this helper.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the list size before RemoveAt. With three helpers, count is
                            // 3, two remain and the connection stays open; with one helper, count
                            // is 1, none remain and the branch below closes the connection.
                            if ((1 < count))
                            {
                                // break is needed right after RemoveAt: the indices have shifted
                                // and count is stale, so continuing the loop could skip a helper
                                // or read past the end.
                                break;
                            }
                            else
                            {
                                // Releasing the runtime wrapper lets the COM connection point go
                                // once no helper of any event is left.
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Both fields go to null together, so the next add sees a null
                                // connection point and runs Init again, and the next remove sees a
                                // null list and returns at once.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                // Runs on both normal exit and exceptions from Unadvise or ReleaseComObject, so
                // the monitor is not left held.
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // QFormulaDefinitionsResolved
        public void add_QFormulaDefinitionsResolved(_ICQGCELEvents_QFormulaDefinitionsResolvedEventHandler handler)
        {
            // num receives the advise cookie; it is copied into the helper so the matching remove
            // can unadvise exactly this subscription.
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                // The lock is taken before the connection point is tested, so two threads adding
                // at once cannot both see null and both call Init.
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                // The connection point is only created on demand: the first add after construction
                // or after the last remove triggers Init.
                if ((m_ConnectionPoint == null))
                {
                    // The lines below dereference m_ConnectionPoint and m_aEventSinkHelpers
                    // without further checks, so they rely on Init having left both set.
                    Init();
                }
                // A new helper is made for every add, even for a handler already subscribed, so
                // each subscription has its own cookie and can be removed on its own.
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                // Advise registers the helper as an event sink and returns a cookie; if it throws,
                // the helper is never added to the list and the finally below still frees the
                // lock.
                m_ConnectionPoint.Advise(helper, out num);
                // The cookie is kept on the helper itself, not in a separate table, so finding the
                // helper during remove is enough to unadvise it.
                helper.m_dwCookie = num;
                // Only this one slot is filled; every other event slot of the helper stays null,
                // which is what lets the remove methods tell helpers of different events apart.
                helper.m_QFormulaDefinitionsResolvedDelegate = handler;
                // Appending after Advise succeeds keeps the list holding only helpers with a valid
                // cookie, which is what remove expects when it calls Unadvise.
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                // Releases the lock whether the add finished or Init or Advise threw.
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// This removes at most one subscription, the first whose QFormulaDefinitionsResolved slot
        /// equals handler. It follows the same rules as remove_ConditionDefinitionsResolved: the
        /// connection closes only when no subscription of any event remains.
        /// </summary>
        public void remove_QFormulaDefinitionsResolved(_ICQGCELEvents_QFormulaDefinitionsResolvedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    // The count taken here includes helpers of every event, not just this one, so
                    // a QFormulaDefinitionsResolved helper is the last one only when it is alone
                    // in the list.
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // A helper added through another event's add method has a null slot here
                        // and is passed over, even if it holds the same delegate object.
                        if (((null != helper.m_QFormulaDefinitionsResolvedDelegate) 
                                    && (true == helper.m_QFormulaDefinitionsResolvedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With count 2, say one ConditionAdded helper and this one, removing
                            // this helper leaves one and the connection stays open for the other
                            // event.
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                // This path runs only when the removed helper was the sole entry,
                                // so no sink is still advised on the connection point being
                                // released.
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // CustomStudyResolved
        public void add_CustomStudyResolved(_ICQGCELEvents_CustomStudyResolvedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                // After a remove emptied the list and nulled the fields, this check routes the
                // next add back through Init rather than using a released connection point.
                if ((m_ConnectionPoint == null))
                {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                // Advise runs before the handler is stored on the helper, so for a moment the sink
                // is registered while its CustomStudyResolved slot is still null.
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_CustomStudyResolvedDelegate = handler;
                // The list grows by one helper per add, so it holds as many helpers as there are
                // live subscriptions across all events.
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// This removes the first helper whose CustomStudyResolved slot equals handler, if any. Other
        /// events' helpers count toward keeping the connection open.
        /// </summary>
        public void remove_CustomStudyResolved(_ICQGCELEvents_CustomStudyResolvedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    // An empty list cannot occur here, since the last removal nulls the list
                    // instead of leaving it empty; a non-null list therefore holds at least one
                    // helper.
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_CustomStudyResolvedDelegate) 
                                    && (true == helper.m_CustomStudyResolvedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count cannot be 0 inside the loop, so the test only separates
                            // "others remain" (count of 2 or more) from "this was the last" (count
                            // of 1).
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                // Once this release runs, m_ConnectionPoint must not be used again
                                // until Init replaces it, which is why it is set to null on the
                                // next line.
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // CustomStudyAdded
        public void add_CustomStudyAdded(_ICQGCELEvents_CustomStudyAddedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    Init();
                }
                // Handlers for different events never share a helper; subscribing one method to
                // both CustomStudyAdded and CustomStudyUpdated makes two helpers and two cookies.
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_CustomStudyAddedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribing a handler that was never added, or was added to another event, leaves the
        /// list and the connection unchanged.
        /// </summary>
        public void remove_CustomStudyAdded(_ICQGCELEvents_CustomStudyAddedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Equals is called on the stored delegate with the handler as argument, so
                        // a null handler yields false and no helper is removed.
                        if (((null != helper.m_CustomStudyAddedDelegate) 
                                    && (true == helper.m_CustomStudyAddedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The decision rests on the total count of helpers of all events, so
                            // removing the last CustomStudyAdded handler alone does not close the
                            // connection.
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // CustomStudyUpdated
        public void add_CustomStudyUpdated(_ICQGCELEvents_CustomStudyUpdatedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // Init runs under the lock, so any exception it throws leaves the lock
                    // released by the finally and the fields as Init left them.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_CustomStudyUpdatedDelegate = handler;
                // The add methods do not check for an existing subscription of the same handler,
                // so repeated adds give repeated helpers and the handler runs once per helper that
                // the source calls.
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Mirrors the other remove methods but tests only the CustomStudyUpdated slot, so the
        /// handler must be removed through this method to undo add_CustomStudyUpdated.
        /// </summary>
        public void remove_CustomStudyUpdated(_ICQGCELEvents_CustomStudyUpdatedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_CustomStudyUpdatedDelegate) 
                                    && (true == helper.m_CustomStudyUpdatedDelegate.Equals(((object)(handler))))))
                        {
                            // RemoveAt shifts later helpers down by one; since the loop breaks
                            // right after, the shift has no effect on this call.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                // The loop has nothing left to scan once both fields are null, so
                                // leaving right away also avoids touching the nulled list.
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // ConditionResolved
        public void add_ConditionResolved(_ICQGCELEvents_ConditionResolvedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                // The same null test appears in every add method, so whichever event is subscribed
                // first opens the connection that all events then share.
                if ((m_ConnectionPoint == null))
                {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_ConditionResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Among several helpers holding equal ConditionResolved delegates, the one added earliest
        /// sits nearest the front and is the one removed.
        /// </summary>
        public void remove_ConditionResolved(_ICQGCELEvents_ConditionResolvedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_ConditionResolvedDelegate) 
                                    && (true == helper.m_ConditionResolvedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // Unadvise is called after the helper has already left the list; if it
                            // throws, the helper stays removed and the exception passes out
                            // through the finally.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // A later remove for any event will now find a null list and
                                // return without work until an add rebuilds the state.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // ConditionAdded
        public void add_ConditionAdded(_ICQGCELEvents_ConditionAddedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // Subscribing to ConditionAdded alone is enough to open the connection; no
                    // other event has to be added first.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_ConditionAddedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only one helper is removed per call, even when the same handler was added more than
        /// once; each extra add needs its own remove.
        /// </summary>
        public void remove_ConditionAdded(_ICQGCELEvents_ConditionAddedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Helpers are compared by their stored ConditionAdded delegate, not by
                        // cookie, so the caller needs only the handler it subscribed with.
                        if (((null != helper.m_ConditionAddedDelegate) 
                                    && (true == helper.m_ConditionAddedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Nulling the list rather than clearing it is what signals every
                                // add method to call Init before the next Advise.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // ConditionUpdated
        public void add_ConditionUpdated(_ICQGCELEvents_ConditionUpdatedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // The connection point and the helper list are shared by every event in the
                    // class, so this call may also be the one that restores them for other events.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                // The handler is kept in the helper rather than in a field of this class, which is
                // why removal has to search the helpers.
                helper.m_ConditionUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The shape is identical to the other remove methods; only the slot read in the match test
        /// differs.
        /// </summary>
        public void remove_ConditionUpdated(_ICQGCELEvents_ConditionUpdatedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_ConditionUpdatedDelegate) 
                                    && (true == helper.m_ConditionUpdatedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: a ConditionUpdated helper and an ExpressionAdded helper
                            // give count 2; removing the first leaves one and takes this branch.
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // After this line the instance holds no connection point and no
                                // helpers, the same state it has before the first add.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // TradingSystemResolved
        public void add_TradingSystemResolved(_ICQGCELEvents_TradingSystemResolvedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // A subscription made here counts toward the shared helper list, so it alone
                    // keeps the connection open for every other event.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_TradingSystemResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// A handler removed here must equal the one passed to add_TradingSystemResolved; an
        /// unrelated handler leaves all subscriptions in place.
        /// </summary>
        public void remove_TradingSystemResolved(_ICQGCELEvents_TradingSystemResolvedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_TradingSystemResolvedDelegate) 
                                    && (true == helper.m_TradingSystemResolvedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // Each helper has its own cookie, so only this subscription stops;
                            // other helpers advised on the same connection keep receiving calls.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // The list is nulled together with the connection point, so a
                                // remove cannot find a helper whose connection point has been
                                // released.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // TradingSystemAddNotification
        public void add_TradingSystemAddNotification(_ICQGCELEvents_TradingSystemAddNotificationEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // A null connection point is the only condition tested here; a null helper
                    // list with a live connection point is not checked for.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_TradingSystemAddNotificationDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing the last TradingSystemAddNotification handler does not tear down the connection
        /// while helpers of other events are still listed.
        /// </summary>
        public void remove_TradingSystemAddNotification(_ICQGCELEvents_TradingSystemAddNotificationEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_TradingSystemAddNotificationDelegate) 
                                    && (true == helper.m_TradingSystemAddNotificationDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie passed here belongs to the helper just taken from the
                            // list, not to any other subscription of the same handler.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // The break ends the loop immediately, so the stale count is never
                                // used to index the list now set to null.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // TradingSystemUpdateNotification
        public void add_TradingSystemUpdateNotification(_ICQGCELEvents_TradingSystemUpdateNotificationEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // Because the lock is held for the whole add, Init runs at most once per empty
                    // period even under concurrent subscriptions.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_TradingSystemUpdateNotificationDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Returns quietly when the list is null, so it is harmless to call after all subscriptions
        /// are gone or before any were made.
        /// </summary>
        public void remove_TradingSystemUpdateNotification(_ICQGCELEvents_TradingSystemUpdateNotificationEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_TradingSystemUpdateNotificationDelegate) 
                                    && (true == helper.m_TradingSystemUpdateNotificationDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // A throw from Unadvise here skips both the break and the teardown
                            // branch, leaving the connection point as it was.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Both fields are reset together so that the add methods' single
                                // null test on the connection point reflects the list state as
                                // well.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // ExpressionResolved
        public void add_ExpressionResolved(_ICQGCELEvents_ExpressionResolvedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // Init is only reached through the add methods when the connection point is
                    // null, never from the remove methods.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_ExpressionResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The scan stops at the first ExpressionResolved match, so later helpers with an equal
        /// delegate stay subscribed.
        /// </summary>
        public void remove_ExpressionResolved(_ICQGCELEvents_ExpressionResolvedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // The null test comes first so that Equals is never called on a missing
                        // delegate in a helper of another event.
                        if (((null != helper.m_ExpressionResolvedDelegate) 
                                    && (true == helper.m_ExpressionResolvedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                // Ends the loop after teardown; without it the next iteration
                                // would index the list just set to null.
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // ExpressionAdded
        public void add_ExpressionAdded(_ICQGCELEvents_ExpressionAddedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // The connection point is created lazily under the lock, so no COM connection
                    // is made until some handler subscribes.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_ExpressionAddedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matching is by delegate equality, so passing a delegate built again from the same method
        /// and object as the one added still finds it.
        /// </summary>
        public void remove_ExpressionAdded(_ICQGCELEvents_ExpressionAddedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_ExpressionAddedDelegate) 
                                    && (true == helper.m_ExpressionAddedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                // Other helpers remain, so the connection point and list are kept
                                // for their events.
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // ExpressionUpdated
        public void add_ExpressionUpdated(_ICQGCELEvents_ExpressionUpdatedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // Any add for any event can reopen the connection after a full teardown, since
                    // each runs this same check.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_ExpressionUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If the handler is not found, the loop runs to count and exits with the list and
        /// connection untouched.
        /// </summary>
        public void remove_ExpressionUpdated(_ICQGCELEvents_ExpressionUpdatedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_ExpressionUpdatedDelegate) 
                                    && (true == helper.m_ExpressionUpdatedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // Unadvise comes before the possible release below, so the connection
                            // point is still live when the cookie is revoked.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Leaves the instance ready for a fresh start: the next add of any
                                // event calls Init and advises a new helper.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // AlgorithmicOrderRegistrationComplete
        public void add_AlgorithmicOrderRegistrationComplete(_ICQGCELEvents_AlgorithmicOrderRegistrationCompleteEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // The first subscription of any event, including this one, triggers Init when
                    // the connection point is absent.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_AlgorithmicOrderRegistrationCompleteDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Like every remove here, it touches at most one helper and closes the connection only
        /// when that helper was the last of any event.
        /// </summary>
        public void remove_AlgorithmicOrderRegistrationComplete(_ICQGCELEvents_AlgorithmicOrderRegistrationCompleteEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_AlgorithmicOrderRegistrationCompleteDelegate) 
                                    && (true == helper.m_AlgorithmicOrderRegistrationCompleteDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size of the list before RemoveAt, so 1 here means the
                            // list is now empty.
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // With the list nulled, later removes for any event return early
                                // until some add runs Init again.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        // AlgorithmicOrderPlaced
        public void add_AlgorithmicOrderPlaced(_ICQGCELEvents_AlgorithmicOrderPlacedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int num;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null))
                {
                    // As in every add, Init is tied to the null connection point rather than to
                    // the list, which is reset alongside it.
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                num = 0;
                m_ConnectionPoint.Advise(helper, out num);
                helper.m_dwCookie = num;
                helper.m_AlgorithmicOrderPlacedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The last remove pair in the class; its match test reads only the AlgorithmicOrderPlaced
        /// slot of each helper.
        /// </summary>
        public void remove_AlgorithmicOrderPlaced(_ICQGCELEvents_AlgorithmicOrderPlacedEventHandler handler)
        {
            int index;
            int count;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = default(bool);
            try {
                global::System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((null != helper.m_AlgorithmicOrderPlacedDelegate) 
                                    && (true == helper.m_AlgorithmicOrderPlacedDelegate.Equals(((object)(handler))))))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // Stops the source from calling this helper; any other helper advised
                            // on the same connection keeps its subscription.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 < count))
                            {
                                break;
                            }
                            else
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Together with the null connection point, this returns the
                                // instance to the state before its first subscription.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                // Frees the lock on every path, including a throw from Unadvise or
                // ReleaseComObject above.
                if (lockTaken) global::System.Threading.Monitor.Exit(this);
            }
        }
    }
}
