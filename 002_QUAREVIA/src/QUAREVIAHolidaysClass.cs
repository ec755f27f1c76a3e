/*
 * COM class behind the holiday collection. Its only added member enumerates the entries.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("3A6D25E0-5295-4D58-8E88-C8D4154232CD")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class QUAREVIAHolidaysClass : ICQGHolidays, QUAREVIAHolidays, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 marks the enumerator. The marshaler turns IEnumVARIANT into an IEnumerator for
        /// foreach.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
