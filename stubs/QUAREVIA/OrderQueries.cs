// Stand-in for the platform's API engine: order queries. The order server's orders are the market
// file's "order" records (replayed through the same changes a placed order goes through) and the
// orders placed since; QueryOrders selects an account's orders from them and answers on the next
// timer tick with OnQueryProgress. QUAREVIAOrders narrows a result with its Select* filters.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	public partial interface QUAREVIAOrdersQuery
	{
		eRequestStatus Status { get; }
		QUAREVIAOrders Orders { get; }
		void Cancel();
	}

	public partial interface QUAREVIAOrders : System.Collections.IEnumerable
	{
		int Count { get; }
		/// <summary>The order with that gateway order id; null when there is none.</summary>
		QUAREVIAOrder this[string gw_order_id] { get; }
		QUAREVIAOrders SelectBySide(eOrderSide order_side);
		QUAREVIAOrders SelectByOrderType(eOrderType order_type);
		QUAREVIAOrders SelectByOrderStatus(eOrderStatus order_status);
		QUAREVIAOrders SelectByInstrumentName(string instrument_name);
	}

	public partial class CQGCELClass
	{
		/// <summary>
		/// The orders of the account placed on the date or later, of the instrument (null: all),
		/// with the status the filter names and on the side (undefined: both). The answer comes
		/// on the next timer tick unless the query is cancelled first.
		/// </summary>
		public QUAREVIAOrdersQuery QueryOrders(QUAREVIAAccount quarevia_account, QUAREVIAInstrument quarevia_instrument, eOrderStatusFilter status_filter, DateTime date_, eOrderSide order_side)
		{
			var query = new OrdersQuery(this);
			bool withTransactions = m_Config.IncludeOrderTransactions;
			List<QUAREVIAOrder> found = Orders.Where(o => o.Account.GWAccountID == quarevia_account.GWAccountID
				&& (quarevia_instrument == null || o.InstrumentName == quarevia_instrument.FullName)
				&& (status_filter == eOrderStatusFilter.osfAll || (int)o.GWStatus == (int)status_filter)
				&& o.PlaceTime.Date >= date_.Date
				&& (order_side == eOrderSide.osdUndefined || o.Side == order_side))
				.Select(o => (QUAREVIAOrder)o.Copy(withTransactions)).ToList();
			Action answer = null;
			answer = () =>
			{
				Tick -= answer;
				if (query.Status == eRequestStatus.rsPending)
					query.Answer(eRequestStatus.rsSuccess, found);
			};
			Tick += answer;
			return query;
		}

		/// <summary>Every order of the trader: the market file's, then those placed since.</summary>
		private List<Order> Orders => m_Orders ?? (m_Orders = MarketOrders());

		/// <summary>
		/// The market file's orders, each placed the given minutes before now and then taken
		/// through its steps, one a minute: working, fill:lots, limit:new limit price, cancel,
		/// reject:reason.
		/// </summary>
		private List<Order> MarketOrders()
		{
			m_Orders = new List<Order>();
			foreach (string[] f in Market.Rows("order"))
			{
				var account = new Account(Market.Rows("account").First(a => a[0] == f[0]));
				var order = new Order(this, account, f[1], (eOrderType)Enum.Parse(typeof(eOrderType), f[3]), (eOrderSide)Enum.Parse(typeof(eOrderSide), f[2]), int.Parse(f[4]), Number(f[5]), Number(f[6]), "");
				DateTime time = LineTimeNow().AddMinutes(-int.Parse(f[7]));
				Send(order, time);
				foreach (string[] step in f[8].Split(',').Select(s => s.Split(':')))
				{
					time = time.AddMinutes(1);
					switch (step[0])
					{
						case "working":
							order.Change(time, eOrderStatus.osPending);
							break;
						case "fill":
							FillOrder(order, int.Parse(step[1]), time);
							break;
						case "limit":
							order.Change(time, eOrderStatus.osPending, () => order.LimitPrice = Number(step[1]));
							break;
						case "cancel":
							order.Change(time, eOrderStatus.osCanceled);
							break;
						case "reject":
							order.Change(time, eOrderStatus.osRejected, rejectReason: step[1]);
							break;
					}
				}
			}
			return m_Orders;
		}

		private static double Number(string text) => text == "-" ? InvalidDouble : double.Parse(text, CultureInfo.InvariantCulture);

		private sealed class OrdersQuery : QUAREVIAOrdersQuery
		{
			private readonly CQGCELClass m_Engine;

			internal OrdersQuery(CQGCELClass engine)
			{
				m_Engine = engine;
			}

			public eRequestStatus Status { get; private set; } = eRequestStatus.rsPending;
			public QUAREVIAOrders Orders { get; private set; } = new OrdersCollection(new QUAREVIAOrder[0]);

			public void Cancel()
			{
				Answer(eRequestStatus.rsCanceled, new QUAREVIAOrder[0]);
			}

			internal void Answer(eRequestStatus status, IEnumerable<QUAREVIAOrder> orders)
			{
				Status = status;
				Orders = new OrdersCollection(orders);
				m_Engine.Raise(() => m_Engine.OnQueryProgress?.Invoke(this, null));
			}
		}
	}

	internal sealed class OrdersCollection : Items<QUAREVIAOrder>, QUAREVIAOrders
	{
		internal OrdersCollection(IEnumerable<QUAREVIAOrder> items) : base(items)
		{
		}

		public QUAREVIAOrder this[string gw_order_id] => m_Items.FirstOrDefault(o => o.GWOrderID == gw_order_id);

		public QUAREVIAOrders SelectBySide(eOrderSide order_side) => Select(o => order_side == eOrderSide.osdUndefined || o.Side == order_side);

		public QUAREVIAOrders SelectByOrderType(eOrderType order_type) => Select(o => order_type == eOrderType.otUndefined || o.Type == order_type);

		public QUAREVIAOrders SelectByOrderStatus(eOrderStatus order_status) => Select(o => o.GWStatus == order_status);

		public QUAREVIAOrders SelectByInstrumentName(string instrument_name) => Select(o => o.InstrumentName.ToUpperInvariant() == instrument_name.ToUpperInvariant());

		private QUAREVIAOrders Select(Func<QUAREVIAOrder, bool> keep) => new OrdersCollection(m_Items.Where(keep));
	}
}
