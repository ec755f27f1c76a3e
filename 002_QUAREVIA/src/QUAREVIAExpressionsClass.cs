/*
 * COM class behind the expression collection. It supports enumeration and lookup of a single
 * QUAREVIAExpression by a string id.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("ECDC5571-2F6C-45C8-A405-B08A4944D20B")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAExpressionsClass : ICQGExpressions, QUAREVIAExpressions, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses DispId -4. The marshaler converts the COM enumerator so that foreach yields each
        /// expression.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Indexed getter keyed by a BSTR id instead of a position. The expression comes back as an
        /// interface pointer.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        public virtual extern QUAREVIAExpression get_ItemById([In][MarshalAs(UnmanagedType.BStr)] string id_);
    }
}
