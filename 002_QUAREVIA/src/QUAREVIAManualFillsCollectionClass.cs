/*
 * COM class for the outer level of a two-level structure. Each item is a QUAREVIAManualFills set,
 * and each of those holds QUAREVIAManualFill entries.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [Guid("1DE09D9A-2FB9-4B73-A2F4-6D61EB2A7FDD")]
    public class QUAREVIAManualFillsCollectionClass : ICQGManualFillsCollection, QUAREVIAManualFillsCollection, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 marks the enumerator. The marshaler converts it so that foreach yields each
        /// inner set.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Indexed getter that returns an inner QUAREVIAManualFills set as an interface pointer.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern QUAREVIAManualFills get_ItemByIndex([In] int index_);
    }
}
