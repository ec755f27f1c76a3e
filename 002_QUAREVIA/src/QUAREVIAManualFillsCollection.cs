/*
 * Declares the COM interface for a collection whose items are manual fill sets; through CoClass,
 * `new QUAREVIAManualFillsCollection()` creates the matching class.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAManualFillsCollectionClass))]
    [Guid("E72A4A80-F241-44E3-9FBC-A09617980531")]
    [ComImport]
    public interface QUAREVIAManualFillsCollection : ICQGManualFillsCollection, System.Collections.IEnumerable
    {
    }
}
