/*
 * Declares the COM interface for one instrument. It adds read-only access to the instrument's
 * name, its property, quote and session collections, bid and ask depth quotes, and its
 * subscription levels, BBA type and DOM status.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAInstrumentClass))]
    [ComImport]
    [Guid("A4608F9D-31C1-4681-A911-4F10C6EF37D8")]
    public interface QUAREVIAInstrument : ICQGInstrument
    {
        string FullName { get; }
        QUAREVIAInstrumentProperties Properties { get; }
        QUAREVIAQuotes Quotes { get; }
        QUAREVIASessions Sessions { get; }
        CQGDOMQuotes DOMAsks { get; }
        CQGDOMQuotes DOMBids { get; }
        ePropertySubscriptionLevel PropertyLevel { get; }
        eQuoteSubscriptionLevel QuoteLevel { get; }
        eDOMandBBAType BBAType { get; }
        bool DOMStatus { get; }
    }
}
