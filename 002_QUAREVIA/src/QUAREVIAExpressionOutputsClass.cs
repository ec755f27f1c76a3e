/*
 * COM class behind the expression output collection. Its only added member enumerates the outputs
 * through the standard COM enumerator.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [Guid("18CE07FE-67CA-4348-B4A1-0D19AF4DAAE8")]
    public class QUAREVIAExpressionOutputsClass : ICQGExpressionOutputs, QUAREVIAExpressionOutputs, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the new-enumerator slot. The custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
