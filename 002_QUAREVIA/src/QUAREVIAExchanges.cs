/*
 * Declares the COM interface for an exchange collection; through CoClass, `new
 * QUAREVIAExchanges()` creates QUAREVIAExchangesClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAExchangesClass))]
    [Guid("B5FC5E3F-9535-4ADB-8369-B7BAE81FE119")]
    [ComImport]
    public interface QUAREVIAExchanges : ICQGExchanges, System.Collections.IEnumerable
    {
    }
}
