/*
 * Wraps a COM collection created from the Guid below. Its one member lets foreach walk the items,
 * and each call is forwarded to the COM object.
 */
namespace QUAREVIA {

    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("6EAA2509-CB4F-480B-8FD9-DBFB5CE9F6F1")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class QUAREVIABarsTimestampsClass : ICQGBarsTimestamps, QUAREVIABarsTimestamps, System.Collections.IEnumerable {

        /// <summary>
        /// Uses the same enumerator pattern as the other collections: DispId -4 plus the custom
        /// marshaler turn the COM IEnumVARIANT into a .NET IEnumerator.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
