/*
 * COM class for an order chain, whose one added method hands an order to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ComImport]
    [Guid("DB733F5C-DE9E-40AE-92DD-DBA2889EE012")]
    [ClassInterface(ClassInterfaceType.None)]
    public class QUAREVIAOrderChainClass : ICQGOrderChain, QUAREVIAOrderChain
    {
        /// <summary>
        /// The order is passed as a COM interface pointer.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddOrder([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrder quarevia_order);
    }
}
