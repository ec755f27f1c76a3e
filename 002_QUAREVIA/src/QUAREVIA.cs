/*
 * Declares managed views of two COM interfaces, so that calls on them go through the runtime's COM
 * interop to the native object, and it silences the missing-XML-doc warning over these members.
 * One interface is an enumerable collection and the other exposes two parameterless actions.
 */
#pragma warning disable 1591

namespace QUAREVIA
{
    /// <summary>
    /// Without an interface-type attribute this COM interface is treated as dual, so member order
    /// fixes the native slots and reordering members would call the wrong method.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("2A11E86F-5EC5-4226-9DBB-52AAC1FBA6BA")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4176)))]
    public interface ICQGBarsTimestamps : System.Collections.IEnumerable
    {
        /// <summary>
        /// Dispatch id -4 is the COM new-enumerator convention; the custom marshaler wraps the
        /// returned native enumerator as a .NET IEnumerator, which lets foreach work.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The GUID must match the native interface identifier, or the cast from a COM object to this
    /// interface fails.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4176)))]
    [global::System.Runtime.InteropServices.GuidAttribute("0774BC5E-54D6-4F25-B5C2-3042ECFCD198")]
    public interface ICQGBracketOrder
    {
        /// <summary>
        /// The runtime forwards the call to the COM object, and a failing native result surfaces as
        /// an exception.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        void Place();

        /// <summary>
        /// Dispatch ids 4 and 5 must match the native type library for late-bound callers to reach
        /// these methods.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        void Cancel();
    }
}
#pragma warning restore 1591
