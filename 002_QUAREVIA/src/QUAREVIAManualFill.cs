/*
 * Declares the COM interface for one manual fill; through CoClass, `new QUAREVIAManualFill()`
 * creates QUAREVIAManualFillClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAManualFillClass))]
    [ComImport]
    [Guid("240A53BB-3151-43FE-A4DB-89E699FC4441")]
    public interface QUAREVIAManualFill : ICQGManualFill
    {
    }
}
