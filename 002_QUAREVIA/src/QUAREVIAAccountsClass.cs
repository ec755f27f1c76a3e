/*
 * Wraps a COM account collection that supports foreach, lookup by an FCM id pair, by index or
 * through an int indexer, plus Add and a read-only Count. Each of these is served by the COM
 * object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace QUAREVIA
{
	[ComImport, Guid("F70BEB3E-423E-427C-A2C5-E60EFCD6CA04"), ClassInterface(ClassInterfaceType.None)]
	public class QUAREVIAAccountsClass : ICQGAccounts, QUAREVIAAccounts, IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		extern public virtual IEnumerator GetEnumerator();
		/// <summary>
		/// SpecialName with the get_ prefix makes this a parameterized property accessor. The
		/// string goes over as a BSTR and the account comes back as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern public virtual QUAREVIAAccount get_ItemByFCM([In, MarshalAs(UnmanagedType.BStr)] string fcm_account_id, [In]int fcm_id);
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(3)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern public virtual QUAREVIAAccount get_ItemByIndex([In]int index_);
		/// <summary>
		/// The account is handed to the COM collection as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
		extern public virtual void Add([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account);
		extern public virtual int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// This indexer takes an int like get_ItemByIndex but is a separate member, and its
		/// parameter is named gw_account_id rather than index_.
		/// </summary>
		extern public virtual QUAREVIAAccount this[int gw_account_id] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
	}
}
