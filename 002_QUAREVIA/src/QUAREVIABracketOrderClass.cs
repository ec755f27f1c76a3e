/*
 * Wraps a COM class created from the Guid below. Both of its methods are extern, take no arguments
 * and run in the COM object.
 */
namespace QUAREVIA {

    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("72C74F6D-17F6-4565-BF83-294923681929")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class QUAREVIABracketOrderClass : ICQGBracketOrder, QUAREVIABracketOrder {

        /// <summary>
        /// There is no return value, so a failure reported by the COM side surfaces only as an
        /// exception from this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern void Place();
        
        /// <summary>
        /// Has the same calling shape as Place and is dispatched as member 5.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern void Cancel();
    }
}
