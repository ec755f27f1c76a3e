/*
 * Binds the trade collection to a COM class whose members all run inside the COM object rather
 * than in managed code. It adds enumeration and lookup by index to the interfaces it lists.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("C70088FE-C3D2-4396-9EBB-ED1DF1B4F2DA")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class CQGGWTradesClass : ICQGGWTrades, CQGGWTrades, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard new-enumerator slot. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator so that foreach works over the trades.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// SpecialName marks this as the getter of an indexed property. The item comes back as an
        /// interface pointer and is wrapped as CQGGWTrade.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CQGGWTrade get_ItemByIndex([In] int index_);
    }
}
