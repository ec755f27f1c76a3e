/*
 * Receives instrument event calls from a COM source and forwards each one to a stored managed
 * delegate. An instance holds one delegate field per event and the cookie of its connection. Each
 * event method returns silently when its delegate field is null, so a sink can be advised while
 * holding a handler for only one event.
 */
#pragma warning disable CA1416
#pragma warning disable 1591
namespace QUAREVIA
{
using System.Runtime.InteropServices;

/// <summary>
/// With ClassInterfaceType.None, no class interface is generated, so COM sees the sink only through
/// the event interface it implements. FHidden marks the type as hidden in type library browsers.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class _ICQGCELInstrumentEvents_SinkHelper : _ICQGCELInstrumentEvents
{
    public _ICQGCELInstrumentEvents_InstrumentSubscribedEventHandler        m_InstrumentSubscribedDelegate;
    public _ICQGCELInstrumentEvents_InstrumentChangedEventHandler           m_InstrumentChangedDelegate;
    public _ICQGCELInstrumentEvents_InstrumentDOMChangedEventHandler        m_InstrumentDOMChangedDelegate;
    public _ICQGCELInstrumentEvents_IncorrectSymbolEventHandler             m_IncorrectSymbolDelegate;
    public _ICQGCELInstrumentEvents_CommodityInstrumentsResolvedEventHandler    m_CommodityInstrumentsResolvedDelegate;
    public _ICQGCELInstrumentEvents_InstrumentsGroupResolvedEventHandler    m_InstrumentsGroupResolvedDelegate;
    public _ICQGCELInstrumentEvents_InstrumentsGroupChangedEventHandler     m_InstrumentsGroupChangedDelegate;

    /// <summary>
    /// Holds the cookie from the connection point's Advise for this sink. Unadvise needs it to end
    /// this particular connection.
    /// </summary>
    public int m_dwCookie;

    public void InstrumentSubscribed(string         InstrumentFullName, QUAREVIAInstrument Instrument)
    {
        // Events arrive for every method of the interface, but usually only one delegate is set.
        // The null check turns the other events into no-ops instead of a NullReferenceException.
        if (m_InstrumentSubscribedDelegate == null)
            return;
        m_InstrumentSubscribedDelegate(InstrumentFullName, Instrument);
    }


    public void InstrumentChanged(QUAREVIAInstrument         Instrument, QUAREVIAQuotes Quotes, QUAREVIAInstrumentProperties InstrumentProperties)
    {
        if (m_InstrumentChangedDelegate == null)
            return;
        m_InstrumentChangedDelegate(Instrument, Quotes, InstrumentProperties);
    }


    public void InstrumentDOMChanged(QUAREVIAInstrument		Instrument,  CQGDOMQuotes NewDomQuotes, CQGDOMQuotes OldDomQuotes)
    {
        if (m_InstrumentDOMChangedDelegate == null)
            return;
        m_InstrumentDOMChangedDelegate(Instrument, NewDomQuotes, OldDomQuotes);
    }


    public void IncorrectSymbol(string 		InstrumentFullName )
    {
        if (m_IncorrectSymbolDelegate == null)
            return;
        m_IncorrectSymbolDelegate(InstrumentFullName );
    }


    public void CommodityInstrumentsResolved(string         CommodityName, eInstrumentType Category, QUAREVIACommodityInstruments Instruments)
    {
        if (m_CommodityInstrumentsResolvedDelegate == null)
            return;
        m_CommodityInstrumentsResolvedDelegate(CommodityName, Category, Instruments);
    }


    public void InstrumentsGroupResolved(QUAREVIAInstrumentsGroup         InstrumentGroup, QUAREVIAError Error)
    {
        if (m_InstrumentsGroupResolvedDelegate == null)
            return;
        m_InstrumentsGroupResolvedDelegate(InstrumentGroup, Error);
    }


    public void InstrumentsGroupChanged(eChangeType 		ChangeType,  QUAREVIAInstrumentsGroup InstrumentGroup, QUAREVIAStringCollection InstrumentNames)
    {
        if (m_InstrumentsGroupChangedDelegate == null)
            return;
        m_InstrumentsGroupChangedDelegate(ChangeType, InstrumentGroup, InstrumentNames);
    }


    #region _ICQGCELInstrumentEvents_SinkHelper

    /// <summary>
    /// Being internal, only code in this assembly can create sinks. Every delegate starts null and
    /// the cookie starts at zero until a subscriber fills in one handler and the Advise result.
    /// </summary>
    internal _ICQGCELInstrumentEvents_SinkHelper()
    {
        m_dwCookie                          = 0;
        m_InstrumentSubscribedDelegate = null;
        m_InstrumentChangedDelegate    = null;
        m_InstrumentDOMChangedDelegate = null;
        m_IncorrectSymbolDelegate      = null;
        m_CommodityInstrumentsResolvedDelegate = null;
        m_InstrumentsGroupResolvedDelegate     = null;
        m_InstrumentsGroupChangedDelegate      = null;
    }

    #endregion
}
}
#pragma warning restore 1591
#pragma warning restore CA1416
