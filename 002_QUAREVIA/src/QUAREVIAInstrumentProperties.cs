/*
 * Declares the COM interface for an instrument's property collection. It adds lookup by
 * eInstrumentProperty value, a Count and enumeration.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAInstrumentPropertiesClass))]
    [Guid("335E676E-B1E4-46C6-8059-20B5947DB59C")]
    [ComImport]
    public interface QUAREVIAInstrumentProperties : ICQGInstrumentProperties, System.Collections.IEnumerable
    {
        QUAREVIAInstrumentProperty this[eInstrumentProperty Type] { get; }
        int Count { get; }
    }
}
