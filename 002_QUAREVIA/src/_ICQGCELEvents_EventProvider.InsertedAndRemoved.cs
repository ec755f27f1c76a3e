/*
 * Connects .NET delegates to a COM event source through a connection point, for inserted and
 * removed notifications on bars, yields, expressions, conditions and custom studies. Each add
 * method locks this object, calls Init when m_ConnectionPoint is null, advises a new
 * _ICQGCELEvents_SinkHelper that holds just that one handler, stores the returned cookie on it and
 * appends it to m_aEventSinkHelpers. Each remove method, under the same lock, drops the first
 * helper whose delegate for that event equals the handler and unadvises its cookie. All event
 * kinds share that list and connection point, so only removing the sole remaining helper releases
 * the connection point and nulls both fields.
 */
namespace QUAREVIA {
    internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, System.IDisposable {
        /// <summary>
        /// Adds a TimedBarsInserted handler. Each call advises a new sink helper, so adding the
        /// same delegate twice gives two helpers with two cookies. Two remove calls are then needed
        /// to take both out of the list.
        /// </summary>
        public void add_TimedBarsInserted(_ICQGCELEvents_TimedBarsInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            // lockTaken tells the finally block whether Monitor.Enter really acquired the lock.
            // Exit is called only when it did, so an exception during entry never leads to exiting
            // a monitor this thread does not hold.
            bool lockTaken = false;
            try
            {
                // Locking on this serializes every add and remove here, since they all read and
                // write m_ConnectionPoint and m_aEventSinkHelpers. Without the lock, two first
                // subscribers could both see a null connection point and both run Init.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // A null connection point means either nothing has been subscribed yet or a remove
                // released the last subscription. The lines below need Init to leave both
                // m_ConnectionPoint and m_aEventSinkHelpers non-null, because they call Advise and
                // Add on them.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                // One helper per handler: each helper has exactly one delegate field set, and that
                // field is what the remove methods compare to find it again.
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // Advise registers the helper as a sink on the connection point and returns a
                // cookie. If Advise throws, the helper is never added to the list, and the finally
                // block still releases the lock.
                m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie is kept on the helper because Unadvise needs it. It is the only link
                // from a list entry back to its registration on the connection point.
                helper.m_dwCookie = cookie;
                helper.m_TimedBarsInsertedDelegate = handler;
                // After this, the list holds one entry per live subscription across all event
                // kinds. Its Count is what the remove methods test to decide whether to release
                // the connection point.
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes at most one helper whose TimedBarsInserted delegate equals handler. Delegate
        /// equality holds for the same method on the same target, so a freshly built delegate for
        /// the same instance method matches the one that was added. A handler that was never added,
        /// or a null handler, leaves everything unchanged.
        /// </summary>
        public void remove_TimedBarsInserted(_ICQGCELEvents_TimedBarsInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // A null list means nothing is subscribed: either nothing was ever added or the
                // last subscription was already removed. In that case the method returns without
                // touching m_ConnectionPoint.
                if ((m_aEventSinkHelpers != null)) {
                    // count is read once, before the loop, yet the loop never reads past the
                    // shortened list. After a removal it either breaks (count > 1), or count was 1
                    // and stepping the index to 1 ends the loop.
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        // The cast throws InvalidCastException for an entry that is not a sink
                        // helper; the add methods here store only helpers.
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Helpers added for other events have this field null. The null check
                        // skips them and keeps Equals from being called on a null reference.
                        if (((helper.m_TimedBarsInsertedDelegate != null) 
                                    && (helper.m_TimedBarsInsertedDelegate.Equals(handler) == true))) {
                            // The entry leaves the list before Unadvise runs, so if Unadvise
                            // throws, the list no longer refers to the helper.
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie saved by the add method picks out which registration to
                            // end. Registrations of the other helpers on the same connection point
                            // stay in place.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before RemoveAt. Example: with three helpers and a
                            // match at index 1, RemoveAt(1) leaves two, Unadvise runs, 3 > 1 so
                            // the loop breaks and the connection point stays for the other two.
                            // With a single helper the test fails and the teardown below runs.
                            if ((count > 1)) {
                                break;
                            }
                            // Reached only when the removed helper was the sole entry. Unadvise
                            // has already used the connection point, and that call has to come
                            // before ReleaseComObject drops this wrapper's reference to the COM
                            // object.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Nulling both fields returns the object to its starting state. The
                            // next add sees a null connection point and calls Init again, and
                            // further removes see a null list and do nothing.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a TimedBarsRemoved handler with its own helper and cookie. Init must run before
        /// Advise, because Advise is called on m_ConnectionPoint.
        /// </summary>
        public void add_TimedBarsRemoved(_ICQGCELEvents_TimedBarsRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // If a remove of any event kind has just released the last subscription, this
                // branch recreates the connection point before advising.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only the TimedBarsRemoved field is set, so this helper can be found only by
                // remove_TimedBarsRemoved.
                helper.m_TimedBarsRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first helper whose TimedBarsRemoved delegate matches. A TimedBarsInserted
        /// helper holding the same delegate is left alone, because only this event's field is
        /// compared.
        /// </summary>
        public void remove_TimedBarsRemoved(_ICQGCELEvents_TimedBarsRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_TimedBarsRemovedDelegate != null) 
                                    && (helper.m_TimedBarsRemovedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: one TimedBarsInserted helper and one TimedBarsRemoved
                            // helper are present. Removing the latter sees count 2, so the loop
                            // breaks and the connection point stays alive for the inserted
                            // handler.
                            if ((count > 1)) {
                                break;
                            }
                            // Teardown happens only when the list held this single helper. The
                            // released connection point is rebuilt by Init on the next add of any
                            // kind.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a ConstantVolumeBarsInserted handler. A later subscription to any event adds
        /// another Advise on the same connection point rather than creating a new one, because Init
        /// runs only while m_ConnectionPoint is null.
        /// </summary>
        public void add_ConstantVolumeBarsInserted(_ICQGCELEvents_ConstantVolumeBarsInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // Advise runs while the lock is held. A concurrent remove therefore cannot release
                // m_ConnectionPoint between the null check above and this call.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ConstantVolumeBarsInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ConstantVolumeBarsInserted subscription. If the same delegate was added
        /// twice, one call removes only the earliest matching helper and leaves the second
        /// registered.
        /// </summary>
        public void remove_ConstantVolumeBarsInserted(_ICQGCELEvents_ConstantVolumeBarsInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_ConstantVolumeBarsInsertedDelegate != null) 
                                    && (helper.m_ConstantVolumeBarsInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Leaving right after the first match keeps the loop from reading
                            // indexes that shifted down after RemoveAt.
                            if ((count > 1)) {
                                break;
                            }
                            // When only this helper remained, the connection point is released
                            // here, before either field is set to null.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a ConstantVolumeBarsRemoved handler. Helpers are appended at the end, so the
        /// list keeps subscription order and the remove loops meet the earliest matching entry
        /// first.
        /// </summary>
        public void add_ConstantVolumeBarsRemoved(_ICQGCELEvents_ConstantVolumeBarsRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // The cookie returned here differs per Advise, which is what lets each helper be
                // unadvised on its own.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ConstantVolumeBarsRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ConstantVolumeBarsRemoved subscription. If the list exists but is empty,
        /// count is 0 and the loop body never runs.
        /// </summary>
        public void remove_ConstantVolumeBarsRemoved(_ICQGCELEvents_ConstantVolumeBarsRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_ConstantVolumeBarsRemovedDelegate != null) 
                                    && (helper.m_ConstantVolumeBarsRemovedDelegate.Equals(handler) == true))) {
                            // Removing before Unadvise means a later search of the list cannot
                            // find this helper again, even if Unadvise fails.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            // Only the last subscription, of whatever event kind, gets this far;
                            // release and nulling keep the two fields consistent with each other.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a PointAndFigureBarsInserted handler. The handler is stored after Advise has
        /// produced the cookie, and both are set before the helper becomes visible in the list.
        /// </summary>
        public void add_PointAndFigureBarsInserted(_ICQGCELEvents_PointAndFigureBarsInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // If Init left m_ConnectionPoint null, this call throws NullReferenceException;
                // the lock is still released in the finally block.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PointAndFigureBarsInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one PointAndFigureBarsInserted subscription whose delegate equals handler;
        /// entries for every other event are skipped by the null check.
        /// </summary>
        public void remove_PointAndFigureBarsInserted(_ICQGCELEvents_PointAndFigureBarsInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_PointAndFigureBarsInsertedDelegate != null) 
                                    && (helper.m_PointAndFigureBarsInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count above 1 means at least one other helper, of any event kind,
                            // still depends on the connection point.
                            if ((count > 1)) {
                                break;
                            }
                            // The COM reference is dropped only here, after the last cookie on it
                            // has been unadvised.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a PointAndFigureBarsRemoved handler, adding one more entry to the list that
        /// all events share.
        /// </summary>
        public void add_PointAndFigureBarsRemoved(_ICQGCELEvents_PointAndFigureBarsRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // This field is the key that remove_PointAndFigureBarsRemoved compares with
                // Equals.
                helper.m_PointAndFigureBarsRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one PointAndFigureBarsRemoved subscription. When nothing matches, the loop runs
        /// to count and the method changes nothing.
        /// </summary>
        public void remove_PointAndFigureBarsRemoved(_ICQGCELEvents_PointAndFigureBarsRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_PointAndFigureBarsRemovedDelegate != null) 
                                    && (helper.m_PointAndFigureBarsRemovedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: helpers for Yields and for PointAndFigureBarsRemoved;
                            // removing the second sees count 2 and breaks, leaving the Yields
                            // helper advised.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a YieldsInserted handler. Subscribing during the window after a last remove
        /// is safe only through the lock, which orders this Init after that teardown.
        /// </summary>
        public void add_YieldsInserted(_ICQGCELEvents_YieldsInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // Advise is repeated per handler, so N YieldsInserted handlers mean N
                // registrations and N cookies on the connection point.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_YieldsInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one YieldsInserted subscription, matched by delegate equality on that field
        /// alone.
        /// </summary>
        public void remove_YieldsInserted(_ICQGCELEvents_YieldsInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_YieldsInsertedDelegate != null) 
                                    && (helper.m_YieldsInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // With exactly one helper before removal the list is now empty, so the
                            // code falls through to teardown instead of breaking.
                            if ((count > 1)) {
                                break;
                            }
                            // Release follows Unadvise, in the same order as every other remove
                            // here.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a YieldsRemoved handler with a new helper and cookie under the shared lock.
        /// </summary>
        public void add_YieldsRemoved(_ICQGCELEvents_YieldsRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // If Advise throws, no helper reaches the list, so no remove can later try to
                // unadvise a cookie that was never granted.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_YieldsRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one YieldsRemoved subscription; with a null list, for instance before any add,
        /// the call returns at once.
        /// </summary>
        public void remove_YieldsRemoved(_ICQGCELEvents_YieldsRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_YieldsRemovedDelegate != null) 
                                    && (helper.m_YieldsRemovedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The break keeps the connection point whenever another helper remains
                            // in the list after this removal.
                            if ((count > 1)) {
                                break;
                            }
                            // This drops the connection point for all events at once, which is
                            // correct only because the list held nothing else.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a TFlowBarsInserted handler. The first add after construction or after a full
        /// teardown pays for Init; later adds only advise.
        /// </summary>
        public void add_TFlowBarsInserted(_ICQGCELEvents_TFlowBarsInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // This helper responds only through its TFlowBarsInserted field; its other
                // delegate fields stay null.
                helper.m_TFlowBarsInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one TFlowBarsInserted subscription. The search is linear over all helpers of
        /// every event kind.
        /// </summary>
        public void remove_TFlowBarsInserted(_ICQGCELEvents_TFlowBarsInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_TFlowBarsInsertedDelegate != null) 
                                    && (helper.m_TFlowBarsInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: a single TFlowBarsInserted helper gives count 1, the break
                            // is skipped, and the connection point and list are released and
                            // nulled.
                            if ((count > 1)) {
                                break;
                            }
                            // Unadvise has already run on this connection point just above, so no
                            // registration remains when it is released.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a TFlowBarsRemoved handler; as with every add, the lock is held from the null
        /// check through the append.
        /// </summary>
        public void add_TFlowBarsRemoved(_ICQGCELEvents_TFlowBarsRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                // Storing the cookie before the append ensures any helper a remove finds in the
                // list has a valid cookie.
                helper.m_dwCookie = cookie;
                helper.m_TFlowBarsRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one TFlowBarsRemoved subscription by comparing only that event's delegate field.
        /// </summary>
        public void remove_TFlowBarsRemoved(_ICQGCELEvents_TFlowBarsRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_TFlowBarsRemovedDelegate != null) 
                                    && (helper.m_TFlowBarsRemovedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Because count was taken before RemoveAt, count > 1 means that
                            // entries are still left after this removal.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // With the list set to null, a later remove returns early instead of
                            // indexing into a released state.
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes an ExpressionInserted handler through a new helper and Advise cookie.
        /// </summary>
        public void add_ExpressionInserted(_ICQGCELEvents_ExpressionInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // The connection point is guaranteed non-null here only because Init has just run
                // or an earlier add left it set.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ExpressionInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ExpressionInserted subscription; helpers holding other handlers for this
        /// same event are kept.
        /// </summary>
        public void remove_ExpressionInserted(_ICQGCELEvents_ExpressionInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_ExpressionInsertedDelegate != null) 
                                    && (helper.m_ExpressionInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Another remaining helper means other subscribers still need the
                            // connection point, so the method stops here.
                            if ((count > 1)) {
                                break;
                            }
                            // Released here, the connection point is rebuilt lazily by the next
                            // add through Init.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes an ExpressionRemoved handler under the same lock as every other add and
        /// remove.
        /// </summary>
        public void add_ExpressionRemoved(_ICQGCELEvents_ExpressionRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The stored delegate lets remove_ExpressionRemoved find this entry by equality.
                helper.m_ExpressionRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ExpressionRemoved subscription; duplicates of the same delegate need one
        /// call each.
        /// </summary>
        public void remove_ExpressionRemoved(_ICQGCELEvents_ExpressionRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_ExpressionRemovedDelegate != null) 
                                    && (helper.m_ExpressionRemovedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A count of 1 skips the break, so the now-empty list is discarded
                            // together with the connection point.
                            if ((count > 1)) {
                                break;
                            }
                            // Unadvise comes first, then the wrapper's reference is released, then
                            // both fields are cleared.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a ConditionInserted handler. As elsewhere, a handler added twice yields two
        /// independent registrations.
        /// </summary>
        public void add_ConditionInserted(_ICQGCELEvents_ConditionInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // The out cookie from Advise overwrites the 0 set just above.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ConditionInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ConditionInserted subscription. A handler that is not present leaves the
        /// list and connection point as they were.
        /// </summary>
        public void remove_ConditionInserted(_ICQGCELEvents_ConditionInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_ConditionInsertedDelegate != null) 
                                    && (helper.m_ConditionInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The break also keeps the loop from reading indexes that RemoveAt
                            // shifted down.
                            if ((count > 1)) {
                                break;
                            }
                            // Only the last subscription reaches teardown, so no other helper is
                            // left holding a cookie on the released connection point.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a ConditionRemoved handler with its own helper, so its lifetime is
        /// independent of any ConditionInserted handler.
        /// </summary>
        public void add_ConditionRemoved(_ICQGCELEvents_ConditionRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // Called under the lock, so the cookie pairing with this helper cannot interleave
                // with another add.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ConditionRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ConditionRemoved subscription whose delegate equals handler.
        /// </summary>
        public void remove_ConditionRemoved(_ICQGCELEvents_ConditionRemovedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_ConditionRemovedDelegate != null) 
                                    && (helper.m_ConditionRemovedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: five helpers of mixed kinds; removing one sees count 5 and
                            // breaks, so four registrations stay active.
                            if ((count > 1)) {
                                break;
                            }
                            // Here the list held only this helper, so the connection point has no
                            // remaining users.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a CustomStudyInserted handler. If the connection point was released earlier,
        /// Init restores it first.
        /// </summary>
        public void add_CustomStudyInserted(_ICQGCELEvents_CustomStudyInsertedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // A new registration is made even when an equal delegate is already subscribed.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_CustomStudyInsertedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one CustomStudyInserted subscription by delegate equality on that field.
        /// </summary>
        public void remove_CustomStudyInserted(_ICQGCELEvents_CustomStudyInsertedEventHandler handler)
        {
            int count;
            int index;
            _ICQGCELEvents_SinkHelper helper;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((m_aEventSinkHelpers != null)) {
                    count = m_aEventSinkHelpers.Count;
                    for (index = 0; (index < count); index = (index + 1))
                    {
                        helper = ((_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_CustomStudyInsertedDelegate != null) 
                                    && (helper.m_CustomStudyInsertedDelegate.Equals(handler) == true))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // More than one helper before removal means the shared connection
                            // point must stay alive.
                            if ((count > 1)) {
                                break;
                            }
                            // Teardown drops the COM reference and resets both fields so that the
                            // next add starts fresh.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a CustomStudyRemoved handler in the same way: lazy Init, then a new helper,
        /// Advise, cookie and append under the lock.
        /// </summary>
        public void add_CustomStudyRemoved(_ICQGCELEvents_CustomStudyRemovedEventHandler handler)
        {
            _ICQGCELEvents_SinkHelper helper;
            int cookie;
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Any earlier full teardown leaves m_ConnectionPoint null, and this branch
                // recreates it.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                helper = new _ICQGCELEvents_SinkHelper();
                cookie = 0;
                // The cookie received here is what a later Unadvise for this handler would need.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_CustomStudyRemovedDelegate = handler;
                // Appending makes this helper count toward the size test that decides whether a
                // remove releases the connection point.
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
    }
}
