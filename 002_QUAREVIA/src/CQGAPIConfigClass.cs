/*
 * Declares a managed wrapper for a COM configuration object with no managed state of its own.
 * Every setting and both server-list methods forward straight to the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace QUAREVIA
{
	/// <summary>
	/// Because the class is ComImport, new creates the COM object by this Guid, and
	/// ClassInterfaceType.None exposes it only through the interfaces it lists.
	/// </summary>
	[ComImport, Guid("64D1FC37-95C8-43F0-BDC3-7F6C79E60C93"), ClassInterface(ClassInterfaceType.None)]
	public class CQGAPIConfigClass : ICQGAPIConfig, CQGAPIConfig
	{
		/// <summary>
		/// The address is sent as a BSTR, and dispatch ids 31 and 32 bind this method and the clear
		/// method to their COM members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(31)]
		extern public virtual void AddRemoteOpenAPIServer([MarshalAs(UnmanagedType.BStr), In] string server_address);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(32)]
		extern public virtual void ClearRemoteOpenAPIServers();
		/// <summary>
		/// No field backs these accessors, so every get or set is a call into the COM object, and a
		/// read returns whatever that object holds at that moment.
		/// </summary>
		extern public virtual bool CollectionsThrowException { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual bool GatewayEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual bool IncludeOrderTransactions { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual bool NewInstrumentMode { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual eReadyStatusCheck ReadyStatusCheck { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual eTimeZone TimeZoneCode { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual bool UseOrderSide { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual ePositionSubscriptionLevel DefPositionSubscriptionLevel { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		extern public virtual bool FireEventOnChangedPrices { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
	}
}
