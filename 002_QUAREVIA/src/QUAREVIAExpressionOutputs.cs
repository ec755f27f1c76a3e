/*
 * Declares the COM interface for expression outputs; through CoClass, `new
 * QUAREVIAExpressionOutputs()` creates QUAREVIAExpressionOutputsClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("2E75B6ED-94EA-4AA5-87AC-46C4B9D93483")]
    [CoClass(typeof(QUAREVIAExpressionOutputsClass))]
    [ComImport]
    public interface QUAREVIAExpressionOutputs : ICQGExpressionOutputs, System.Collections.IEnumerable
    {
    }
}
