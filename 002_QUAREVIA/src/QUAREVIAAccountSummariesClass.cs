/*
 * Wraps a COM collection of account summaries whose only member is the enumerator that foreach
 * uses.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace QUAREVIA
{
	[ComImport, Guid("0C7AA3F2-EAC6-4C20-82D2-E7EA30167C8D"), ClassInterface(ClassInterfaceType.None)]
	public class QUAREVIAAccountSummariesClass : ICQGAccountSummaries, QUAREVIAAccountSummaries, IEnumerable
	{
		/// <summary>
		/// Dispatch id -4 is the standard COM new-enum id, and the custom marshaler turns the
		/// returned IEnumVARIANT into an IEnumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		extern public virtual IEnumerator GetEnumerator();
	}
}
