/*
 * Declares the COM interface for a collection of trades; through CoClass, `new CQGGWTrades()`
 * creates a CQGGWTradesClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("6F1E23DD-2F22-45B2-B85B-1365C10EE730")]
    [CoClass(typeof(CQGGWTradesClass))]
    [ComImport]
    public interface CQGGWTrades : ICQGGWTrades, System.Collections.IEnumerable
    {
    }
}
