/*
 * Lets .NET code subscribe and unsubscribe delegates for bar, yield and definition notifications
 * from a COM event source. Each handler gets its own sink object, registered on one shared
 * connection point. Every add_ method takes the instance lock, calls Init when no connection point
 * exists, advises a new _ICQGCELEvents_SinkHelper, stores the returned cookie and the handler on
 * it, and appends it to m_aEventSinkHelpers. Every remove_ method searches that list under the
 * same lock for the first sink holding an equal delegate for its event, then removes it and
 * unadvises its cookie. The list and connection point are shared by all event kinds, so they are
 * released only when the last sink of any kind goes, and the next add starts again through Init.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace QUAREVIA
{
    internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, IDisposable
    {
        /// <summary>
        /// Subscribes a handler by giving it a dedicated sink on the shared connection point. The
        /// sink's cookie is kept so the matching remove can later unadvise exactly this
        /// registration. Calling this twice with the same delegate creates two independent sinks,
        /// and each call to remove_TimedBarsUpdated takes away only one of them.
        /// </summary>
        public void add_TimedBarsUpdated(_ICQGCELEvents_TimedBarsUpdatedEventHandler handler)
        {
            // Monitor.Enter with a ref flag sets lockTaken only once the lock is actually held.
            // The finally block therefore exits only a lock this call owns, even if an exception
            // interrupts the acquisition.
            bool lockTaken = false;
            try
            {
                // The lock object is this instance, shared by every add_ and remove_ method of the
                // class. Subscriptions to different events are therefore serialized against each
                // other and against any other code that locks the same provider.
                Monitor.Enter(this, ref lockTaken);
                // A null connection point means either that nothing has subscribed yet, or that a
                // remove call released it when the last sink left. Both cases are rebuilt the same
                // way.
                if (m_ConnectionPoint == null)
                {
                    // The lines after this dereference both m_ConnectionPoint and
                    // m_aEventSinkHelpers without a check, so this call relies on Init leaving
                    // both non-null.
                    Init();
                }
                // One helper per subscription. The helper carries a delegate field for every event
                // kind, but this method fills only the TimedBarsUpdated field, leaving the others
                // null.
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the sink with the COM source and returns a cookie identifying
                // that registration. If Advise throws, the sink is never added to the list and the
                // finally block still releases the lock.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                // The cookie is stored on the sink itself because the remove path finds the sink
                // by delegate, not by cookie, and needs the cookie from it to call Unadvise.
                sinkHelper.m_dwCookie = cookie;
                // The handler is assigned only after Advise has returned, so for a brief window
                // the advised sink has no TimedBarsUpdated delegate set.
                sinkHelper.m_TimedBarsUpdatedDelegate = handler;
                // Appending here keeps the list in subscription order, and remove methods scan it
                // from the front. The list holds only successfully advised sinks, so its length
                // matches the number of live registrations on the connection point.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Skipping Monitor.Exit when lockTaken is false avoids releasing a lock this
                // thread never acquired, which Monitor.Exit would reject with an exception.
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Unsubscribes the first sink whose TimedBarsUpdated delegate equals the given handler.
        /// For example, with the list [TimedBars h1, Yields h2, TimedBars h3], removing h3 skips
        /// index 0 (h1 is not h3) and index 1 (its TimedBars field is null). It then removes index
        /// 2 and unadvises its cookie, leaving two sinks and the connection point intact. A handler
        /// that was never added, or was already removed, leaves everything unchanged.
        /// </summary>
        public void remove_TimedBarsUpdated(_ICQGCELEvents_TimedBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                // The list is null before the first add and again after the last sink of any kind
                // has been removed. In that state the call returns without touching
                // m_ConnectionPoint.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read once before the loop. That is enough because the loop
                    // breaks as soon as it removes an item, so it never walks past the shortened
                    // list.
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    // An empty list skips the do-while entirely. Without this guard the loop body
                    // would run once and read index 0 of an empty list.
                    if (0 < count)
                    {
                        do
                        {
                            // Every element added by the add_ methods is a
                            // _ICQGCELEvents_SinkHelper, which is what makes this cast hold.
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Only this event's field is compared, so a sink registered for
                            // another event kind never matches even if it wraps the same delegate.
                            // Delegate equality compares target and method, so a new delegate
                            // built from the same instance method still matches. A stored null
                            // never matches, which also means a null handler passed to
                            // add_TimedBarsUpdated cannot be found by this method.
                            if (sinkHelper.m_TimedBarsUpdatedDelegate != null && sinkHelper.m_TimedBarsUpdatedDelegate.Equals(handler))
                            {
                                // The sink leaves the list before Unadvise runs. If Unadvise
                                // throws, the list no longer holds this sink, even though the COM
                                // source may still be advised.
                                m_aEventSinkHelpers.RemoveAt(index);
                                // The cookie from Advise identifies this one registration, so only
                                // this sink stops receiving calls; other sinks on the same
                                // connection point are unaffected.
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // count still holds the size from before RemoveAt, so this branch
                                // runs only when the list has just become empty. For example, with
                                // one TimedBars sink, count is 1, the list drops to 0 items, and
                                // the connection point is released. With count 2, one sink remains
                                // and nothing is released.
                                if (count <= 1)
                                {
                                    // ReleaseComObject drops this wrapper's reference to the COM
                                    // connection point. It happens only after every sink has been
                                    // unadvised, because no list entries remain at this point.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // Both fields go null together. That gives the next add_ call
                                    // a null m_ConnectionPoint, which sends it through Init, and
                                    // gives any remove_ call the early-out at the null-list check.
                                    m_aEventSinkHelpers = null;
                                }
                                // Only the first match is removed. A delegate subscribed twice
                                // needs two remove calls, and the later duplicate stays advised
                                // until then.
                                break;
                            }
                            // The index advances only when nothing was removed, because after a
                            // removal the loop exits at the break above.
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                // Same guard as in the add path: the lock is released only if this call acquired
                // it.
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Works like add_TimedBarsUpdated, but stores the handler in the
        /// ConstantVolumeBarsResolved field of a fresh sink. A shared connection point created here
        /// also serves every other event kind later added.
        /// </summary>
        public void add_ConstantVolumeBarsResolved(_ICQGCELEvents_ConstantVolumeBarsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                // Whichever add_ method runs first on a fresh or fully released provider performs
                // the Init call. Later adds of any kind reuse the connection point it created.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Each advised sink is a separate registration with the COM source, so one
                // provider can hold many cookies on one connection point at the same time.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ConstantVolumeBarsResolvedDelegate = handler;
                // The sink goes into the same list used by all other event kinds, so its presence
                // keeps the connection point alive for them too.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first sink whose ConstantVolumeBarsResolved delegate equals the handler.
        /// Sinks for other events are skipped because their ConstantVolumeBarsResolved field is
        /// null.
        /// </summary>
        public void remove_ConstantVolumeBarsResolved(_ICQGCELEvents_ConstantVolumeBarsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    // With, say, four sinks of mixed kinds, the scan visits indexes 0 to 3 and
                    // stops at the first match, or after index 3 if none matches.
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // The null test comes first, so Equals is never called on an unset
                            // field of a sink that serves another event.
                            if (sinkHelper.m_ConstantVolumeBarsResolvedDelegate != null && sinkHelper.m_ConstantVolumeBarsResolvedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // A sink of another kind still in the list keeps count above 1, so
                                // removing the last ConstantVolumeBarsResolved handler alone does
                                // not release the connection point.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Subscribes a ConstantVolumeBarsAdded handler through its own new sink. The steps, lock
        /// and failure behaviour are the same as in add_TimedBarsUpdated.
        /// </summary>
        public void add_ConstantVolumeBarsAdded(_ICQGCELEvents_ConstantVolumeBarsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // The out parameter overwrites the zero cookie set just before. If Advise throws,
                // nothing is stored and the list is unchanged.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ConstantVolumeBarsAddedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one ConstantVolumeBarsAdded subscription that matches by delegate equality, and
        /// releases the connection point when it was the last sink of any kind.
        /// </summary>
        public void remove_ConstantVolumeBarsAdded(_ICQGCELEvents_ConstantVolumeBarsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_ConstantVolumeBarsAddedDelegate != null && sinkHelper.m_ConstantVolumeBarsAddedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Using the pre-removal count means a list that held exactly one
                                // sink is the only case that reaches the release.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a ConstantVolumeBarsUpdated subscription. As with the other add methods, the
        /// handler is not checked for null before it is stored.
        /// </summary>
        public void add_ConstantVolumeBarsUpdated(_ICQGCELEvents_ConstantVolumeBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Advise is called while the instance lock is held, so a concurrent remove cannot
                // release the connection point between the null check above and this call.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ConstantVolumeBarsUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first ConstantVolumeBarsUpdated sink whose delegate equals the handler,
        /// unadvising it under the instance lock.
        /// </summary>
        public void remove_ConstantVolumeBarsUpdated(_ICQGCELEvents_ConstantVolumeBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_ConstantVolumeBarsUpdatedDelegate != null && sinkHelper.m_ConstantVolumeBarsUpdatedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // The cookie passed to Unadvise is the one stored when this sink
                                // was advised, so only that registration ends.
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a PointAndFigureBarsResolved subscription. The sink's other delegate fields stay
        /// null, so any remove_ method for a different event skips it.
        /// </summary>
        public void add_PointAndFigureBarsResolved(_ICQGCELEvents_PointAndFigureBarsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                // After a remove_ call has released everything, this check finds null again and
                // rebuilds both the connection point and the list through Init.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_PointAndFigureBarsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one PointAndFigureBarsResolved subscription. Nothing happens when the list is
        /// null or holds no equal delegate in this field.
        /// </summary>
        public void remove_PointAndFigureBarsResolved(_ICQGCELEvents_PointAndFigureBarsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_PointAndFigureBarsResolvedDelegate != null && sinkHelper.m_PointAndFigureBarsResolvedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // When the list still holds other sinks, the connection point and
                                // list are kept for those subscriptions.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a PointAndFigureBarsAdded subscription through a new sink advised on the shared
        /// connection point.
        /// </summary>
        public void add_PointAndFigureBarsAdded(_ICQGCELEvents_PointAndFigureBarsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_PointAndFigureBarsAddedDelegate = handler;
                // The add happens only after Advise succeeded and the cookie and handler are set,
                // so every sink in the list has a valid cookie for Unadvise.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first PointAndFigureBarsAdded sink equal to the handler. Duplicates added
        /// earlier remain in place until they are removed by separate calls.
        /// </summary>
        public void remove_PointAndFigureBarsAdded(_ICQGCELEvents_PointAndFigureBarsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_PointAndFigureBarsAddedDelegate != null && sinkHelper.m_PointAndFigureBarsAddedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // The release happens inside the lock, so no concurrent add
                                    // can advise a sink on a connection point that is being
                                    // released.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a PointAndFigureBarsUpdated subscription in the same way as the other add_ methods,
        /// under the shared instance lock.
        /// </summary>
        public void add_PointAndFigureBarsUpdated(_ICQGCELEvents_PointAndFigureBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_PointAndFigureBarsUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one PointAndFigureBarsUpdated sink matched by delegate equality and unadvises
        /// it.
        /// </summary>
        public void remove_PointAndFigureBarsUpdated(_ICQGCELEvents_PointAndFigureBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Matching is per event field, so the same delegate object subscribed
                            // to two different events needs one remove call on each.
                            if (sinkHelper.m_PointAndFigureBarsUpdatedDelegate != null && sinkHelper.m_PointAndFigureBarsUpdatedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a YieldsResolved subscription with its own sink and cookie on the shared connection
        /// point.
        /// </summary>
        public void add_YieldsResolved(_ICQGCELEvents_YieldsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // The cookie from this call is the only handle later used to end this
                // registration.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_YieldsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first YieldsResolved sink whose delegate equals the handler. If the list
        /// becomes empty, the connection point is released.
        /// </summary>
        public void remove_YieldsResolved(_ICQGCELEvents_YieldsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_YieldsResolvedDelegate != null && sinkHelper.m_YieldsResolvedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // For example, with list [Yields h] and count 1, removing h
                                // empties the list and releases the connection point. With count
                                // 3, two sinks remain and nothing is released.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a YieldsAdded subscription. A failing Init or Advise leaves the list without the
        /// new sink, and the finally block releases the lock.
        /// </summary>
        public void add_YieldsAdded(_ICQGCELEvents_YieldsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_YieldsAddedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one YieldsAdded subscription by delegate equality. A call with no match returns
        /// with the list and connection point untouched.
        /// </summary>
        public void remove_YieldsAdded(_ICQGCELEvents_YieldsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_YieldsAddedDelegate != null && sinkHelper.m_YieldsAddedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // Nulling the list here also makes later remove_ calls of
                                    // every kind return early until another add_ runs.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a YieldsUpdated subscription through a dedicated sink, keeping its cookie for the
        /// matching remove.
        /// </summary>
        public void add_YieldsUpdated(_ICQGCELEvents_YieldsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_YieldsUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first YieldsUpdated sink equal to the handler and ends its COM registration
        /// with the stored cookie.
        /// </summary>
        public void remove_YieldsUpdated(_ICQGCELEvents_YieldsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_YieldsUpdatedDelegate != null && sinkHelper.m_YieldsUpdatedDelegate.Equals(handler))
                            {
                                // The index is valid for RemoveAt because the scan stops before
                                // reaching count, and count equals the list length while nothing
                                // has been removed yet.
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a TFlowBarsResolved subscription. Like every add_ here, it both creates the shared
        /// state when missing and appends to it.
        /// </summary>
        public void add_TFlowBarsResolved(_ICQGCELEvents_TFlowBarsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_TFlowBarsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one TFlowBarsResolved subscription. The connection point outlives it as long as
        /// any other sink remains.
        /// </summary>
        public void remove_TFlowBarsResolved(_ICQGCELEvents_TFlowBarsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_TFlowBarsResolvedDelegate != null && sinkHelper.m_TFlowBarsResolvedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a TFlowBarsAdded subscription. The sink is created fresh, so adding the same
        /// handler twice gives two cookies and two callbacks per event.
        /// </summary>
        public void add_TFlowBarsAdded(_ICQGCELEvents_TFlowBarsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_TFlowBarsAddedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first TFlowBarsAdded sink whose delegate equals the handler, then unadvises
        /// it under the lock.
        /// </summary>
        public void remove_TFlowBarsAdded(_ICQGCELEvents_TFlowBarsAddedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_TFlowBarsAddedDelegate != null && sinkHelper.m_TFlowBarsAddedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a TFlowBarsUpdated subscription on the shared connection point, with the handler
        /// set only after Advise returns.
        /// </summary>
        public void add_TFlowBarsUpdated(_ICQGCELEvents_TFlowBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_TFlowBarsUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one TFlowBarsUpdated subscription, and releases the connection point and list
        /// when it was the last sink left.
        /// </summary>
        public void remove_TFlowBarsUpdated(_ICQGCELEvents_TFlowBarsUpdatedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_TFlowBarsUpdatedDelegate != null && sinkHelper.m_TFlowBarsUpdatedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a CustomStudyDefinitionsResolved subscription. It shares the same list and
        /// connection point as the bar and yield events above.
        /// </summary>
        public void add_CustomStudyDefinitionsResolved(_ICQGCELEvents_CustomStudyDefinitionsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_CustomStudyDefinitionsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first CustomStudyDefinitionsResolved sink matching the handler. Other
        /// definition and bar sinks keep the connection point alive.
        /// </summary>
        public void remove_CustomStudyDefinitionsResolved(_ICQGCELEvents_CustomStudyDefinitionsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_CustomStudyDefinitionsResolvedDelegate != null && sinkHelper.m_CustomStudyDefinitionsResolvedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a TradingSystemDefinitionsResolved subscription through its own advised sink and
        /// stored cookie.
        /// </summary>
        public void add_TradingSystemDefinitionsResolved(_ICQGCELEvents_TradingSystemDefinitionsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_TradingSystemDefinitionsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes one TradingSystemDefinitionsResolved subscription by delegate equality and
        /// unadvises its cookie.
        /// </summary>
        public void remove_TradingSystemDefinitionsResolved(_ICQGCELEvents_TradingSystemDefinitionsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _ICQGCELEvents_SinkHelper sinkHelper = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_TradingSystemDefinitionsResolvedDelegate != null && sinkHelper.m_TradingSystemDefinitionsResolvedDelegate.Equals(handler))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // Only reached when this removal emptied the list, so no
                                    // remaining sink still depends on the connection point.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Adds a ConditionDefinitionsResolved subscription in the same way as the other add_
        /// methods: lock, Init if needed, advise a new sink, record the cookie and handler, then
        /// append it to the shared list.
        /// </summary>
        public void add_ConditionDefinitionsResolved(_ICQGCELEvents_ConditionDefinitionsResolvedEventHandler handler)
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICQGCELEvents_SinkHelper sinkHelper = new _ICQGCELEvents_SinkHelper();
                int cookie = 0;
                // Any exception from Advise propagates to the caller after the finally block has
                // released the lock, and no sink is recorded.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ConditionDefinitionsResolvedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }
    }
}
