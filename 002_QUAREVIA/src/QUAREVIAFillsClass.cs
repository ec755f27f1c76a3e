/*
 * COM class behind the fill collection. It enumerates fills and returns one by integer index as a
 * QUAREVIAFill.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ComImport]
    [Guid("9349407B-99C3-4FCD-B5CA-44B83C955849")]
    [ClassInterface(ClassInterfaceType.None)]
    public class QUAREVIAFillsClass : ICQGFills, QUAREVIAFills, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses the new-enumerator DispId -4. The marshaler wraps the COM enumerator so that
        /// foreach works.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Indexed getter under DispId 1. The fill comes back as an interface pointer.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern QUAREVIAFill get_ItemByIndex([In] int index_);
    }
}
