/*
 * Declares the COM interface for a collection of modified properties; through CoClass, `new
 * QUAREVIAModifiedProperties()` creates the matching class.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAModifiedPropertiesClass))]
    [ComImport]
    [Guid("94657010-EC5F-440E-B5FC-BDBFED461FF6")]
    public interface QUAREVIAModifiedProperties : ICQGModifiedProperties, System.Collections.IEnumerable
    {
    }
}
