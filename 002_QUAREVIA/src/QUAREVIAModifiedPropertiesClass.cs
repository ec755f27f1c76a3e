/*
 * COM class behind the modified property collection. It enumerates the entries and returns one by
 * integer index as a QUAREVIAModifiedProperty.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("732978F6-82D6-4F7A-B740-2BB8DCD9AEB5")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAModifiedPropertiesClass : ICQGModifiedProperties, QUAREVIAModifiedProperties, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses DispId -4. The custom marshaler turns IEnumVARIANT into an IEnumerator.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Indexed getter under DispId 2. The entry comes back as an interface pointer.
        /// </summary>
        [DispId(2)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern QUAREVIAModifiedProperty get_ItemByIndex([In] int index_);
    }
}
