/*
 * Declares the COM interface for an expression request; through CoClass, `new
 * QUAREVIAExpressionRequest()` creates QUAREVIAExpressionRequestClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAExpressionRequestClass))]
    [Guid("22DDC392-1FD3-4796-821F-C01451951AFD")]
    [ComImport]
    public interface QUAREVIAExpressionRequest : ICQGExpressionRequest
    {
    }
}
