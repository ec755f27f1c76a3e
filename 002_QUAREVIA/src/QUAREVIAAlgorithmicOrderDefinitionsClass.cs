/*
 * Wraps a COM collection created from the Guid below, so it can be walked with foreach and added
 * to. Add takes the same interface type that CreateDefinition returns, so an item made by one can
 * be passed to the other. Every member is extern and runs in the COM object.
 */
namespace QUAREVIA {

    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("4247BE9F-A23D-4F28-BAF4-3CBB42BDB8CC")]
    public class QUAREVIAAlgorithmicOrderDefinitionsClass : ICQGAlgorithmicOrderDefinitions, QUAREVIAAlgorithmicOrderDefinitions, System.Collections.IEnumerable {

        /// <summary>
        /// DispId -4 is the standard COM ID for a new enumerator. The custom marshaler turns the
        /// IEnumVARIANT the COM side returns into an IEnumerator, which is what lets foreach work
        /// on this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The result comes back as a COM interface pointer typed as the definition interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern QUAREVIAAlgorithmicOrderDefinition CreateDefinition();
        
        /// <summary>
        /// Takes the definition as an interface pointer, so any object implementing that interface
        /// can be passed, including one from CreateDefinition.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] QUAREVIAAlgorithmicOrderDefinition definition_);
    }
}
