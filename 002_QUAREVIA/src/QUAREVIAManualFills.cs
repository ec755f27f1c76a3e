/*
 * Declares the COM interface for a manual fill collection; through CoClass, `new
 * QUAREVIAManualFills()` creates QUAREVIAManualFillsClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("5C45AAAC-DEB3-4B27-9266-BE63F116E84A")]
    [CoClass(typeof(QUAREVIAManualFillsClass))]
    [ComImport]
    public interface QUAREVIAManualFills : ICQGManualFills, System.Collections.IEnumerable
    {
    }
}
