 /*
  * Lets managed code subscribe and unsubscribe handlers for the sixteen events covered here. Each
  * handler is wired to its own sink object through a single shared COM connection point. Every add
  * accessor calls Init when no connection point is held, then creates a new
  * _ICQGCELEvents_SinkHelper and registers it with Advise. It stores the returned cookie and the
  * handler on that sink and appends the sink to the shared m_aEventSinkHelpers list. Every remove
  * accessor finds the first sink whose delegate field for that event equals the handler,
  * unregisters it by cookie and drops it; when the list empties, the connection point is released
  * and both shared fields are reset to null. All accessors lock this instance, so adds and removes
  * on one provider run one at a time.
  */
 namespace QUAREVIA
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class _ICQGCELEvents_EventProvider : QUAREVIA._ICQGCELEvents_Event, IDisposable
    {
        /// <summary>
        /// Subscribes handler to RangeBarsInserted by giving it a dedicated sink. Calling this
        /// twice with the same handler creates two sinks and two Advise registrations, and each
        /// later remove takes away only one of them.
        /// </summary>
        public void add_RangeBarsInserted(_ICQGCELEvents_RangeBarsInsertedEventHandler handler)
        {
            // Locking this instance makes the null check, Init, Advise and the list update one
            // step with respect to every other accessor that locks the same provider.
            lock(this)
            {
                // A null connection point means no subscription is active, either because none was
                // made yet or because the last sink was removed. The Advise and Add below rely on
                // Init leaving both m_ConnectionPoint and m_aEventSinkHelpers non-null.
                if (m_ConnectionPoint == null)
                    Init();

                // A fresh sink per subscription gives each sink exactly one cookie and, for this
                // event, one handler. That is what lets the remove accessor match a sink by
                // comparing its delegate to a single handler.
                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                // Advise registers the sink with the COM source and returns a cookie identifying
                // that one registration. If Advise throws, the sink is never added to the list, so
                // there is nothing left to remove.
                m_ConnectionPoint.Advise(eventSink, out cookie);
                // The cookie is kept on the sink because Unadvise in the remove accessor needs
                // exactly this value to undo this registration and no other.
                eventSink.m_dwCookie = cookie;
                // The field starts null on a new sink, so Delegate.Combine(null, handler) returns
                // handler itself; for example, adding handler H stores H, which later equals H in
                // the remove loop. A null handler leaves the field null, so that sink is never
                // matched by a remove.
                eventSink.m_RangeBarsInsertedDelegate = (_ICQGCELEvents_RangeBarsInsertedEventHandler)Delegate.Combine(eventSink.m_RangeBarsInsertedDelegate, handler);
                // The list holds the sinks of every event handled here, which is why each remove
                // accessor checks its own delegate field rather than trusting list position.
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one registration of handler from RangeBarsInserted. If no sink matches, or
        /// no subscription exists at all, it returns without changing anything.
        /// </summary>
        public void remove_RangeBarsInserted(_ICQGCELEvents_RangeBarsInsertedEventHandler handler)
        {
            lock(this)
            {
                // A null list means the connection point was released or never set up, so there is
                // nothing to unadvise.
                if (m_aEventSinkHelpers != null)
                {
                    // count is read before any removal, so it still holds the old size when tested
                    // below. For example, with three sinks count is 3 and removing one keeps the
                    // connection point open; with a single sink count is 1 and the removal empties
                    // the list.
                    int count = m_aEventSinkHelpers.Count;
                    // The loop bound is the old count, and it stays usable after RemoveAt only
                    // because the break right after the removal ends the loop.
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Sinks created for other events have this field null and are skipped.
                        // Delegate equality compares target and method, so the same method on the
                        // same object matches even through a different delegate instance.
                        if ((sink.m_RangeBarsInsertedDelegate != null) &&
                            (sink.m_RangeBarsInsertedDelegate.Equals(handler)))
                        {
                            // The sink leaves the list before Unadvise runs, so if Unadvise
                            // throws, the sink and its cookie are already no longer tracked by the
                            // provider.
                            m_aEventSinkHelpers.RemoveAt(index);
                            // Unadvise with this sink's cookie ends only its registration; other
                            // sinks on the same connection point keep receiving callbacks.
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            // count == 1 means this sink was the only entry, so after RemoveAt the
                            // list is empty.
                            if (count == 1)
                            {
                                // ReleaseComObject decrements the runtime callable wrapper's
                                // reference count, so the COM connection point can be freed
                                // without waiting for garbage collection.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Nulling both fields returns the provider to its unsubscribed
                                // state: the next add accessor runs Init again, and the next
                                // remove accessor stops at the null check.
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            // Only one sink is removed per call, even when the same handler was
                            // added several times.
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Same sequence as add_RangeBarsInserted, but the handler goes into
        /// m_RangeBarsRemovedDelegate, so only remove_RangeBarsRemoved can find this sink again.
        /// </summary>
        public void add_RangeBarsRemoved(_ICQGCELEvents_RangeBarsRemovedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                // Each call adds its own registration, so n subscriptions to this event mean n
                // cookies on the one connection point.
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_RangeBarsRemovedDelegate = (_ICQGCELEvents_RangeBarsRemovedEventHandler)Delegate.Combine(eventSink.m_RangeBarsRemovedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Searches every sink in the shared list, including those of other events, for one whose
        /// RangeBarsRemoved field equals handler.
        /// </summary>
        public void remove_RangeBarsRemoved(_ICQGCELEvents_RangeBarsRemovedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_RangeBarsRemovedDelegate != null) &&
                            (sink.m_RangeBarsRemovedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            // The test is on the whole list, not on this event: teardown happens
                            // only when the last subscriber of any event here leaves. If
                            // RangeBarsRemoved loses its last handler while other events still
                            // have sinks, the connection point stays open.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to TicksRemoved. It reuses a connection point already opened by another
        /// event's add accessor, since Init runs only while none is held.
        /// </summary>
        public void add_TicksRemoved(_ICQGCELEvents_TicksRemovedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                // With a fresh sink the combine just yields handler, so this sink's TicksRemoved
                // field holds that single delegate.
                eventSink.m_TicksRemovedDelegate = (_ICQGCELEvents_TicksRemovedEventHandler)Delegate.Combine(eventSink.m_TicksRemovedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// A handler never added for TicksRemoved, or already removed, runs through the whole loop
        /// without a match and leaves the list unchanged.
        /// </summary>
        public void remove_TicksRemoved(_ICQGCELEvents_TicksRemovedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_TicksRemovedDelegate != null) &&
                            (sink.m_TicksRemovedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie passed here was written by the add accessor that created
                            // this sink, pairing each Unadvise with exactly one earlier Advise.
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to QFormulaDefinitionResolved with one new sink and one new Advise
        /// registration per call.
        /// </summary>
        public void add_QFormulaDefinitionResolved(_ICQGCELEvents_QFormulaDefinitionResolvedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                // Only this sink's QFormulaDefinitionResolved field is set; its other delegate
                // fields stay null, which keeps it invisible to the other remove accessors.
                eventSink.m_QFormulaDefinitionResolvedDelegate = (_ICQGCELEvents_QFormulaDefinitionResolvedEventHandler)Delegate.Combine(eventSink.m_QFormulaDefinitionResolvedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Removes the first sink whose QFormulaDefinitionResolved field equals handler, unadvising
        /// it and tearing down the connection point if it was the last sink.
        /// </summary>
        public void remove_QFormulaDefinitionResolved(_ICQGCELEvents_QFormulaDefinitionResolvedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // The null check comes first, so sinks from other events never reach
                        // Equals with a null field.
                        if ((sink.m_QFormulaDefinitionResolvedDelegate != null) &&
                            (sink.m_QFormulaDefinitionResolvedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to QFormulaCreated following the same Init, Advise, store and append order as
        /// the other add accessors.
        /// </summary>
        public void add_QFormulaCreated(_ICQGCELEvents_QFormulaCreatedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                // The cookie declaration and Advise share one line here; the cookie is still
                // written to the sink before the handler is attached and before the sink joins the
                // list.
                int cookie = 0; m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_QFormulaCreatedDelegate = (_ICQGCELEvents_QFormulaCreatedEventHandler)Delegate.Combine(eventSink.m_QFormulaCreatedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one QFormulaCreated registration; with no live list it does nothing.
        /// </summary>
        public void remove_QFormulaCreated(_ICQGCELEvents_QFormulaCreatedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_QFormulaCreatedDelegate != null) &&
                            (sink.m_QFormulaCreatedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            // For example, with sinks for QFormulaCreated and OnIdle present,
                            // count is 2 and removing the QFormulaCreated sink leaves the
                            // connection point in place for OnIdle.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to QFormulaDeleted; the new sink is appended at the end of the shared list.
        /// </summary>
        public void add_QFormulaDeleted(_ICQGCELEvents_QFormulaDeletedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_QFormulaDeletedDelegate = (_ICQGCELEvents_QFormulaDeletedEventHandler)Delegate.Combine(eventSink.m_QFormulaDeletedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Because sinks are appended in order and the loop stops at the first match, repeated
        /// registrations of one handler are removed oldest first.
        /// </summary>
        public void remove_QFormulaDeleted(_ICQGCELEvents_QFormulaDeletedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_QFormulaDeletedDelegate != null) &&
                            (sink.m_QFormulaDeletedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // After this the list reference is null, so a later remove of any
                                // event returns early until an add calls Init again.
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Uses its own delegate field, separate from QFormulaDefinitionResolved, so a handler
        /// added to one event is never matched by the other's remove accessor.
        /// </summary>
        public void add_QFormulaDefinitionResolvedEx(_ICQGCELEvents_QFormulaDefinitionResolvedExEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                // The field is null on the new sink, so the stored delegate is exactly handler.
                eventSink.m_QFormulaDefinitionResolvedExDelegate = (_ICQGCELEvents_QFormulaDefinitionResolvedExEventHandler)Delegate.Combine(eventSink.m_QFormulaDefinitionResolvedExDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one QFormulaDefinitionResolvedEx registration using the same first-match,
        /// unadvise, maybe-release sequence.
        /// </summary>
        public void remove_QFormulaDefinitionResolvedEx(_ICQGCELEvents_QFormulaDefinitionResolvedExEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_QFormulaDefinitionResolvedExDelegate != null) &&
                            (sink.m_QFormulaDefinitionResolvedExDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to LineTimeChanged; a thrown Advise leaves the list and the existing
        /// registrations as they were.
        /// </summary>
        public void add_LineTimeChanged(_ICQGCELEvents_LineTimeChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_LineTimeChangedDelegate = (_ICQGCELEvents_LineTimeChangedEventHandler)Delegate.Combine(eventSink.m_LineTimeChangedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one LineTimeChanged registration; a handler passed as null never matches,
        /// because the null check guards Equals.
        /// </summary>
        public void remove_LineTimeChanged(_ICQGCELEvents_LineTimeChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_LineTimeChangedDelegate != null) &&
                            (sink.m_LineTimeChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // Unadvise runs while the lock is held, so no add on this provider can
                            // register a new sink until it returns.
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to GWConnectionStatusChanged with a dedicated sink and cookie.
        /// </summary>
        public void add_GWConnectionStatusChanged(_ICQGCELEvents_GWConnectionStatusChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_GWConnectionStatusChangedDelegate = (_ICQGCELEvents_GWConnectionStatusChangedEventHandler)Delegate.Combine(eventSink.m_GWConnectionStatusChangedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one GWConnectionStatusChanged registration, matching by delegate equality
        /// against the stored handler.
        /// </summary>
        public void remove_GWConnectionStatusChanged(_ICQGCELEvents_GWConnectionStatusChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_GWConnectionStatusChangedDelegate != null) &&
                            (sink.m_GWConnectionStatusChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                // Released only after Unadvise, so the connection point is still
                                // usable for that last call.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to DataConnectionStatusChanged; it shares the connection point with every
        /// other event whose sinks are in the list.
        /// </summary>
        public void add_DataConnectionStatusChanged(_ICQGCELEvents_DataConnectionStatusChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_DataConnectionStatusChangedDelegate = (_ICQGCELEvents_DataConnectionStatusChangedEventHandler)Delegate.Combine(eventSink.m_DataConnectionStatusChangedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one DataConnectionStatusChanged registration and leaves sinks for other
        /// events untouched.
        /// </summary>
        public void remove_DataConnectionStatusChanged(_ICQGCELEvents_DataConnectionStatusChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_DataConnectionStatusChangedDelegate != null) &&
                            (sink.m_DataConnectionStatusChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to InstrumentSubscribed by adding one sink and one Advise registration.
        /// </summary>
        public void add_InstrumentSubscribed(_ICQGCELEvents_InstrumentSubscribedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_InstrumentSubscribedDelegate = (_ICQGCELEvents_InstrumentSubscribedEventHandler)Delegate.Combine(eventSink.m_InstrumentSubscribedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one InstrumentSubscribed registration; a second call with the same handler
        /// removes the next matching sink if one exists.
        /// </summary>
        public void remove_InstrumentSubscribed(_ICQGCELEvents_InstrumentSubscribedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_InstrumentSubscribedDelegate != null) &&
                            (sink.m_InstrumentSubscribedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to InstrumentChanged; Init is skipped when another subscription already holds
        /// the connection point.
        /// </summary>
        public void add_InstrumentChanged(_ICQGCELEvents_InstrumentChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_InstrumentChangedDelegate = (_ICQGCELEvents_InstrumentChangedEventHandler)Delegate.Combine(eventSink.m_InstrumentChangedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one InstrumentChanged registration, scanning the shared list in insertion
        /// order.
        /// </summary>
        public void remove_InstrumentChanged(_ICQGCELEvents_InstrumentChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_InstrumentChangedDelegate != null) &&
                            (sink.m_InstrumentChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to InstrumentDOMChanged with its own sink, so its cookie can be unadvised
        /// independently of other handlers.
        /// </summary>
        public void add_InstrumentDOMChanged(_ICQGCELEvents_InstrumentDOMChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_InstrumentDOMChangedDelegate = (_ICQGCELEvents_InstrumentDOMChangedEventHandler)Delegate.Combine(eventSink.m_InstrumentDOMChangedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one InstrumentDOMChanged registration; when the list becomes empty the
        /// connection point is released as well.
        /// </summary>
        public void remove_InstrumentDOMChanged(_ICQGCELEvents_InstrumentDOMChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_InstrumentDOMChangedDelegate != null) &&
                            (sink.m_InstrumentDOMChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to AccountChanged following the same add sequence as every other event here.
        /// </summary>
        public void add_AccountChanged(_ICQGCELEvents_AccountChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_AccountChangedDelegate = (_ICQGCELEvents_AccountChangedEventHandler)Delegate.Combine(eventSink.m_AccountChangedDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one AccountChanged registration; nothing happens if no sink's
        /// AccountChanged field equals handler.
        /// </summary>
        public void remove_AccountChanged(_ICQGCELEvents_AccountChangedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_AccountChangedDelegate != null) &&
                            (sink.m_AccountChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to IsReady with a dedicated sink and its own Advise cookie.
        /// </summary>
        public void add_IsReady(_ICQGCELEvents_IsReadyEventHandler handler)
        {
            lock(this)
            {
                // The null check and Init sit on one line here, with the same effect as in the
                // other add accessors.
                if (m_ConnectionPoint == null) Init();
                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0; m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_IsReadyDelegate = (_ICQGCELEvents_IsReadyEventHandler)Delegate.Combine(eventSink.m_IsReadyDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Unsubscribes one IsReady registration by first match in the shared list.
        /// </summary>
        public void remove_IsReady(_ICQGCELEvents_IsReadyEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_IsReadyDelegate != null) &&
                            (sink.m_IsReadyDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes to OnIdle; like every add accessor, it never merges the handler into an
        /// existing sink.
        /// </summary>
        public void add_OnIdle(_ICQGCELEvents_OnIdleEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                _ICQGCELEvents_SinkHelper eventSink = new _ICQGCELEvents_SinkHelper();

                int cookie = 0;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_OnIdleDelegate = (_ICQGCELEvents_OnIdleEventHandler)Delegate.Combine(eventSink.m_OnIdleDelegate, handler);
                m_aEventSinkHelpers.Add(eventSink);
            }
        }
        /// <summary>
        /// Unsubscribes one OnIdle registration, unadvising only that sink's cookie.
        /// </summary>
        public void remove_OnIdle(_ICQGCELEvents_OnIdleEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _ICQGCELEvents_SinkHelper sink = (_ICQGCELEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sink.m_OnIdleDelegate != null) &&
                            (sink.m_OnIdleDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Resetting both fields here, as in every remove accessor, is what
                                // allows a later add_OnIdle or any other add to start cleanly with
                                // Init.
                                m_ConnectionPoint = null; m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
    }
}
