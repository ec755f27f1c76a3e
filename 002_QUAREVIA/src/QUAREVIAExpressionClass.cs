/*
 * COM class for an expression. It adds enumeration, a named Tag property that holds VARIANT
 * values, and a lookup that maps a date to an integer index.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("7376EED4-9A1C-4C4C-81FE-7F174FC4FAE9")]
    [ComImport]
    public class QUAREVIAExpressionClass : ICQGExpression, QUAREVIAExpression, System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Getter of the indexed Tag property, sharing DispId 7 with set_Tag. tag_name goes across
        /// as a BSTR, and the value comes back as a VARIANT surfaced as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_Tag([In][MarshalAs(UnmanagedType.BStr)] string tag_name);
        /// <summary>
        /// Setter paired with get_Tag under the same DispId 7. pVal is sent as a VARIANT, so any
        /// boxed value fits.
        /// </summary>
        [SpecialName]
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Tag([In][MarshalAs(UnmanagedType.BStr)] string tag_name, [In][MarshalAs(UnmanagedType.Struct)] object pVal);
        /// <summary>
        /// Sends a DateTime to the COM object and returns the int it computes for that date.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int IndexForDate([In] DateTime date_);
    }
}
