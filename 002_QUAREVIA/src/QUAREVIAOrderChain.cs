/*
 * Declares the COM interface for an order chain; through CoClass, `new QUAREVIAOrderChain()`
 * creates QUAREVIAOrderChainClass.
 */
using System;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("4ECF0687-6834-4F9F-84C2-DBB3DBC0A25E")]
    [CoClass(typeof(QUAREVIAOrderChainClass))]
    [ComImport]
    public interface QUAREVIAOrderChain : ICQGOrderChain
    {
    }
}
