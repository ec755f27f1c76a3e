/*
 * COM class behind a set of manual fills. It enumerates them and returns one by integer index.
 * This set is itself an item of QUAREVIAManualFillsCollection.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("ADFF59C0-CE82-4119-B91E-6B2238FE46E0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAManualFillsClass : ICQGManualFills, QUAREVIAManualFills, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses DispId -4. The marshaler wraps the COM enumerator so that foreach works.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Indexed getter under DispId 2. It returns a single QUAREVIAManualFill as an interface
        /// pointer.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern QUAREVIAManualFill get_ItemByIndex([In] int index_);
    }
}
