/*
 * Declares the COM interface for an expression, which can be enumerated; through CoClass, `new
 * QUAREVIAExpression()` creates QUAREVIAExpressionClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("1F1DA2AC-2336-4113-A13F-90A24AA23F78")]
    [CoClass(typeof(QUAREVIAExpressionClass))]
    [ComImport]
    public interface QUAREVIAExpression : ICQGExpression, System.Collections.IEnumerable
    {
    }
}
