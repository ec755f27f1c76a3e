/*
 * COM class behind the instrument collection. It supports enumeration, a Count, and an indexer
 * keyed by the full_name string.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("D9A8CDAE-0A96-44F6-9E76-8CE928CA7B68")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAInstrumentsClass : ICQGInstruments, QUAREVIAInstruments, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 marks the new enumerator. The marshaler wraps it so that foreach works.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Takes a full_name string and returns the matching instrument from the COM object.
        /// </summary>
        public virtual extern QUAREVIAInstrument this[string full_name] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
