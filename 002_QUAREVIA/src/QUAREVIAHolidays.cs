/*
 * Declares the COM interface for a holiday collection; through CoClass, `new QUAREVIAHolidays()`
 * creates QUAREVIAHolidaysClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("552AC4B0-F98D-41D9-A934-D852DA52DBEA")]
    [CoClass(typeof(QUAREVIAHolidaysClass))]
    [ComImport]
    public interface QUAREVIAHolidays : ICQGHolidays, System.Collections.IEnumerable
    {
    }
}
