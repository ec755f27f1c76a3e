/*
 * Turns a COM source's connection point into the fifteen .NET events declared here. All of them
 * share one connection point and one list of sink helpers. Init looks up the connection point from
 * m_ConnectionPointContainer and creates the list. It runs lazily, on the first add after
 * construction or after the last helper was removed. Each add advises a fresh
 * _ICQGCELEvents_SinkHelper that carries just that one delegate, and records its cookie. Each
 * remove finds the first helper holding an equal delegate for the same event and unadvises its
 * cookie; when that helper was the last, it also releases the connection point and drops the list.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace QUAREVIA
{
    internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, IDisposable
    {
        /// <summary>
        /// Source of the connection point. Init dereferences it without a null check, so it must be
        /// set before the first handler is added to any event.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per advised sink, in the order the handlers were added, mixing all events.
        /// Helpers for different events are told apart by which delegate field is non-null. It is
        /// null before the first add and again after the last remove, which is why every remove
        /// checks it before reading Count.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means either not yet initialized or fully torn down after the last remove; every
        /// add accessor tests it to decide whether Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called here only from add accessors while they hold lock(this), and only when
        /// m_ConnectionPoint is null. In that state the list is null or empty, so replacing both
        /// fields loses no recorded cookies.
        /// </summary>
        private void Init()
        {
            IConnectionPoint ppCP = null;
            // Interface ID of the outgoing event interface whose connection point is requested
            // from the container, built from 16 bytes in Guid's byte-array layout.
            Guid riid = new Guid(new byte[16]
            {
          (byte) 252,
          (byte) 178,
          (byte) 126,
          (byte) 161,
          (byte) 140,
          (byte) 225,
          (byte) 34,
          (byte) 73,
          (byte) 167,
          (byte) 192,
          (byte) 107,
          (byte) 76,
          (byte) 7,
          (byte) 144,
          (byte) 47,
          (byte) 215
            });
            // The interop signature does not preserve HRESULTs, so if the container has no
            // connection point for this ID the call throws. The add that triggered Init then fails
            // before anything is advised.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            // Stored only after a successful lookup, so a failed lookup leaves m_ConnectionPoint
            // null and the next add simply tries Init again.
            this.m_ConnectionPoint = (IConnectionPoint)ppCP;
            // A new empty list on every initialization, so a reconnect after full teardown starts
            // with no stale helpers or cookies.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each handler added here gets its own sink helper and its own COM advise, so n handlers
        /// mean n connections on the source. On that helper, m_ManualFillUpdateResolvedDelegate is
        /// the only delegate field set here.
        /// </summary>
        public event _ICQGCELEvents_ManualFillUpdateResolvedEventHandler ManualFillUpdateResolved
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                // The lock covers lazy init, Advise and the list insert as one step, so a
                // concurrent remove on any event cannot tear down the connection point between
                // them.
                lock (this)
                {
                    // True on first use and again after the last helper of any event was removed;
                    // in both cases Init fetches the connection point anew.
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    // A new helper per subscription, never reused, even when the same delegate is
                    // added twice.
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Advise hands the helper to the COM source and returns the cookie that remove
                    // later passes to Unadvise. If Advise throws, nothing below runs and the
                    // helper is not recorded.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    // Set after Advise succeeds, which is what lets remove match this helper to
                    // the handler.
                    icqgcelEventsSinkHelper.m_ManualFillUpdateResolvedDelegate = value;
                    // Recording the helper is what lets remove find it again by delegate and
                    // recover its cookie.
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            // Removes at most one subscription per call: the first recorded helper whose delegate
            // for this event equals value. Removing a delegate that was never added, or removing
            // after teardown, changes nothing.
            remove
            {
                lock (this)
                {
                    // Null before the first add and after the last remove tore everything down;
                    // returning here avoids dereferencing it.
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    // Read before the removal, so a value of 1 means the helper about to be
                    // removed is the last one for every event together.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Delegate.Equals compares target and method, so a separately created
                        // delegate for the same method and object still matches. Helpers that
                        // belong to other events have null in this field and are skipped.
                        if ((aEventSinkHelper.m_ManualFillUpdateResolvedDelegate != null ? (aEventSinkHelper.m_ManualFillUpdateResolvedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            // The entry leaves the list before Unadvise runs, so the list no
                            // longer holds it even if Unadvise throws.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie saved at add time identifies exactly this helper's
                            // connection on the COM source.
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Example: with one helper recorded, count is 1, so the connection
                            // point is released and both fields go null. With three recorded,
                            // count is 3, the list keeps two and the connection point stays.
                            if (count <= 1)
                            {
                                // Releases this wrapper's reference to the connection point; the
                                // next add obtains a fresh one through Init.
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                // Nulling the list together with the connection point keeps the
                                // pair consistent, so remove's null check and add's Init check
                                // agree.
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            // Stops after the first match because RemoveAt shifted later entries
                            // down and count is now stale. A delegate added twice needs two
                            // removes.
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same advise-per-handler scheme, storing into m_ManualFillsResolvedDelegate. A delegate
        /// added to this event and to another one gets two separate helpers and two cookies.
        /// </summary>
        public event _ICQGCELEvents_ManualFillsResolvedEventHandler ManualFillsResolved
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                // Locks the same object as every other accessor in this class, so an add here
                // waits for any add or remove on the other events.
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Example: after two earlier adds the list holds two helpers. This add skips
                    // Init, advises a third helper and stores its cookie for a later Unadvise.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_ManualFillsResolvedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            // Only helpers whose m_ManualFillsResolvedDelegate equals value can match; a handler
            // added to a different event is never removed from here.
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((aEventSinkHelper.m_ManualFillsResolvedDelegate != null ? (aEventSinkHelper.m_ManualFillsResolvedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Teardown depends on the total number of helpers across all events,
                            // not on how many belong to this one.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handlers land in m_ManualFillChangedDelegate on their own helper, while the helper list
        /// and connection point are shared with the other events.
        /// </summary>
        public event _ICQGCELEvents_ManualFillChangedEventHandler ManualFillChanged
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    // Because Init is lazy, m_ConnectionPointContainer only needs to be ready by
                    // the first add to any event, not when the object is created.
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Each call adds one more connection on the source, even for a delegate
                    // already subscribed.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_ManualFillChangedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Example: handlers A then B are added here. Removing B checks index 0 (A,
                        // no match), then index 1, removes it and unadvises B's cookie.
                        if ((aEventSinkHelper.m_ManualFillChangedDelegate != null ? (aEventSinkHelper.m_ManualFillChangedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Still true only when this helper was the sole entry of the whole
                            // list, regardless of event.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores its handler in m_AuthenticationStatusChangedDelegate, using the same per-handler
        /// connection and shared list.
        /// </summary>
        public event _ICQGCELEvents_AuthenticationStatusChangedEventHandler AuthenticationStatusChanged
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    // After a full teardown by any event's remove, this reinitializes the
                    // connection point for every event.
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // The returned cookie is the only key remove has for disconnecting this
                    // helper, so it is stored before the helper is recorded.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AuthenticationStatusChangedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // A null field means the helper belongs to another event; the conditional
                        // keeps Equals from being called on null.
                        if ((aEventSinkHelper.m_AuthenticationStatusChangedDelegate != null ? (aEventSinkHelper.m_AuthenticationStatusChangedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Example: list holds one helper for this event and one for another.
                            // Removing here sees count 2, so the connection point stays for the
                            // other event's handler.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Follows the same pattern, with m_PasswordChangedDelegate as the helper's only delegate
        /// field.
        /// </summary>
        public event _ICQGCELEvents_PasswordChangedEventHandler PasswordChanged
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // If this is the first add and Advise throws, the connection point and empty
                    // list from Init stay in place, and the next add reuses them without calling
                    // Init.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_PasswordChangedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Matches only the first equal helper in list order; later duplicates stay
                        // connected.
                        if ((aEventSinkHelper.m_PasswordChangedDelegate != null ? (aEventSinkHelper.m_PasswordChangedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // When the list held just this helper, the release below makes the
                            // next add of any event perform Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handlers are kept in m_AdvancedStudyDefinitionsResolvedDelegate on their own sink
        /// helper.
        /// </summary>
        public event _ICQGCELEvents_AdvancedStudyDefinitionsResolvedEventHandler AdvancedStudyDefinitionsResolved
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Advise is made while the lock is held, so the cookie and list entry are in
                    // place before any remove can run.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AdvancedStudyDefinitionsResolvedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Equality here is by delegate value, not by helper identity, since
                        // callers never see the helper.
                        if ((aEventSinkHelper.m_AdvancedStudyDefinitionsResolvedDelegate != null ? (aEventSinkHelper.m_AdvancedStudyDefinitionsResolvedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Example: adds on this event and then a remove of the same handler
                            // leave count at 1, so the whole connection is released.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores into m_AdvancedStudyResolvedDelegate; otherwise identical in its add and remove
        /// behavior to the other events.
        /// </summary>
        public event _ICQGCELEvents_AdvancedStudyResolvedEventHandler AdvancedStudyResolved
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // The new helper receives source callbacks as soon as Advise returns.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AdvancedStudyResolvedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Helpers whose delegate field for this event is null, because they serve
                        // other events, never match.
                        if ((aEventSinkHelper.m_AdvancedStudyResolvedDelegate != null ? (aEventSinkHelper.m_AdvancedStudyResolvedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Only the removal of the very last recorded helper releases the
                            // connection point.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Uses m_AdvancedStudyAddedDelegate on a dedicated helper per added handler.
        /// </summary>
        public event _ICQGCELEvents_AdvancedStudyAddedEventHandler AdvancedStudyAdded
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    // Init runs at most once per connected period, since a non-null connection
                    // point skips it.
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AdvancedStudyAddedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // A handler added to a different event, even if it is the same delegate,
                        // does not match here because only this event's field is compared.
                        if ((aEventSinkHelper.m_AdvancedStudyAddedDelegate != null ? (aEventSinkHelper.m_AdvancedStudyAddedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            // Leaving the loop here avoids reading the stale count after RemoveAt
                            // shortened the list.
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handlers go into m_AdvancedStudyUpdatedDelegate, each advised on its own.
        /// </summary>
        public event _ICQGCELEvents_AdvancedStudyUpdatedEventHandler AdvancedStudyUpdated
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Example: adding the same handler twice advises two helpers with two cookies,
                    // so the source holds two connections for it.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AdvancedStudyUpdatedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Finds the first of those duplicate helpers; the second remains until
                        // another remove.
                        if ((aEventSinkHelper.m_AdvancedStudyUpdatedDelegate != null ? (aEventSinkHelper.m_AdvancedStudyUpdatedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Count was captured before RemoveAt, so 1 here means the list is now
                            // empty.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Each handler gets its own helper, with m_AdvancedStudyInsertedDelegate as its only
        /// delegate field.
        /// </summary>
        public event _ICQGCELEvents_AdvancedStudyInsertedEventHandler AdvancedStudyInserted
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // The cookie comes back through the out parameter and overwrites the 0 set
                    // just before.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AdvancedStudyInsertedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // The null check on the field comes first, so Equals runs only on this
                        // event's own helpers.
                        if ((aEventSinkHelper.m_AdvancedStudyInsertedDelegate != null ? (aEventSinkHelper.m_AdvancedStudyInsertedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                // Releases the wrapper's hold on the connection point object; the
                                // field is cleared right after so no accessor uses it again.
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Uses m_AdvancedStudyRemovedDelegate on a dedicated sink helper per handler.
        /// </summary>
        public event _ICQGCELEvents_AdvancedStudyRemovedEventHandler AdvancedStudyRemoved
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // The source now holds a reference to the helper until Unadvise is called with
                    // this cookie.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_AdvancedStudyRemovedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Removing a handler that was never added finds nothing and leaves the
                        // list and connection untouched.
                        if ((aEventSinkHelper.m_AdvancedStudyRemovedDelegate != null ? (aEventSinkHelper.m_AdvancedStudyRemovedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                // After this the list is null, so later removes on any event
                                // return at the null check.
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores into m_SubMinuteBarsResolvedDelegate, following the same add and remove rules as
        /// the other events.
        /// </summary>
        public event _ICQGCELEvents_SubMinuteBarsResolvedEventHandler SubMinuteBarsResolved
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // A failure here leaves the list unchanged, since the helper is added to it
                    // only after Advise succeeds.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_SubMinuteBarsResolvedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Scans in add order, so the oldest matching subscription is the one
                        // removed.
                        if ((aEventSinkHelper.m_SubMinuteBarsResolvedDelegate != null ? (aEventSinkHelper.m_SubMinuteBarsResolvedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Teardown here also stops callbacks for every event, since it runs
                            // only when no helper of any event remains.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handlers land in m_SubMinuteBarsAddedDelegate on their own helper and connection.
        /// </summary>
        public event _ICQGCELEvents_SubMinuteBarsAddedEventHandler SubMinuteBarsAdded
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    // Lazily connects on the first add to any event, or after teardown reset the
                    // connection point to null.
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_SubMinuteBarsAddedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Example: list [X for another event, A here]. Index 0 is skipped because
                        // its field for this event is null, and index 1 matches and is removed.
                        if ((aEventSinkHelper.m_SubMinuteBarsAddedDelegate != null ? (aEventSinkHelper.m_SubMinuteBarsAddedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // With two helpers recorded before this removal, count is 2, so the
                            // connection point stays for the remaining one.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Uses m_SubMinuteBarsUpdatedDelegate on a dedicated helper per added handler.
        /// </summary>
        public event _ICQGCELEvents_SubMinuteBarsUpdatedEventHandler SubMinuteBarsUpdated
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Each call opens a separate advise connection, so callbacks arrive once per
                    // subscription.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_SubMinuteBarsUpdatedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Equality is by delegate value, so passing the same method and target
                        // used when adding is enough to match.
                        if ((aEventSinkHelper.m_SubMinuteBarsUpdatedDelegate != null ? (aEventSinkHelper.m_SubMinuteBarsUpdatedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // Example: three helpers recorded, count 3; after removal two remain
                            // and nothing is released.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Last of the fifteen events; its handler is stored in m_SubMinuteBarsInsertedDelegate on
        /// its own helper.
        /// </summary>
        public event _ICQGCELEvents_SubMinuteBarsInsertedEventHandler SubMinuteBarsInserted
        {
            add
            {
                _ICQGCELEvents_SinkHelper icqgcelEventsSinkHelper = (_ICQGCELEvents_SinkHelper)null;
                int Cookie;
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();
                    icqgcelEventsSinkHelper = new _ICQGCELEvents_SinkHelper();
                    Cookie = 0;
                    // Connects the helper and obtains its cookie while the shared lock is still
                    // held.
                    this.m_ConnectionPoint.Advise((object)icqgcelEventsSinkHelper, out Cookie);
                    icqgcelEventsSinkHelper.m_dwCookie = Cookie;
                    icqgcelEventsSinkHelper.m_SubMinuteBarsInsertedDelegate = value;
                    this.m_aEventSinkHelpers.Add((object)icqgcelEventsSinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers == null)
                        return;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; ++index)
                    {
                        _ICQGCELEvents_SinkHelper aEventSinkHelper = (_ICQGCELEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Only this event's delegate field is compared; helpers serving other
                        // events are passed over.
                        if ((aEventSinkHelper.m_SubMinuteBarsInsertedDelegate != null ? (aEventSinkHelper.m_SubMinuteBarsInsertedDelegate.Equals((object)value) ? 1 : 0) : 0) != 0)
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie);
                            // When this was the only helper left, the connection point is released
                            // and both fields are reset so the next add starts over with Init.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)this.m_ConnectionPoint);
                                this.m_ConnectionPoint = (IConnectionPoint)null;
                                this.m_aEventSinkHelpers = (System.Collections.ArrayList)null;
                                break;
                            }
                            // One removal per call; remaining duplicates of the same delegate stay
                            // advised.
                            break;
                        }
                    }
                }
            }
        }
    }
}
