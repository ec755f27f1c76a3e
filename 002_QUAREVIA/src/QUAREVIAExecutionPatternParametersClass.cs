/*
 * COM class for a changeable set of execution pattern parameters. Add creates an entry and Remove
 * deletes one. Count and the indexer read entries back, and GetEnumerator walks them. Every member
 * is extern, so each call crosses into the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("D1FBD6FB-10EC-4735-AB3F-9CE0EA9FE9CB")]
    [ComImport]
    public class QUAREVIAExecutionPatternParametersClass : ICQGExecutionPatternParameters, QUAREVIAExecutionPatternParameters, System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// name_ and value_ cross as BSTRs. value_ is optional, and when it is omitted the declared
        /// default is passed in its place. The new parameter comes back as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern QUAREVIAExecutionPatternParameter Add([In][MarshalAs(UnmanagedType.BStr)] string name_, [In] eExecutionPatternParameterType type_, [In][MarshalAs(UnmanagedType.BStr)][Optional][DefaultParameterValue("")] string value_);
        /// <summary>
        /// index_ is marshaled as a VARIANT, so any boxed value can be passed. How that value is
        /// matched to an entry is decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object index_);
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Like Remove, the indexer takes an object key, and default marshaling sends it as a
        /// VARIANT.
        /// </summary>
        public virtual extern QUAREVIAExecutionPatternParameter this[object index_] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
