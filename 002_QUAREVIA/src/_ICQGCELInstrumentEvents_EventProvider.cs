/*
 * Maps .NET event add and remove calls for seven instrument events onto a COM connection point
 * obtained from the container passed to the constructor. The connection point and the sink list
 * are created lazily by Init on the first add, and again on the first add after every subscription
 * has been removed. Each add creates a separate _ICQGCELInstrumentEvents_SinkHelper holding only
 * that handler, advises it and keeps it with its cookie. Each remove unadvises and drops the first
 * matching sink. All add and remove methods lock on the instance, because they share these three
 * fields.
 */
#pragma warning disable 1591

namespace QUAREVIA
{
    using System;
    using System.Runtime.InteropServices;
    
    internal sealed partial class _ICQGCELInstrumentEvents_EventProvider : 
        _ICQGCELInstrumentEvents_Event, IDisposable
    {
        
        /// <summary>
        /// This is the container supplied to the constructor. It is used only by Init to look up
        /// the connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per active subscription, across all seven events. It is null
        /// before the first add and again after the last subscription is removed; the add and
        /// remove methods rely on that null state.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The connection point every sink is advised on. Null means nothing is currently
        /// subscribed, which makes the next add call Init again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Must run before any Advise call. The add methods call it whenever m_ConnectionPoint is
        /// null, and no other method sets these two fields.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // The 16 bytes form the interface ID that FindConnectionPoint looks up in the
            // container.
            System.Guid g = new System.Guid(new byte[] { 85, 111, 61, 175, 179, 119, 104, 68, 146, 112, 55, 82, 32, 126, 70, 25 });
            // FindConnectionPoint is declared without a return value, so a failure HRESULT is
            // raised as an exception. In that case neither field below is assigned, and the add
            // that called Init fails before advising anything.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            // A fresh list is created here, replacing the null left by the remove methods after
            // the last subscription is released.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each call creates a new sink, even when the same handler is added again. Adding the same
        /// handler twice therefore advises twice, and it takes two removes to stop both deliveries.
        /// </summary>
        public void add_InstrumentSubscribed(_ICQGCELInstrumentEvents_InstrumentSubscribedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the sink with the COM object and returns the cookie. The cookie
                // is stored on the helper because it is the only way to Unadvise this specific
                // registration later.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only this event's field is set on the helper. The helper's null checks make it
                // ignore the other callbacks it receives.
                helper.m_InstrumentSubscribedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Uses the same lock as the add methods, so the list cannot change during the scan. If the
        /// list is null, or no sink holds this handler, the call does nothing.
        /// </summary>
        public void remove_InstrumentSubscribed(_ICQGCELInstrumentEvents_InstrumentSubscribedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    // cnt is the count before removal. That is why the test below uses 1: it means
                    // the sink being removed was the last subscription of any event.
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_InstrumentSubscribedEventHandler tmp = helper.m_InstrumentSubscribedDelegate;
                        // Sinks created for other events have null in this field, so the null test
                        // skips them. Delegate equality compares the target and method, so a new
                        // delegate built from the same method and object still matches.
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            // The sink is taken out of the list before Unadvise is called. If
                            // Unadvise throws, the sink is already gone from the list while its
                            // COM registration may remain.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with two subscriptions, cnt is 2, removal leaves one, and
                            // the connection point stays. Removing that remaining one gives cnt 1,
                            // which releases the connection point and nulls both fields, so the
                            // next add calls Init.
                            if ((cnt == 1))
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // The break is required, not just an early exit. RemoveAt shifted
                            // later entries down and cnt is stale, so continuing could index past
                            // the end; it also ensures only one of several equal handlers is
                            // removed.
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Works the same way as add_InstrumentSubscribed, but stores the handler in
        /// m_InstrumentChangedDelegate.
        /// </summary>
        public void add_InstrumentChanged(_ICQGCELInstrumentEvents_InstrumentChangedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_InstrumentChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Works the same way as remove_InstrumentSubscribed, but matches on
        /// m_InstrumentChangedDelegate. A cnt of 1 again means the last subscription of any event.
        /// </summary>
        public void remove_InstrumentChanged(_ICQGCELInstrumentEvents_InstrumentChangedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_InstrumentChangedEventHandler tmp = helper.m_InstrumentChangedDelegate;
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((cnt == 1))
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
        
        /// <summary>
        /// Works the same way as add_InstrumentSubscribed, but stores the handler in
        /// m_InstrumentDOMChangedDelegate.
        /// </summary>
        public void add_InstrumentDOMChanged(_ICQGCELInstrumentEvents_InstrumentDOMChangedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_InstrumentDOMChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Works the same way as remove_InstrumentSubscribed, but matches on
        /// m_InstrumentDOMChangedDelegate and releases the connection point when the list held only
        /// this sink.
        /// </summary>
        public void remove_InstrumentDOMChanged(_ICQGCELInstrumentEvents_InstrumentDOMChangedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_InstrumentDOMChangedEventHandler tmp = helper.m_InstrumentDOMChangedDelegate;
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((cnt == 1))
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
        
        /// <summary>
        /// Works the same way as add_InstrumentSubscribed, but stores the handler in
        /// m_IncorrectSymbolDelegate.
        /// </summary>
        public void add_IncorrectSymbol(_ICQGCELInstrumentEvents_IncorrectSymbolEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_IncorrectSymbolDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Works the same way as remove_InstrumentSubscribed, but matches on
        /// m_IncorrectSymbolDelegate.
        /// </summary>
        public void remove_IncorrectSymbol(_ICQGCELInstrumentEvents_IncorrectSymbolEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_IncorrectSymbolEventHandler tmp = helper.m_IncorrectSymbolDelegate;
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((cnt == 1))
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
        
        /// <summary>
        /// Works the same way as add_InstrumentSubscribed, but stores the handler in
        /// m_CommodityInstrumentsResolvedDelegate.
        /// </summary>
        public void add_CommodityInstrumentsResolved(_ICQGCELInstrumentEvents_CommodityInstrumentsResolvedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_CommodityInstrumentsResolvedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Works the same way as remove_InstrumentSubscribed, but matches on
        /// m_CommodityInstrumentsResolvedDelegate.
        /// </summary>
        public void remove_CommodityInstrumentsResolved(_ICQGCELInstrumentEvents_CommodityInstrumentsResolvedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_CommodityInstrumentsResolvedEventHandler tmp = helper.m_CommodityInstrumentsResolvedDelegate;
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((cnt == 1))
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
        
        /// <summary>
        /// Works the same way as add_InstrumentSubscribed, but stores the handler in
        /// m_InstrumentsGroupResolvedDelegate.
        /// </summary>
        public void add_InstrumentsGroupResolved(_ICQGCELInstrumentEvents_InstrumentsGroupResolvedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_InstrumentsGroupResolvedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Works the same way as remove_InstrumentSubscribed, but matches on
        /// m_InstrumentsGroupResolvedDelegate.
        /// </summary>
        public void remove_InstrumentsGroupResolved(_ICQGCELInstrumentEvents_InstrumentsGroupResolvedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_InstrumentsGroupResolvedEventHandler tmp = helper.m_InstrumentsGroupResolvedDelegate;
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((cnt == 1))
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
        
        /// <summary>
        /// Works the same way as add_InstrumentSubscribed, but stores the handler in
        /// m_InstrumentsGroupChangedDelegate.
        /// </summary>
        public void add_InstrumentsGroupChanged(_ICQGCELInstrumentEvents_InstrumentsGroupChangedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _ICQGCELInstrumentEvents_SinkHelper helper = new _ICQGCELInstrumentEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_InstrumentsGroupChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }
        
        /// <summary>
        /// Works the same way as remove_InstrumentSubscribed, but matches on
        /// m_InstrumentsGroupChangedDelegate. As with the others, it is the only place besides the
        /// other remove methods where the connection point is released.
        /// </summary>
        public void remove_InstrumentsGroupChanged(_ICQGCELInstrumentEvents_InstrumentsGroupChangedEventHandler handler)
        {
            lock (this)
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < cnt); i = (i + 1))
                    {
                        _ICQGCELInstrumentEvents_SinkHelper helper = ((_ICQGCELInstrumentEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        _ICQGCELInstrumentEvents_InstrumentsGroupChangedEventHandler tmp = helper.m_InstrumentsGroupChangedDelegate;
                        if (((tmp != null) 
                                    && ((Delegate.Equals(tmp, handler) == true))))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((cnt == 1))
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
        
        /// <summary>
        /// Only stores the container; the connection point is not looked up until the first add. If
        /// pContainer does not implement IConnectionPointContainer, the cast throws
        /// InvalidCastException here.
        /// </summary>
        public _ICQGCELInstrumentEvents_EventProvider(object pContainer)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }
        
        public void Dispose()
        {
            // Looks up the instance method named Finalize by reflection and invokes it directly on
            // this object.
            typeof(_ICQGCELInstrumentEvents_EventProvider)
                .GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic)
                .Invoke(this, null);
            // Finalization is suppressed after the explicit Finalize call so the garbage collector
            // does not run it a second time on this instance.
            GC.SuppressFinalize(this);
        }
    }
}
