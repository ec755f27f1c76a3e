/*
 * COM class behind the integer collection. It adds enumeration through the standard COM
 * enumerator.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("F182A728-05BF-4C93-B5EA-728B5C3D178F")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    public class QUAREVIAIntegerCollectionClass : ICQGIntegerCollection, QUAREVIAIntegerCollection, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 marks the enumerator. The marshaler converts it so that foreach yields each
        /// value.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
