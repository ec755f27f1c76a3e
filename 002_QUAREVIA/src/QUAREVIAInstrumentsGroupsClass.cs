/*
 * COM class behind the instrument group collection. Its only added member enumerates the groups.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("D510415B-7136-40CD-811A-D6BAEABDA143")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAInstrumentsGroupsClass : ICQGInstrumentsGroups, QUAREVIAInstrumentsGroups, System.Collections.IEnumerable
    {
        /// <summary>
        /// Uses DispId -4. The custom marshaler turns IEnumVARIANT into an IEnumerator for foreach.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
