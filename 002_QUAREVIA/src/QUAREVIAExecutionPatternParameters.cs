/*
 * Declares the COM interface for execution pattern parameters; through CoClass, `new
 * QUAREVIAExecutionPatternParameters()` creates the matching class.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("6B0EDA7C-5432-4C8A-986A-9E6A39985340")]
    [CoClass(typeof(QUAREVIAExecutionPatternParametersClass))]
    [ComImport]
    public interface QUAREVIAExecutionPatternParameters : ICQGExecutionPatternParameters, System.Collections.IEnumerable
    {
    }
}
