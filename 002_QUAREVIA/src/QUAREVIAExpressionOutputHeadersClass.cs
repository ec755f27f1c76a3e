/*
 * COM class behind the output header collection. It adds only enumeration, which is reached
 * through the interfaces it lists.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("F7B810E2-F228-404C-B713-A4A6ADDEB21E")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAExpressionOutputHeadersClass : ICQGExpressionOutputHeaders, QUAREVIAExpressionOutputHeaders, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses DispId -4 for the new enumerator. The marshaler wraps the COM enumerator so that
        /// foreach yields each header.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
