/*
 * Declares the COM interface for a fill collection; through CoClass, `new QUAREVIAFills()` creates
 * QUAREVIAFillsClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("583C7323-C1A4-43DE-9151-F82B7AF46951")]
    [CoClass(typeof(QUAREVIAFillsClass))]
    [ComImport]
    public interface QUAREVIAFills : ICQGFills, System.Collections.IEnumerable
    {
    }
}
