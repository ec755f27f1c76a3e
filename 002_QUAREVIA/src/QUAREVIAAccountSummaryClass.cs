/*
 * Wraps a COM account summary whose ten methods each return a double for a day_ index, asking the
 * COM object on every call.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace QUAREVIA
{
	[ComImport, Guid("B6A295C6-DAA4-4276-8BAB-413DE091051A"), ClassInterface(ClassInterfaceType.None)]
	public class QUAREVIAAccountSummaryClass : ICQGAccountSummary, QUAREVIAAccountSummary
	{
		/// <summary>
		/// Calls made through this class that omit day_ pass 0 here and for MVO, OTE, NLV and UPL.
		/// Defaults are fixed at compile time from the static type, so calls made through an
		/// interface use that interface's defaults instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
		extern public virtual double Balance([In]int day_ = 0);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
		extern public virtual double MVO([In]int day_ = 0);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
		extern public virtual double OTE([In]int day_ = 0);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
		extern public virtual double NLV([In]int day_ = 0);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
		extern public virtual double UPL([In]int day_ = 0);
		/// <summary>
		/// From here through ProfitLoss, an omitted day_ is 1 rather than 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
		extern public virtual double CashExcess([In]int day_ = 1);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
		extern public virtual double InitialMargin([In]int day_ = 1);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
		extern public virtual double MaintenanceMargin([In]int day_ = 1);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
		extern public virtual double Collaterals([In]int day_ = 1);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
		extern public virtual double ProfitLoss([In]int day_ = 1);
	}
}
