/*
 * COM class behind the instrument property collection. The indexer, Count and enumerator all run
 * in the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("48B661FB-74B2-4A70-B0A4-73F29B6515C0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAInstrumentPropertiesClass : ICQGInstrumentProperties, QUAREVIAInstrumentProperties, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses DispId -4. The marshaler converts the COM enumerator so that foreach yields each
        /// property.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Keyed by an eInstrumentProperty enum value rather than by a position.
        /// </summary>
        public virtual extern QUAREVIAInstrumentProperty this[eInstrumentProperty Type] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
