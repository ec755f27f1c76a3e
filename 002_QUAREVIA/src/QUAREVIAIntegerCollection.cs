/*
 * Declares the COM interface for a collection of integers; through CoClass, `new
 * QUAREVIAIntegerCollection()` creates the matching class.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [CoClass(typeof(QUAREVIAIntegerCollectionClass))]
    [Guid("FFAD2B53-3336-4274-B9FB-B58B1A43B033")]
    [ComImport]
    public interface QUAREVIAIntegerCollection : ICQGIntegerCollection, System.Collections.IEnumerable
    {
    }
}
