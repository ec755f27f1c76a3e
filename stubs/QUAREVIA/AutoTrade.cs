// Stand-in for the platform's API engine: what a program that trades on a trading system's records
// asks for besides the system itself: its symbol resolved by name (NewInstrument), and the state
// and original id of the orders it places.
namespace QUAREVIA
{
	public partial interface QUAREVIAOrder
	{
		string OriginalOrderID { get; }
		eOrderState State { get; }
	}

	public partial class CQGCELClass
	{
		/// <summary>Subscribes the symbol as SubscribeNewInstrument does, answering with InstrumentResolved.</summary>
		public void NewInstrument(string symbol_) => SubscribeNewInstrument(new InstrumentRequest { Symbol = symbol_ });
	}

	internal sealed partial class Order
	{
		/// <summary>The gateway's id of the order as placed (no modify gives it another here).</summary>
		public string OriginalOrderID => GWOrderID;

		public eOrderState State => GWStatus switch
		{
			eOrderStatus.osLocalPlacePending or eOrderStatus.osPlacePending => eOrderState.osInTransit,
			eOrderStatus.osFilled or eOrderStatus.osCanceled or eOrderStatus.osRejected or eOrderStatus.osFailed or eOrderStatus.osExpired => eOrderState.osCompleted,
			_ => eOrderState.osActive
		};
	}
}
