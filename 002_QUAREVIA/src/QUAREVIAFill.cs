/*
 * Declares the COM interface for a single fill. It adds read-only identity, status and timestamp
 * properties, and through CoClass, `new QUAREVIAFill()` creates QUAREVIAFillClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAFillClass))]
    [Guid("3C1117B6-C789-44F5-80AA-982362291A69")]
    [ComImport]
    public interface QUAREVIAFill : ICQGFill
    {
        string Id { get; }
        string RefFillId { get; }
        eFillStatus Status { get; }
        DateTime ServerTimestamp { get; }
        DateTime Timestamp { get; }
    }
}
