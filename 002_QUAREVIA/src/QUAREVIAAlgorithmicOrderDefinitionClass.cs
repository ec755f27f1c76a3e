/*
 * Wraps a COM class created from the Guid below. Its one method is extern, so each call runs in
 * the COM object.
 */
namespace QUAREVIA {

    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("905CE542-D44C-47DD-89AA-69E3CEC91E2F")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class QUAREVIAAlgorithmicOrderDefinitionClass : ICQGAlgorithmicOrderDefinition, QUAREVIAAlgorithmicOrderDefinition {

        /// <summary>
        /// The string crosses to COM as a BSTR, the COM string type, and the trailing underscore in
        /// the name is part of the member as declared.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern void AddValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string value_);
    }
}
