/*
 * COM class for the logger, whose one added method passes text and a severity to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("A4FD55DF-B7BF-4C6E-8023-0B0B343BAE3E")]
    [ComImport]
    public class QUAREVIALoggerClass : ICQGLogger, QUAREVIALogger
    {
        /// <summary>
        /// content_ is sent as a BSTR. When severity_ is omitted, it defaults to
        /// eLogSeverity.lsInfo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Log([In][MarshalAs(UnmanagedType.BStr)] string content_, [In][Optional][DefaultParameterValue(eLogSeverity.lsInfo)] eLogSeverity severity_);
    }
}
