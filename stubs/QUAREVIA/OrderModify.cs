// Stand-in for the platform's API engine: modifying a working order. PrepareModify hands out the
// properties that the order's type lets change (the quantity; the limit price of a limit order,
// the stop price of a stop order, both of a stop limit order); Modify applies the values set on
// them and reports the changed order with OrderChanged.
using System;
using System.Collections.Generic;

namespace QUAREVIA
{
	public partial interface QUAREVIAOrderModify
	{
		/// <summary>The properties that may change; null for one the order doesn't let change.</summary>
		QUAREVIAOrderProperties Properties { get; }
	}

	public partial class CQGCELClass
	{
		internal void RaiseOrderChanged(Order order) => Raise(() => OrderChanged?.Invoke(eChangeType.ctChanged, order, null, null, null));
	}

	internal sealed partial class Order
	{
		public QUAREVIAOrderModify PrepareModify()
		{
			if (GWStatus != eOrderStatus.osPending)
				throw new InvalidOperationException("Only a working order can be modified.");
			var properties = new List<QUAREVIAOrderProperty> { new OrderProperty(eOrderProperty.opQuantity, "Quantity", Quantity) };
			if (m_Engine.IsValid(LimitPrice))
				properties.Add(new OrderProperty(eOrderProperty.opLimitPrice, "Limit Price", LimitPrice));
			if (m_Engine.IsValid(StopPrice))
				properties.Add(new OrderProperty(eOrderProperty.opStopPrice, "Stop Price", StopPrice));
			return new OrderModify(new OrderProperties(properties));
		}

		public void Modify(QUAREVIAOrderModify quarevia_order_modify)
		{
			QUAREVIAOrderProperties changes = quarevia_order_modify.Properties;
			Change(m_Engine.LineTimeNow(), GWStatus, () =>
			{
				m_Lots = Math.Abs(Convert.ToInt32(changes[eOrderProperty.opQuantity].Value));
				LimitPrice = Convert.ToDouble(changes[eOrderProperty.opLimitPrice]?.Value ?? LimitPrice);
				StopPrice = Convert.ToDouble(changes[eOrderProperty.opStopPrice]?.Value ?? StopPrice);
			});
			m_Engine.RaiseOrderChanged(this);
		}
	}

	internal sealed class OrderModify : QUAREVIAOrderModify
	{
		internal OrderModify(QUAREVIAOrderProperties properties)
		{
			Properties = properties;
		}

		public QUAREVIAOrderProperties Properties { get; }
	}
}
