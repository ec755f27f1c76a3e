// Stand-in for the platform's API engine: orders. CreateOrder makes an order of an account for an
// instrument; Place sends it through the states that the order server reports, each change with
// OrderChanged: in transit, then working, a market order filled at the instrument's price, an
// order for no lots or without a price that its type needs rejected. The order keeps every change
// as a transaction (the properties it changed) and every fill with its gateway trades.
using System;
using System.Collections.Generic;
using System.Linq;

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
		QUAREVIAOrderProperties Properties { get; }
		QUAREVIATransactions Transactions { get; }
		QUAREVIAFills Fills { get; }
	}

	public partial interface QUAREVIAOrderProperties : ICQGOrderProperties
	{
		/// <summary>The property of that type; null when the order has none.</summary>
		QUAREVIAOrderProperty this[eOrderProperty property_] { get; }
	}

	public partial interface QUAREVIAOrderProperty
	{
		eOrderProperty Type { get; }
		string Name { get; }
		object Value { get; set; }
	}

	public partial interface QUAREVIATransactions : System.Collections.IEnumerable { }

	public partial interface QUAREVIATransaction
	{
		int Id { get; }
		DateTime Timestamp { get; }
		eOrderStatus Status { get; }
		QUAREVIAFill Fill { get; }
		string RejectReason { get; }
		QUAREVIAModifiedProperties Properties { get; }
	}

	public partial interface QUAREVIAModifiedProperty
	{
		string Name { get; }
		object PreviousValue { get; }
		object NewValue { get; }
	}

	public partial interface CQGGWTrade
	{
		int Leg { get; }
		bool Aggressive { get; }
		string Currency { get; }
		string DisplayPrice { get; }
		string Id { get; }
		string InstrumentName { get; }
		double Price { get; }
		eOrderSide Side { get; }
	}

	/// <summary>A fill's values of one leg, called as the programs call them: fill.Quantity(0).</summary>
	public static class QUAREVIAFillLegs
	{
		public static CQGGWTrades GWTrades(this QUAREVIAFill fill, int leg_ = 0) => fill.get_GWTrades(leg_);
		public static int Quantity(this QUAREVIAFill fill, int leg_ = 0) => fill.get_Quantity(leg_);
	}

	public partial class CQGCELClass
	{
		/// <summary>The code of the error the order server answers a rejected order with.</summary>
		internal const int OrderRejectedCode = 3;

		/// <summary>Every order the order server reports for the trader, in the order placed.</summary>
		private List<Order> m_Orders;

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
		/// no lots or without a valid price that its type needs, fills a market order and keeps
		/// any other working.
		/// </summary>
		internal void Place(Order order)
		{
			Send(order, LineTimeNow());
			Raise(() => OrderChanged?.Invoke(eChangeType.ctAdded, order, null, null, null));
			Raise(() =>
			{
				DateTime now = LineTimeNow();
				QUAREVIAError error = null;
				Fill fill = null;
				string reject = order.Quantity == 0 ? "The quantity must be positive."
					: (order.Type == eOrderType.otLimit || order.Type == eOrderType.otStopLimit) && !IsValid(order.LimitPrice) ? "The limit price is not valid."
					: (order.Type == eOrderType.otStop || order.Type == eOrderType.otStopLimit) && !IsValid(order.StopPrice) ? "The stop price is not valid."
					: null;
				if (reject != null)
				{
					error = new Error(OrderRejectedCode, reject);
					order.Change(now, eOrderStatus.osRejected, rejectReason: error.Description);
				}
				else if (order.Type == eOrderType.otMarket)
					fill = FillOrder(order, Math.Abs(order.Quantity), now);
				else
					order.Change(now, eOrderStatus.osPending);
				OrderChanged?.Invoke(eChangeType.ctChanged, order, null, fill, error);
			});
		}

		/// <summary>The order in transit: it gets its gateway id and place time.</summary>
		private void Send(Order order, DateTime time)
		{
			order.GWOrderID = (1000001 + Orders.Count).ToString();
			order.PlaceTime = time;
			Orders.Add(order);
			order.Change(time, eOrderStatus.osPlacePending);
		}

		/// <summary>Fills lots of the order, a limit order at its limit, any other at the instrument's price.</summary>
		private Fill FillOrder(Order order, int lots, DateTime time)
		{
			MarketInstrument market = Market.FindInstrument(order.InstrumentName);
			double price = IsValid(order.LimitPrice) ? order.LimitPrice : market.PriceAt(time.Ticks / TimeSpan.TicksPerMinute);
			var fill = new Fill(order, new Instrument(this, market), order.Side == eOrderSide.osdSell ? -lots : lots, price, time);
			int filled = order.FilledQuantity + fill.Lots;
			order.Change(time, filled == order.Quantity ? eOrderStatus.osFilled : eOrderStatus.osPending, () => order.FilledQuantity = filled, fill);
			return fill;
		}
	}

	/// <summary>An order; the quantities are signed, negative for a sell.</summary>
	internal sealed partial class Order : QUAREVIAOrder
	{
		private readonly CQGCELClass m_Engine;
		private int m_Lots;
		private List<Transaction> m_Transactions = new List<Transaction>();
		private readonly List<Fill> m_Fills = new List<Fill>();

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
		public eOrderStatus GWStatus { get; private set; } = eOrderStatus.osLocalPlacePending;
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
		public QUAREVIATransactions Transactions => new Transactions(m_Transactions);
		public QUAREVIAFills Fills => new Fills(m_Fills);

		public QUAREVIAOrderProperties Properties => new OrderProperties(new[]
		{
			new OrderProperty(eOrderProperty.opGWOrderID, "GW Order ID", GWOrderID),
			new OrderProperty(eOrderProperty.opAccount, "GW Account ID", Account.GWAccountID),
			new OrderProperty(eOrderProperty.opInstrument, "Instrument", InstrumentName),
			new OrderProperty(eOrderProperty.opType, "Type", Type),
			new OrderProperty(eOrderProperty.opSide, "Side", Side),
			new OrderProperty(eOrderProperty.opQuantity, "Quantity", Quantity),
			new OrderProperty(eOrderProperty.opLimitPrice, "Limit Price", LimitPrice),
			new OrderProperty(eOrderProperty.opStopPrice, "Stop Price", StopPrice),
			new OrderProperty(eOrderProperty.opDuration, "Duration", eOrderDuration.odDay),
			new OrderProperty(eOrderProperty.opStatus, "Status", GWStatus),
			new OrderProperty(eOrderProperty.opFilledQuantity, "Filled Quantity", FilledQuantity),
			new OrderProperty(eOrderProperty.opPlaceTime, "Place Time", PlaceTime),
			new OrderProperty(eOrderProperty.opUEName, "UE Name", UEName)
		});

		/// <summary>
		/// A change the order server reports: the order takes the status (and what apply sets),
		/// and keeps the change as a transaction with the properties it changed.
		/// </summary>
		internal void Change(DateTime time, eOrderStatus status, Action apply = null, Fill fill = null, string rejectReason = "")
		{
			QUAREVIAOrderProperties before = Properties;
			apply?.Invoke();
			GWStatus = status;
			if (fill != null)
				m_Fills.Add(fill);
			m_Transactions.Add(new Transaction(m_Transactions.Count + 1, time, status, fill, rejectReason, before, Properties));
		}

		/// <summary>The order as a query reports it: with its transactions only when asked.</summary>
		internal Order Copy(bool withTransactions)
		{
			var copy = (Order)MemberwiseClone();
			if (!withTransactions)
				copy.m_Transactions = new List<Transaction>();
			return copy;
		}

		public void Place() => m_Engine.Place(this);
		public void Cancel() => throw new NotSupportedException();
		public void Activate() => throw new NotSupportedException();
		public void SendCareOrderAck() => throw new NotSupportedException();
		public void Park(DateTime until_) => throw new NotSupportedException();
	}

	internal sealed class OrderProperties : Items<QUAREVIAOrderProperty>, QUAREVIAOrderProperties
	{
		internal OrderProperties(IEnumerable<QUAREVIAOrderProperty> items) : base(items)
		{
		}

		public QUAREVIAOrderProperty this[eOrderProperty property_] => m_Items.FirstOrDefault(p => p.Type == property_);
	}

	internal sealed class OrderProperty : QUAREVIAOrderProperty
	{
		internal OrderProperty(eOrderProperty type, string name, object value)
		{
			Type = type;
			Name = name;
			Value = value;
		}

		public eOrderProperty Type { get; }
		public string Name { get; }
		public object Value { get; set; }
	}

	internal sealed class Transactions : Items<QUAREVIATransaction>, QUAREVIATransactions
	{
		internal Transactions(IEnumerable<QUAREVIATransaction> items) : base(items)
		{
		}
	}

	/// <summary>One change of an order, with the properties that differ from before it.</summary>
	internal sealed class Transaction : QUAREVIATransaction
	{
		internal Transaction(int id, DateTime timestamp, eOrderStatus status, Fill fill, string rejectReason, QUAREVIAOrderProperties before, QUAREVIAOrderProperties after)
		{
			Id = id;
			Timestamp = timestamp;
			Status = status;
			Fill = fill;
			RejectReason = rejectReason;
			Properties = new ModifiedProperties(after.Cast<QUAREVIAOrderProperty>()
				.Select(p => new ModifiedProperty(p.Name, before[p.Type].Value, p.Value))
				.Where(p => !Equals(p.PreviousValue, p.NewValue)));
		}

		public int Id { get; }
		public DateTime Timestamp { get; }
		public eOrderStatus Status { get; }
		public QUAREVIAFill Fill { get; }
		public string RejectReason { get; }
		public QUAREVIAModifiedProperties Properties { get; }
	}

	internal sealed class ModifiedProperties : Items<QUAREVIAModifiedProperty>, QUAREVIAModifiedProperties
	{
		internal ModifiedProperties(IEnumerable<QUAREVIAModifiedProperty> items) : base(items)
		{
		}
	}

	internal sealed class ModifiedProperty : QUAREVIAModifiedProperty
	{
		internal ModifiedProperty(string name, object previousValue, object newValue)
		{
			Name = name;
			PreviousValue = previousValue;
			NewValue = newValue;
		}

		public string Name { get; }
		public object PreviousValue { get; }
		public object NewValue { get; }
	}

	internal sealed class Fills : Items<QUAREVIAFill>, QUAREVIAFills
	{
		internal Fills(IEnumerable<QUAREVIAFill> items) : base(items)
		{
		}
	}

	/// <summary>A fill of one leg, with the one gateway trade that made it; Lots is signed.</summary>
	internal sealed class Fill : QUAREVIAFill
	{
		private readonly GWTrade m_Trade;

		internal Fill(Order order, Instrument instrument, int lots, double price, DateTime time)
		{
			Lots = lots;
			Id = order.GWOrderID + "." + (order.Fills.Cast<object>().Count() + 1);
			Timestamp = ServerTimestamp = time;
			m_Trade = new GWTrade(order, instrument, price, "T" + Id);
		}

		internal int Lots { get; }
		public string Id { get; }
		public string RefFillId => "";
		public eFillStatus Status => eFillStatus.fsNormal;
		public DateTime ServerTimestamp { get; }
		public DateTime Timestamp { get; }

		public CQGGWTrades get_GWTrades(int leg_) => new GWTrades(new CQGGWTrade[] { m_Trade });
		public int get_Quantity(int leg_) => Lots;
		public double get_Price(int leg_) => m_Trade.Price;
		public string get_Currency(int leg_) => m_Trade.Currency;
		public eOrderSide get_Side(int leg_) => m_Trade.Side;
		public bool get_Aggressive(int leg_) => m_Trade.Aggressive;
		public string get_DisplayPrice(int leg_) => m_Trade.DisplayPrice;
		public string get_GWTradeId(int leg_) => throw new NotSupportedException();
		public int get_GWTradesCount(int leg_) => throw new NotSupportedException();
		public DateTime get_StatementDate(int leg_) => throw new NotSupportedException();
		public DateTime get_ExchangeTradeDate(int leg_) => throw new NotSupportedException();
		public decimal get_QuantityFractional(int leg_) => throw new NotSupportedException();
	}

	internal sealed class GWTrades : Items<CQGGWTrade>, CQGGWTrades
	{
		internal GWTrades(IEnumerable<CQGGWTrade> items) : base(items)
		{
		}
	}

	/// <summary>A trade of the gateway; a market order's trade took the market (aggressive).</summary>
	internal sealed class GWTrade : CQGGWTrade
	{
		internal GWTrade(Order order, Instrument instrument, double price, string id)
		{
			Aggressive = order.Type == eOrderType.otMarket;
			Currency = instrument.Market.Currency;
			DisplayPrice = instrument.ToDisplayPrice(price);
			Id = id;
			InstrumentName = order.InstrumentName;
			Price = price;
			Side = order.Side;
		}

		public int Leg => 0;
		public bool Aggressive { get; }
		public string Currency { get; }
		public string DisplayPrice { get; }
		public string Id { get; }
		public string InstrumentName { get; }
		public double Price { get; }
		public eOrderSide Side { get; }
	}
}
