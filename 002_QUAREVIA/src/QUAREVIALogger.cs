/*
 * Declares the COM logger interface; through CoClass, `new QUAREVIALogger()` creates
 * QUAREVIALoggerClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("A0FE9588-7AED-451A-8F59-A9AE98006E79")]
    [CoClass(typeof(QUAREVIALoggerClass))]
    [ComImport]
    public interface QUAREVIALogger : ICQGLogger
    {
    }
}
