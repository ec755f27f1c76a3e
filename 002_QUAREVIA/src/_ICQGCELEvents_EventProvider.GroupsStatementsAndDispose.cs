/*
 * Bridges managed event subscriptions to a COM connection point, one connection per handler. Each
 * add method takes a lock on the provider, sets up the connection point through Init when none is
 * held, and creates a fresh sink helper. It advises the sink, stores the returned cookie and the
 * handler in that sink, and appends the sink to the shared m_aEventSinkHelpers list. Each remove
 * method scans that list under the same lock for the first sink holding an equal delegate in its
 * own event field, unadvises it by cookie and drops it. When the last sink goes, the connection
 * point is released and both shared fields return to null, so the next add starts over.
 */
#pragma warning disable CA1416
#pragma warning disable 1591
namespace QUAREVIA
{
using System;
using System.Runtime.InteropServices;

internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, System.IDisposable
{
#region _ICQGCELEvents_Event_SinkHelper

/// <summary>
/// Detaches one CustomStudyRemoved handler. It looks for the first sink whose CustomStudyRemoved
/// field equals the handler, then removes that sink from the list and ends its COM connection. If
/// the list is null or nothing matches, the method returns without changing anything.
/// </summary>
public void remove_CustomStudyRemoved(QUAREVIA._ICQGCELEvents_CustomStudyRemovedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    // Locking on the provider instance serializes every add and remove in this class. The list,
    // the connection point and the cookies therefore change together, and no caller sees a
    // half-removed sink.
    System.Threading.Monitor.Enter(this);
    try 
    {
        // The list is null before the first add and again after the last remove. In that state
        // there is nothing to scan.
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                // Only sinks whose own CustomStudyRemoved field is set can match, so sinks advised
                // for other events are skipped. Equals on delegates compares target and method, so
                // a new delegate built from the same instance method still matches.
                if (tmp_EventSink.m_CustomStudyRemovedDelegate != null &&
                    tmp_EventSink.m_CustomStudyRemovedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    // The cookie returned by Advise identifies exactly this sink's connection.
                    // Unadvise with it stops callbacks to this sink only, and other sinks on the
                    // same connection point stay connected.
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    // count was read before RemoveAt, so count 1 means the list is now empty. For
                    // example, with one sink count is 1, and after removal the last connection is
                    // gone and the connection point is torn down. With three sinks count is 3, two
                    // remain, and the connection point is kept.
                    if (count <= 1)
                    {
                        // Releasing the runtime callable wrapper and setting both fields to null
                        // puts the provider back in its never-subscribed state. The next add then
                        // sees a null connection point and calls Init again.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    // Stopping after the first match means one remove call detaches one
                    // subscription. It also avoids reading indexes that shifted after RemoveAt
                    // while the loop bound still holds the old count.
                    break;
                }
            }
        }
    }
    finally
    {
        // The lock is released here even when Unadvise or ReleaseComObject throws. Later add and
        // remove calls therefore do not block forever.
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches an ICConnectionStatusChanged handler by giving it a dedicated sink and a dedicated COM
/// connection. Adding the same handler twice creates two sinks with two cookies, and the handler is
/// then called once per connection.
/// </summary>
public void add_ICConnectionStatusChanged(QUAREVIA._ICQGCELEvents_ICConnectionStatusChangedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    // The connection point is obtained lazily on first subscription or after the last removal. The
    // lines that follow dereference both m_ConnectionPoint and m_aEventSinkHelpers, so both must
    // be non-null once Init returns.
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        // Advise registers the sink with the COM source and returns the cookie for this
        // connection. The sink must exist before Advise because the source holds on to it for
        // callbacks.
        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        // The cookie is kept in the sink itself, which is how the remove method later finds the
        // value to pass to Unadvise.
        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_ICConnectionStatusChangedDelegate = handler;
        // The sink is appended only after Advise succeeded. If Advise throws, the list never holds
        // a sink without a valid cookie, and the finally block still releases the lock.
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one ICConnectionStatusChanged handler, earliest subscription first. For example, if A
/// was added twice the list holds two sinks for A. The first remove drops the earlier sink and
/// leaves the other connected, and a second remove drops that one too.
/// </summary>
public void remove_ICConnectionStatusChanged(QUAREVIA._ICQGCELEvents_ICConnectionStatusChangedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_ICConnectionStatusChangedDelegate != null &&
                    tmp_EventSink.m_ICConnectionStatusChangedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    // With sinks for two different events in the list, count is 2 on entry.
                    // Removing one keeps the connection point for the other.
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches an AllOrdersCanceled handler. The sink helper created here carries only this one
/// delegate, so callbacks for other events reaching this sink have no handler of theirs stored in
/// it.
/// </summary>
public void add_AllOrdersCanceled(QUAREVIA._ICQGCELEvents_AllOrdersCanceledEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        // If Advise throws, the exception leaves the method. No cookie is stored and no sink is
        // listed, but a connection point created by Init just before stays in place for later
        // adds.
        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_AllOrdersCanceledDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one AllOrdersCanceled handler. Passing a handler that was never added, or one already
/// removed, finds no match and leaves the list and the connection point untouched.
/// </summary>
public void remove_AllOrdersCanceled(QUAREVIA._ICQGCELEvents_AllOrdersCanceledEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                // The match is limited to the AllOrdersCanceled field, so a delegate equal to a
                // handler stored under another event is not removed by this call.
                if (tmp_EventSink.m_AllOrdersCanceledDelegate != null &&
                    tmp_EventSink.m_AllOrdersCanceledDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    // This test covers the whole list, not just AllOrdersCanceled sinks. The
                    // connection point survives as long as any event still has a subscriber.
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches an InstrumentsGroupResolved handler. The steps are the same as for every add: lock,
/// create the connection point on demand, advise a new sink, record the cookie and handler, and
/// append the sink.
/// </summary>
public void add_InstrumentsGroupResolved(QUAREVIA._ICQGCELEvents_InstrumentsGroupResolvedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    // After a remove released the connection point, this check is what brings it back.
    // Subscribing, fully unsubscribing and subscribing again therefore works on the same provider.
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_InstrumentsGroupResolvedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one InstrumentsGroupResolved handler by the same search, unadvise and release-when-last
/// procedure as the other remove methods.
/// </summary>
public void remove_InstrumentsGroupResolved(QUAREVIA._ICQGCELEvents_InstrumentsGroupResolvedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_InstrumentsGroupResolvedDelegate != null &&
                    tmp_EventSink.m_InstrumentsGroupResolvedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    // The connection point is unadvised before any release decision. The sink's
                    // connection is therefore ended even when other sinks keep the connection
                    // point alive.
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches an InstrumentsGroupChanged handler. The lock is held across Init and Advise, so two
/// threads adding at once cannot both see a null connection point and set it up twice.
/// </summary>
public void add_InstrumentsGroupChanged(QUAREVIA._ICQGCELEvents_InstrumentsGroupChangedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        // The cookie starts at zero and is overwritten by Advise. Only the value returned here is
        // stored in the sink.
        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_InstrumentsGroupChangedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one InstrumentsGroupChanged handler. The list is searched from index 0, so among equal
/// handlers the one subscribed earliest is removed first.
/// </summary>
public void remove_InstrumentsGroupChanged(QUAREVIA._ICQGCELEvents_InstrumentsGroupChangedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_InstrumentsGroupChangedDelegate != null &&
                    tmp_EventSink.m_InstrumentsGroupChangedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    // Worked case: the list holds only the sink being removed, so count is 1 and
                    // the list becomes empty. The wrapper is released and both fields are cleared.
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a BarsTimestampsResolved handler. The returned cookie is what ties this subscription to
/// its later removal.
/// </summary>
public void add_BarsTimestampsResolved(QUAREVIA._ICQGCELEvents_BarsTimestampsResolvedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        // The handler is written into the sink after Advise and before the sink is listed, all
        // while the lock is held.
        tmp_EventSink.m_BarsTimestampsResolvedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one BarsTimestampsResolved handler. The matching sink is removed from the list before
/// Unadvise runs. If Unadvise throws, the sink is already gone from the list while the lock is
/// still released by finally.
/// </summary>
public void remove_BarsTimestampsResolved(QUAREVIA._ICQGCELEvents_BarsTimestampsResolvedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_BarsTimestampsResolvedDelegate != null &&
                    tmp_EventSink.m_BarsTimestampsResolvedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    // For example, with five listed sinks count is 5 and four remain. Only a count
                    // of 1 or less triggers the release.
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a StrategyDefinitionProgress handler through a new sink and a new COM connection
/// recorded in the shared list.
/// </summary>
public void add_StrategyDefinitionProgress(QUAREVIA._ICQGCELEvents_StrategyDefinitionProgressEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        // Advise runs on the connection point held by the provider, which Init or an earlier add
        // made available.
        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_StrategyDefinitionProgressDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one StrategyDefinitionProgress handler. If no sink for it is listed, the loop runs to
/// the end and nothing is unadvised.
/// </summary>
public void remove_StrategyDefinitionProgress(QUAREVIA._ICQGCELEvents_StrategyDefinitionProgressEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_StrategyDefinitionProgressDelegate != null &&
                    tmp_EventSink.m_StrategyDefinitionProgressDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        // Once the wrapper is released it must not be used again, which is why
                        // m_ConnectionPoint is set to null right after.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a TradingSystemInsertNotification handler, subscribing to the source once for this
/// handler alone.
/// </summary>
public void add_TradingSystemInsertNotification(QUAREVIA._ICQGCELEvents_TradingSystemInsertNotificationEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_TradingSystemInsertNotificationDelegate = handler;
        // Adding to the list is the last step, so the list only ever holds sinks that were
        // successfully advised.
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one TradingSystemInsertNotification handler. Sinks for other events in the list are
/// passed over because their field for this event is null.
/// </summary>
public void remove_TradingSystemInsertNotification(QUAREVIA._ICQGCELEvents_TradingSystemInsertNotificationEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_TradingSystemInsertNotificationDelegate != null &&
                    tmp_EventSink.m_TradingSystemInsertNotificationDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a TradingSystemRemoveNotification handler. Each call adds exactly one entry to
/// m_aEventSinkHelpers.
/// </summary>
public void add_TradingSystemRemoveNotification(QUAREVIA._ICQGCELEvents_TradingSystemRemoveNotificationEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_TradingSystemRemoveNotificationDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one TradingSystemRemoveNotification handler. The lock is taken before the list is read,
/// so the null check and the scan see a consistent list.
/// </summary>
public void remove_TradingSystemRemoveNotification(QUAREVIA._ICQGCELEvents_TradingSystemRemoveNotificationEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_TradingSystemRemoveNotificationDelegate != null &&
                    tmp_EventSink.m_TradingSystemRemoveNotificationDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a TradingSystemTradeRelationAddNotification handler with its own sink and cookie.
/// </summary>
public void add_TradingSystemTradeRelationAddNotification(QUAREVIA._ICQGCELEvents_TradingSystemTradeRelationAddNotificationEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_TradingSystemTradeRelationAddNotificationDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one TradingSystemTradeRelationAddNotification handler, ending only the connection whose
/// cookie is stored in the matched sink.
/// </summary>
public void remove_TradingSystemTradeRelationAddNotification(QUAREVIA._ICQGCELEvents_TradingSystemTradeRelationAddNotificationEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_TradingSystemTradeRelationAddNotificationDelegate != null &&
                    tmp_EventSink.m_TradingSystemTradeRelationAddNotificationDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a TradableExchangesResolved handler. The sink stores this delegate, and the COM source
/// calls back into that sink.
/// </summary>
public void add_TradableExchangesResolved(QUAREVIA._ICQGCELEvents_TradableExchangesResolvedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_TradableExchangesResolvedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one TradableExchangesResolved handler. At most one sink is removed per call, even if
/// several hold equal delegates.
/// </summary>
public void remove_TradableExchangesResolved(QUAREVIA._ICQGCELEvents_TradableExchangesResolvedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_TradableExchangesResolvedDelegate != null &&
                    tmp_EventSink.m_TradableExchangesResolvedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a HistoricalSessionsResolved handler through the same lazily initialized connection
/// point shared by all events.
/// </summary>
public void add_HistoricalSessionsResolved(QUAREVIA._ICQGCELEvents_HistoricalSessionsResolvedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_HistoricalSessionsResolvedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one HistoricalSessionsResolved handler. When it was the only remaining subscription of
/// any event, the connection point is released as well.
/// </summary>
public void remove_HistoricalSessionsResolved(QUAREVIA._ICQGCELEvents_HistoricalSessionsResolvedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_HistoricalSessionsResolvedDelegate != null &&
                    tmp_EventSink.m_HistoricalSessionsResolvedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a SummariesStatementResolved handler with a new advised sink appended to the shared
/// list.
/// </summary>
public void add_SummariesStatementResolved(QUAREVIA._ICQGCELEvents_SummariesStatementResolvedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_SummariesStatementResolvedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one SummariesStatementResolved handler. A null list, as before any add, makes the call
/// return immediately.
/// </summary>
public void remove_SummariesStatementResolved(QUAREVIA._ICQGCELEvents_SummariesStatementResolvedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_SummariesStatementResolvedDelegate != null &&
                    tmp_EventSink.m_SummariesStatementResolvedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Attaches a PositionsStatementResolved handler. Its sink stays advised until a matching remove
/// call runs.
/// </summary>
public void add_PositionsStatementResolved(QUAREVIA._ICQGCELEvents_PositionsStatementResolvedEventHandler handler)
{
    _ICQGCELEvents_SinkHelper tmp_EventSink;
    int cookie;
    System.Threading.Monitor.Enter(this);
    try 
    {
    if (m_ConnectionPoint == null)
        Init();
        tmp_EventSink = new _ICQGCELEvents_SinkHelper();
        cookie = 0;

        m_ConnectionPoint.Advise(tmp_EventSink, out cookie);

        tmp_EventSink.m_dwCookie = cookie;
        tmp_EventSink.m_PositionsStatementResolvedDelegate = handler;
        m_aEventSinkHelpers.Add(tmp_EventSink);
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}


/// <summary>
/// Detaches one PositionsStatementResolved handler using the cookie recorded when it was added.
/// </summary>
public void remove_PositionsStatementResolved(QUAREVIA._ICQGCELEvents_PositionsStatementResolvedEventHandler handler)
{
    System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp_ConnectionPoint;
    System.Collections.ArrayList tmp_aEventSinkHelpers;
    _ICQGCELEvents_SinkHelper tmp_EventSink = null;
    int cookie, index, count;
    System.Threading.Monitor.Enter(this);
    try 
    {
        tmp_aEventSinkHelpers = m_aEventSinkHelpers;
        if (tmp_aEventSinkHelpers != null)
        {
            count = tmp_aEventSinkHelpers.Count;
            for (index = 0; index < count; index++)
            {
                tmp_EventSink = (_ICQGCELEvents_SinkHelper)tmp_aEventSinkHelpers[index];
                if (tmp_EventSink.m_PositionsStatementResolvedDelegate != null &&
                    tmp_EventSink.m_PositionsStatementResolvedDelegate.Equals(handler))
                {
                    // Remove it from the helper arrayList
                    tmp_aEventSinkHelpers.RemoveAt(index);

                    tmp_ConnectionPoint = m_ConnectionPoint;
                    tmp_ConnectionPoint.Unadvise(tmp_EventSink.m_dwCookie);
                    if (count <= 1)
                    {
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(tmp_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;;
                    }
                    break;
                }
            }
        }
    }
    finally
    {
        System.Threading.Monitor.Exit(this);
    }
}

#endregion

#region _ICQGCELEvents_Event_ConnectionPoint

// Construction
    public _ICQGCELEvents_EventProvider(object container)
{
    // The explicit cast throws InvalidCastException when the object does not support
    // IConnectionPointContainer, so construction fails instead of storing an unusable container.
    m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) container;
}


/// <summary>
/// Dispose calls GC.SuppressFinalize and nothing else. It takes this object off the finalization
/// queue but leaves listed sinks advised and the connection point held.
/// </summary>
public void Dispose()
{
    System.GC.SuppressFinalize(this);
}

#endregion
}
}
#pragma warning restore 1591
#pragma warning restore CA1416
