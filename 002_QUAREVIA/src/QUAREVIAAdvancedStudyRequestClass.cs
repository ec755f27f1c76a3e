/*
 * Wraps a COM class so managed code can create it with new, which has the runtime instantiate the
 * object registered under the Guid below. Both methods are extern and run in the COM object.
 * ClassInterfaceType.None means no class interface is generated, so callers reach it only through
 * the interfaces it lists.
 */
namespace QUAREVIA {

    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("E4ADAEF6-5DA5-4D19-8CE2-641D4E8525CD")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class QUAREVIAAdvancedStudyRequestClass : ICQGAdvancedStudyRequest, QUAREVIAAdvancedStudyRequest {
        
        /// <summary>
        /// The key crosses as a VARIANT (UnmanagedType.Struct), so its type is checked only by the
        /// COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        public virtual extern void IncludeCurve([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object curve_key);
        
        /// <summary>
        /// Passes the key the same way as IncludeCurve, and the bool answer comes back from the COM
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        public virtual extern bool IsCurveIncluded([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object curve_key);
    }
}
