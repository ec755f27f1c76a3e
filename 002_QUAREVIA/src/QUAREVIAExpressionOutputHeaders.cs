/*
 * Declares the COM interface for expression output headers; through CoClass, `new
 * QUAREVIAExpressionOutputHeaders()` creates the matching class.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("5718F523-1DED-47CF-ADBB-EF873752A13B")]
    [CoClass(typeof(QUAREVIAExpressionOutputHeadersClass))]
    [ComImport]
    public interface QUAREVIAExpressionOutputHeaders : ICQGExpressionOutputHeaders, System.Collections.IEnumerable
    {
    }
}
