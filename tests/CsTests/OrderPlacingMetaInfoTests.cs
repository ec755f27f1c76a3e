/*
 * Drives the order-placing form. The constructor waits until the account label leaves its
 * placeholder text, then records every order change the engine reports and keeps the last order.
 * Place fills in symbol, type, quantity, prices and side, clears that record and clicks. It also
 * checks that the Place button is disabled while the request runs and enabled again afterwards.
 * Tests then read the status labels and the last order.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using QUAREVIA;
using Xunit;
using static CsTests.Harness;
using MetaInfoForm = OrderPlacingMetaInfo.OrderPlacingMetaInfo;

namespace CsTests
{
	public class OrderPlacingMetaInfoTests : IDisposable
	{
		private readonly MetaInfoForm m_Form = Start(() => new MetaInfoForm());
		private readonly List<string> m_Changes = new List<string>();
		/// <summary>
		/// Set only from the engine's event, so it is meaningful only once a change has arrived.
		/// </summary>
		private QUAREVIAOrder m_Order;

		public OrderPlacingMetaInfoTests()
		{
			Assert.True(PumpUntil(() => Ctl<Label>(m_Form, "lblAccount").Text != "Account"));
			EngineOf(m_Form).OrderChanged += (change, order, old, fill, error) =>
			{
				m_Order = order;
				m_Changes.Add(order.GWOrderID + " " + order.GWStatus);
			};
		}

		public void Dispose()
		{
			m_Form.Close();
			m_Form.Dispose();
		}

		private void Place(string symbol, eOrderType type, int quantity, eOrderSide side, string limit = "", string stop = "")
		{
			Ctl<TextBox>(m_Form, "txtSymbolName").Text = symbol;
			Ctl<ComboBox>(m_Form, "cmbOrderTypes").SelectedItem = type;
			Ctl<NumericUpDown>(m_Form, "nudQuantity").Value = quantity;
			Ctl<TextBox>(m_Form, "txtLimitPrice").Text = limit;
			Ctl<TextBox>(m_Form, "txtStopPrice").Text = stop;
			Ctl<ComboBox>(m_Form, "cmbOrderSides").SelectedItem = side;
			// Cleared before the click so that the counts below cover this placement only.
			m_Changes.Clear();
			Click(m_Form, "btnPlace");
			// The button is disabled on the click and enabled again when the request is done,
			// including for an unknown symbol.
			Assert.False(Ctl<Button>(m_Form, "btnPlace").Enabled);
			Assert.True(PumpUntil(() => Ctl<Button>(m_Form, "btnPlace").Enabled));
		}

		[Fact]
		public void Start_ShowsTheAccountUsed()
		{
			Assert.Equal("Demo Trader One", Ctl<Label>(m_Form, "lblAccount").Text);
		}

		[Fact]
		public void Place_SendsTheOrderAndShowsItsStatusAsItMoves()
		{
			// A lower-case symbol is replaced by its full name, and selling 2 stores a quantity of
			// -2.
			Place("ep", eOrderType.otStopLimit, 2, eOrderSide.osdSell, "6850.25", "6851.5");
			Assert.Equal("F.US.EPH27", Ctl<TextBox>(m_Form, "txtSymbolName").Text);
			// A working order reports two changes: place-pending, then pending.
			Assert.True(PumpUntil(() => m_Changes.Count == 2));
			string id = m_Order.GWOrderID;
			Assert.Equal(new[] { id + " osPlacePending", id + " osPending" }, m_Changes);
			Assert.Equal(id, Ctl<Label>(m_Form, "lblGWOrderID").Text);
			Assert.Equal("osPending", Ctl<Label>(m_Form, "lblStatus").Text);
			Assert.Equal(new object[] { "Demo Trader One", -2, 6850.25, 6851.5 }, new object[] { m_Order.Account.GWAccountName, m_Order.Quantity, m_Order.LimitPrice, m_Order.StopPrice });

			// The same symbol again (now its full name) resolves once more: a market order fills.
			Place("F.US.EPH27", eOrderType.otMarket, 1, eOrderSide.osdBuy);
			Assert.True(PumpUntil(() => Ctl<Label>(m_Form, "lblStatus").Text == "osFilled"));
			Assert.NotEqual(id, Ctl<Label>(m_Form, "lblGWOrderID").Text);
			Assert.Equal(1, m_Order.FilledQuantity);
		}

		[Fact]
		public void Place_WithoutAPriceItsTypeNeeds_IsRejected()
		{
			// A limit order without a limit price is rejected.
			Place("EP", eOrderType.otLimit, 1, eOrderSide.osdBuy);
			Assert.True(PumpUntil(() => m_Changes.Count == 2));
			Assert.Equal("osRejected", Ctl<Label>(m_Form, "lblStatus").Text);
			// A stop order with an unparsable stop is rejected, with the reason on its last
			// transaction.
			Place("EP", eOrderType.otStop, 1, eOrderSide.osdBuy, stop: "abc");
			Assert.True(PumpUntil(() => m_Changes.Count == 2));
			Assert.Equal(new object[] { "osRejected", "The stop price is not valid." }, new object[] { Ctl<Label>(m_Form, "lblStatus").Text, m_Order.Transactions.Cast<QUAREVIATransaction>().Last().RejectReason });
		}

		[Fact]
		public void UnknownSymbol_GivesTheControlsBackAndPlacesNothing()
		{
			// The symbol fails to resolve, so no order change arrives and the ID label keeps its
			// placeholder.
			Place("NOSUCH", eOrderType.otMarket, 1, eOrderSide.osdBuy);
			Pump(300);
			Assert.Empty(m_Changes);
			Assert.True(Ctl<TextBox>(m_Form, "txtSymbolName").Enabled);
			Assert.Equal("GWOrderID", Ctl<Label>(m_Form, "lblGWOrderID").Text);
		}
	}
}
