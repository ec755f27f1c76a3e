/*
 * Wraps a COM collection created from the Guid below. Its one member here is an extern enumerator,
 * so foreach works on it.
 */
namespace QUAREVIA {

    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("6036AFA0-EC13-47BD-9948-A287B55737E6")]
    public class QUAREVIAAlgorithmicOrderPropertiesClass : ICQGAlgorithmicOrderProperties, QUAREVIAAlgorithmicOrderProperties, System.Collections.IEnumerable {

        /// <summary>
        /// DispId -4 marks the COM new-enumerator member. The custom marshaler adapts the returned
        /// IEnumVARIANT to IEnumerator, and items arrive typed as object and need casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
