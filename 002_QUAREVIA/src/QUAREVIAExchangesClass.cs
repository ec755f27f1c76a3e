/*
 * COM class behind the exchange collection. With ClassInterfaceType.None, callers reach it only
 * through the interfaces it lists, and its one added member enumerates the exchanges.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("59BB3D1B-FD5F-4FF7-A090-6B538B42A270")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAExchangesClass : ICQGExchanges, QUAREVIAExchanges, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses the new-enumerator DispId -4. The marshaler converts the COM enumerator so that
        /// foreach yields each exchange.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
