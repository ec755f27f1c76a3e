/*
 * Declares the COM interface for an instrument collection. It adds a Count and lookup of an
 * instrument by its full name.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAInstrumentsClass))]
    [ComImport]
    [Guid("A0EA4615-B273-4EFF-9B99-54BB923D0207")]
    public interface QUAREVIAInstruments : ICQGInstruments, System.Collections.IEnumerable
    {
        int Count { get; }
        QUAREVIAInstrument this[string full_name] { get; }
    }
}
