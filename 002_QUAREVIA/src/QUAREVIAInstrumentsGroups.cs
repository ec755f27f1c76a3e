/*
 * Declares the COM interface for a collection of instrument groups; through CoClass, `new
 * QUAREVIAInstrumentsGroups()` creates the matching class.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAInstrumentsGroupsClass))]
    [Guid("8BA4F07A-F61E-432E-8D02-A828B98E4FF2")]
    [ComImport]
    public interface QUAREVIAInstrumentsGroups : ICQGInstrumentsGroups, System.Collections.IEnumerable
    {
    }
}
