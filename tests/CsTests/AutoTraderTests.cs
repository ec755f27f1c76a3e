/*
 * Drives the auto-trader form. Each test gets a newly shown form and waits until both the
 * definitions and accounts labels read resolved. Trades are added by answering the two modal
 * dialogs that Add opens. The tests then read the trades and orders lists, switch rows on and off,
 * remove rows and change the logon. The form is closed and disposed after each test, and several
 * tests finish by asserting that the harness's guard caught no unexpected box.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using QUAREVIA;
using Xunit;
using static CsTests.Harness;
using AutoTraderForm = AutoTrader.frmAutoTrader;

namespace CsTests
{
	public class AutoTraderTests : IDisposable
	{
		/// <summary>
		/// Field initializers run before the constructor body, so the form is shown and the
		/// harness's guard timer is running before the wait below.
		/// </summary>
		private readonly AutoTraderForm m_Form = Start(() => new AutoTraderForm());

		public AutoTraderTests()
		{
			// xUnit makes a new instance for each test, so every test starts only after both
			// labels settle; if they don't within the default five seconds, the test fails here.
			Assert.True(PumpUntil(() => Text("lblDefinitions") == "Definitions Resolved" && Text("lblAccounts") == "Accounts Resolved"));
		}

		public void Dispose()
		{
			// Close runs before Dispose so that the form's closing logic runs; the logon test
			// shows this stops the engine.
			m_Form.Close();
			m_Form.Dispose();
		}

		private string Text(string name) => Ctl<Control>(m_Form, name).Text;

		private ListView Trades => Ctl<ListView>(m_Form, "lvAutoTrader");

		private ListView Orders => Ctl<ListView>(m_Form, "lvOrders");

		/// <summary>
		/// Flattens a row into its cell texts; the item's own text is SubItems[0], so indexes here
		/// match the list's columns.
		/// </summary>
		private static string[] Cells(ListViewItem item) => item.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(c => c.Text).ToArray();

		/// <summary>
		/// Adds an auto trade through both dialogs, a system on daily bars with a record a tick;
		/// cancel names the dialog to cancel.
		/// </summary>
		private void Add(string name, bool signals, string symbol = "EP", string cancel = "")
		{
			// Both dialogs open modally while the click runs, and the harness's timer hands each
			// one to this callback. Returning true tells the harness the dialog was answered here,
			// so it doesn't also close it with OK. The default empty cancel matches no form name,
			// so both dialogs are filled in unless a test names one; cancel "frmLoadInfoSpecifier"
			// cancels the first.
			AnswerDialogs(() => Click(m_Form, "btnAdd"), f =>
			{
				if (f.Name == cancel)
					Click(f, "btnCancel");
				else if (f is AutoTrader.frmLoadInfoSpecifier)
				{
					// The first dialog takes the name, the account and whether the trade follows
					// signals or statistics.
					Ctl<TextBox>(f, "txtName").Text = name;
					Ctl<ComboBox>(f, "cmbAccount").SelectedItem = "100102 / Demo Trader Two";
					Ctl<RadioButton>(f, signals ? "btnSignals" : "btnStatistics").Checked = true;
					Click(f, "btnOK");
				}
				else
				{
					// Any other modal form is taken to be the request-settings dialog: symbol,
					// daily bars and a per-tick subscription.
					Ctl<TextBox>(f, "txtBaseExpression").Text = symbol;
					Ctl<ComboBox>(f, "cmbHistoricalPeriod").SelectedItem = eHistoricalPeriod.hpDaily;
					Ctl<ComboBox>(f, "cmbSubscriptionLevel").SelectedItem = eTimeSeriesSubscriptionLevel.tslEachTick;
					Click(f, "btnOK");
				}
				return true;
			});
		}

		[Fact]
		public void Start_ShowsDataAndGatewayUp()
		{
			// The constructor has already waited for resolution, so these labels show the settled
			// connection state.
			Assert.Equal("DATA Connection Up", Text("lblDataConnection"));
			Assert.Equal("GW Connection Up", Text("lblGWConnection"));
			Assert.True(Ctl<Button>(m_Form, "btnAdd").Enabled);
		}

		[Fact]
		public void Add_FillsTheRowAndCancelInEitherDialogLeavesNone()
		{
			Add("Alpha", false);
			// The position column (2) and column 9 fill in later, so the test waits for both
			// before comparing the row.
			Assert.True(PumpUntil(() => Trades.Items[0].SubItems[2].Text != "" && Trades.Items[0].SubItems[9].Text != ""));
			// The expected row reuses the position cell's own text because its value comes from
			// the engine; the regex below checks only that it is a signed integer.
			Assert.Equal(new[] { "", "", Trades.Items[0].SubItems[2].Text, "By Statistics", "Alpha", "MA Crossover", "EP", "100102", "Demo Trader Two", "F.US.EPH27",
				"Daily, CNT:NC, DBE:0, ECL:False, SFL:31", "Fast:3, Slow:8, Target:12, Stop:8, Qty:1, " }, Cells(Trades.Items[0]));
			Assert.Matches("^-?[0-9]+$", Trades.Items[0].SubItems[2].Text);

			// Each call cancels one of the two dialogs; neither leaves a row or a trading system,
			// which the engine's count confirms.
			Add("Beta", true, cancel: "frmLoadInfoSpecifier");
			Add("Beta", true, cancel: "frmTradingSystemRequestSettings");
			// Gives late events time to arrive before the rows are counted.
			Pump(300);
			Assert.Single(Trades.Items.Cast<ListViewItem>());
			Assert.Equal(1, EngineOf(m_Form).AllTradingSystems.Count);
			Assert.Empty(Unexpected);
		}

		[Fact]
		public void On_IsRefusedForAnIncompleteRowAndStampsTheTime()
		{
			// A name of one space gives an incomplete first row; the second row is complete.
			Add(" ", false);
			Add("Alpha", false);
			Assert.True(PumpUntil(() => Trades.Items[1].SubItems[9].Text != "" && Trades.Items[1].SubItems[2].Text != ""));
			Trades.Items[0].Checked = true;
			// The form unchecks the refused row in response, so the test pumps until it does, then
			// checks that no time was stamped in column 1.
			Assert.True(PumpUntil(() => !Trades.Items[0].Checked));
			Assert.Equal("", Trades.Items[0].SubItems[1].Text);
			Trades.Items[1].Checked = true;
			// A complete row stays checked and gets a parseable time in column 1, which is cleared
			// when it is unchecked.
			Assert.True(Trades.Items[1].Checked);
			Assert.True(DateTime.TryParse(Trades.Items[1].SubItems[1].Text, out _));
			Trades.Items[1].Checked = false;
			Assert.Equal("", Trades.Items[1].SubItems[1].Text);
		}

		/// <summary>The signed sum of the executed orders.</summary>
		private int OrderedPosition() => Orders.Items.Cast<ListViewItem>().Sum(o => (o.SubItems[3].Text == "Sell" ? -1 : 1) * int.Parse(o.SubItems[4].Text));

		/// <summary>
		/// Runs once following statistics and once following signals.
		/// </summary>
		[Theory]
		[InlineData(false)]
		[InlineData(true)]
		public void On_PlacesAnOrderForEachChangeOrSignalAndRefreshesIt(bool signals)
		{
			Add("Alpha", signals);
			Assert.True(PumpUntil(() => Trades.Items[0].SubItems[9].Text != "" && Trades.Items[0].SubItems[2].Text != ""));
			var placed = new List<QUAREVIAOrder>();
			// Records every order the engine reports as changed, so the signal case can check
			// types, statuses and prices.
			EngineOf(m_Form).OrderChanged += (change, o, old, fill, error) => placed.Add(o);
			Trades.Items[0].Checked = true;
			// The position before any order. Its change must equal the signed sum of the listed
			// orders: Sell counts negative, so start 0, then Sell 1, Buy 1, Sell 1 must end at -1.
			int start = int.Parse(Trades.Items[0].SubItems[2].Text);
			// Waits up to 30 seconds, longer than the default, for four orders.
			Assert.True(PumpUntil(() => Orders.Items.Count >= 4, 30000), "orders: " + Orders.Items.Count);
			Trades.Items[0].Checked = false;
			Assert.Equal(int.Parse(Trades.Items[0].SubItems[2].Text) - start, OrderedPosition());
			Pump(300);
			string[] order = Cells(Orders.Items[0]);
			Assert.Equal(new[] { "Alpha", "Demo Trader Two", "F.US.EPH27" }, order.Take(3));
			// Column 11 must start with AUTOTRADE, and column 6 must hold a value rather than N/A.
			Assert.StartsWith("AUTOTRADE", order[11]);
			Assert.NotEqual("N/A", order[6]);
			// Statistics give only market orders that fill; signals give stop-limit orders among
			// others, none of them rejected.
			if (!signals)
				Assert.All(Orders.Items.Cast<ListViewItem>(), o => Assert.Equal(new[] { "otMarket", "osFilled" }, new[] { o.SubItems[7].Text, o.SubItems[9].Text }));
			else
			{
				// A signal gives a stop order its stop, and a stop-limit order its limit beyond its stop.
				Assert.Contains(placed, o => o.Type == eOrderType.otStopLimit);
				Assert.All(placed, o => Assert.NotEqual(eOrderStatus.osRejected, o.GWStatus));
				// The quantity is signed, so the product is positive when the limit lies beyond
				// the stop in the order's direction: quantity -1, stop 100 and limit 99 give (99 -
				// 100) * -1 = 1.
				Assert.All(placed.Where(o => o.Type == eOrderType.otStopLimit), o => Assert.True((o.LimitPrice - o.StopPrice) * o.Quantity > 0));
			}
			Assert.Empty(Unexpected);
		}

		[Fact]
		public void Remove_TakesTheSelectedRowOrAsksForOne()
		{
			Add("Alpha", false);
			Add("Beta", false, "CLE");
			// With nothing selected, Remove opens a single box and removes nothing.
			Assert.Equal(new[] { "Item is not specified: Please specify item to remove." }, AnswerDialogs(() => Click(m_Form, "btnRemove")));
			Trades.Items[0].Selected = true;
			Click(m_Form, "btnRemove");
			Assert.Equal("Beta", Trades.Items.Cast<ListViewItem>().Single().SubItems[4].Text);
			QUAREVIATradingSystem left = EngineOf(m_Form).AllTradingSystems.Cast<QUAREVIATradingSystem>().Single();
			// Beta was added second, so a ROW tag of 0 shows that its tag was renumbered to its
			// new row after the first row went.
			Assert.Equal(new object[] { "CLE", 0 }, new[] { left.Request.BaseExpression, left.get_Tag("ROW") });
		}

		[Fact]
		public void LogonChange_LocksOutAndDataErrorLinkAndCloseWork()
		{
			CQGCELClass engine = EngineOf(m_Form);
			// Logging on again under another name gives one box and disables Add, Remove and the
			// list.
			var boxes = AnswerDialogs(() => { engine.GWLogoff(); engine.GWOTPLogon("other", "", ""); Pump(300); });
			Assert.Equal(new[] { "Incorrect logon name: Logon name has been changed. Please reconnect with logon name application was started or reopen the application." }, boxes);
			Assert.False(Ctl<Button>(m_Form, "btnAdd").Enabled || Ctl<Button>(m_Form, "btnRemove").Enabled || Trades.Enabled);
			// Logging on with the name the form started with enables them again.
			AnswerDialogs(() => { engine.GWLogoff(); engine.GWOTPLogon("demo", "", ""); Pump(300); });
			Assert.True(Ctl<Button>(m_Form, "btnAdd").Enabled && Trades.Enabled);

			// A data error is shown as one box that joins the application name, the engine's text
			// and a hint.
			Assert.Equal(new[] { "AutoTrader: Lost. Restart the application." }, AnswerDialogs(() => { engine.RaiseDataError(102, "Lost."); Pump(200); }));
			// The harness swaps in a browser that only writes down its arguments, so this is the
			// address the link opened.
			Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"));
			// Closing the form shuts its engine down.
			m_Form.Close();
			Assert.False(engine.IsStarted);
		}
	}
}
