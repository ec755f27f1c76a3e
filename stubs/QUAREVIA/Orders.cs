// Stand-in for the platform's API engine: orders. CreateOrder makes an order of an account for an
// instrument; Place sends it through the states that the order server reports, each change with
// OrderChanged: in transit, then working, a market order filled at the instrument's price, an
// order for no lots rejected.
using System;
using System.Collections.Generic;

namespace QUAREVIA
{
	public partial interface QUAREVIAOrder : ICQGOrder
	{
		string GWOrderID { get; }
		eOrderStatus GWStatus { get; }
		QUAREVIAAccount Account { get; }
		QUAREVIAInstrument Instrument { get; }
		string InstrumentName { get; }
		eOrderType Type { get; }
		eOrderSide Side { get; }
		int Quantity { get; }
		int FilledQuantity { get; }
		double LimitPrice { get; }
		double StopPrice { get; }
		DateTime PlaceTime { get; }
		string UEName { get; }
		string GUID { get; }
	}

	public partial class CQGCELClass
	{
		/// <summary>Every order the order server reports for the trader, in the order placed.</summary>
		private readonly List<Order> m_Orders = new List<Order>();

		/// <summary>
		/// A new order, not yet placed. With UseOrderSide off the sign of the quantity gives the
		/// side (a negative quantity sells).
		/// </summary>
		public QUAREVIAOrder CreateOrder(eOrderType order_type, QUAREVIAInstrument quarevia_instrument, QUAREVIAAccount quarevia_account, int order_quantity, eOrderSide order_side, double limit_price, double stop_price, string ue_name_part)
		{
			eOrderSide side = m_Config.UseOrderSide ? order_side : order_quantity < 0 ? eOrderSide.osdSell : eOrderSide.osdBuy;
			return new Order(this, quarevia_account, quarevia_instrument.FullName, order_type, side, Math.Abs(order_quantity), limit_price, stop_price, ue_name_part) { Instrument = quarevia_instrument };
		}

		/// <summary>
		/// Sends the order: it is in transit at once; the order server then rejects an order for
		/// no lots, fills a market order and keeps any other working.
		/// </summary>
		internal void Place(Order order)
		{
			order.GWOrderID = (1000001 + m_Orders.Count).ToString();
			order.PlaceTime = LineTimeNow();
			m_Orders.Add(order);
			order.GWStatus = eOrderStatus.osPlacePending;
			Raise(() => OrderChanged?.Invoke(eChangeType.ctAdded, order, null, null, null));
			Raise(() =>
			{
				QUAREVIAError error = null;
				if (order.Quantity == 0)
				{
					error = new Error(OrderRejectedCode, "Order rejected: the quantity must be positive.");
					order.GWStatus = eOrderStatus.osRejected;
				}
				else if (order.Type == eOrderType.otMarket)
				{
					order.FilledQuantity = order.Quantity;
					order.GWStatus = eOrderStatus.osFilled;
				}
				else
					order.GWStatus = eOrderStatus.osPending;
				OrderChanged?.Invoke(eChangeType.ctChanged, order, null, null, error);
			});
		}

		/// <summary>The code of the error the order server answers a rejected order with.</summary>
		internal const int OrderRejectedCode = 3;
	}

	/// <summary>An order; the quantities are signed, negative for a sell.</summary>
	internal sealed partial class Order : QUAREVIAOrder
	{
		private readonly CQGCELClass m_Engine;
		private int m_Lots;

		internal Order(CQGCELClass engine, QUAREVIAAccount account, string instrumentName, eOrderType type, eOrderSide side, int lots, double limitPrice, double stopPrice, string ueName)
		{
			m_Engine = engine;
			Account = account;
			InstrumentName = instrumentName;
			Type = type;
			Side = side;
			m_Lots = lots;
			LimitPrice = type == eOrderType.otLimit || type == eOrderType.otStopLimit ? limitPrice : CQGCELClass.InvalidDouble;
			StopPrice = type == eOrderType.otStop || type == eOrderType.otStopLimit ? stopPrice : CQGCELClass.InvalidDouble;
			UEName = ueName;
		}

		public string GWOrderID { get; internal set; } = "";
		public eOrderStatus GWStatus { get; internal set; } = eOrderStatus.osLocalPlacePending;
		public QUAREVIAAccount Account { get; }
		public QUAREVIAInstrument Instrument { get; internal set; }
		public string InstrumentName { get; }
		public eOrderType Type { get; }
		public eOrderSide Side { get; }
		public int Quantity => Side == eOrderSide.osdSell ? -m_Lots : m_Lots;
		public int FilledQuantity { get; internal set; }
		public double LimitPrice { get; internal set; }
		public double StopPrice { get; internal set; }
		public DateTime PlaceTime { get; internal set; } = CQGCELClass.InvalidDate;
		public string UEName { get; }
		public string GUID { get; } = Guid.NewGuid().ToString("B");

		public void Place() => m_Engine.Place(this);
		public void Cancel() => throw new NotSupportedException();
		public void Activate() => throw new NotSupportedException();
		public void SendCareOrderAck() => throw new NotSupportedException();
		public void Park(DateTime until_) => throw new NotSupportedException();
	}
}
