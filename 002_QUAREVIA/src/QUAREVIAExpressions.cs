/*
 * Declares the COM interface for an expression collection; through CoClass, `new
 * QUAREVIAExpressions()` creates QUAREVIAExpressionsClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("BAE7E302-9E16-41D3-9822-FC8CAE6A1138")]
    [CoClass(typeof(QUAREVIAExpressionsClass))]
    [ComImport]
    public interface QUAREVIAExpressions : ICQGExpressions, System.Collections.IEnumerable
    {
    }
}
