/*
 * Drives the instrument-properties form. Each test waits until the symbol box is enabled, then
 * subscribes symbols by typing and clicking. Results are read both from the form's grids of
 * controls inside group boxes and from the engine's instrument collection. The option boxes set
 * before a subscription are checked against the instrument's subscription levels. Apply is enabled
 * only while the options differ from the current subscription. Further tests cover removal, data
 * errors, the link and closing.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using InstrumentPropertiesNewMode;
using QUAREVIA;
using Xunit;
using static CsTests.Harness;

namespace CsTests
{
	public class InstrumentPropertiesNewModeTests : IDisposable
	{
		private readonly frmInstrumentPropertiesNewMode m_Form = Start(() => new frmInstrumentPropertiesNewMode());

		public InstrumentPropertiesNewModeTests()
		{
			// The symbol box is enabled once the form is ready, so each test begins only then.
			Assert.True(PumpUntil(() => Ctl<TextBox>(m_Form, "txtSymbol").Enabled));
		}

		public void Dispose()
		{
			m_Form.Close();
			m_Form.Dispose();
		}

		/// <summary>The text of a data cell of the grid in a group box (cells are added row by row after the header).</summary>
		private string Cell(string box, int columns, int row, int col) => Ctl<GroupBox>(m_Form, box).Controls[(row + 1) * columns + col].Text;

		private CheckBox Check(string name) => Ctl<CheckBox>(m_Form, name);

		/// <summary>
		/// Waits until the list selects the full name, e.g. EP gives F.US.EPH27, then returns the
		/// engine's instrument under that name.
		/// </summary>
		private QUAREVIAInstrument Subscribe(string symbol, string fullName)
		{
			Ctl<TextBox>(m_Form, "txtSymbol").Text = symbol;
			Click(m_Form, "btnSubscribe");
			ListBox list = Ctl<ListBox>(m_Form, "lstInstruments");
			Assert.True(PumpUntil(() => fullName.Equals(list.SelectedItem)));
			return EngineOf(m_Form).Instruments[fullName];
		}

		[Fact]
		public void Start_ShowsDataUpAndSubscribeFollowsTheText()
		{
			Assert.Equal("DATA Connection is UP", Ctl<Label>(m_Form, "lblDataConnection").Text);
			// Text of spaces only disables Subscribe; a symbol enables it.
			Ctl<TextBox>(m_Form, "txtSymbol").Text = "  ";
			Assert.False(Ctl<Button>(m_Form, "btnSubscribe").Enabled);
			Ctl<TextBox>(m_Form, "txtSymbol").Text = "EP";
			Assert.True(Ctl<Button>(m_Form, "btnSubscribe").Enabled);
		}

		[Fact]
		public void Subscribe_UsesTheOptionsAndFillsTheGrids()
		{
			// Each option set here is checked on the instrument below: market-state properties,
			// BBO quotes, outright BBA and DOM status.
			Check("chkMarketState").Checked = true;
			Check("chkBBA").Checked = true;
			Check("chkDOMStatus").Checked = true;
			Ctl<RadioButton>(m_Form, "chkOutright").Checked = true;
			QUAREVIAInstrument instrument = Subscribe("EP", "F.US.EPH27");
			Assert.Equal(ePropertySubscriptionLevel.psMarketState, instrument.PropertyLevel);
			Assert.Equal(eQuoteSubscriptionLevel.qsBBO, instrument.QuoteLevel);
			Assert.Equal(eDOMandBBAType.dbtOutright, instrument.BBAType);
			Assert.True(instrument.DOMStatus);
			Assert.True(Ctl<RadioButton>(m_Form, "chkOutright").Checked);
			// Apply stays off right after subscribing, because the options equal the subscription
			// just made.
			Assert.False(Ctl<Button>(m_Form, "btnApply").Enabled);
			// Cell reads control (row + 1) * columns + col, so row 0, column 1 of the two-column
			// properties grid is control 3, the first data row after the header pair.
			Assert.Equal("F.US.EPH27", Cell("gbProperties", 2, 0, 1));
			Assert.Equal("Open", Cell("gbProperties", 2, 25, 1));
			Assert.Equal("SMTWT--", Cell("gbSessions", 8, 0, 7));
			// The first two quote rows must match DOM rows 6 and 7 in column 1.
			Assert.Equal(Cell("gbQuotes", 4, 0, 3), Cell("gbDOM", 3, 6, 1));
			Assert.Equal(Cell("gbQuotes", 4, 1, 3), Cell("gbDOM", 3, 7, 1));
			Assert.Equal("", Cell("gbQuotes", 4, 5, 1));
		}

		[Fact]
		public void UnknownSymbol_EnteredShowsTheError()
		{
			var boxes = AnswerDialogs(() =>
			{
				TextBox box = Ctl<TextBox>(m_Form, "txtSymbol");
				box.Text = "XYZ";
				// Enter is sent by invoking the protected OnKeyDown through reflection, which runs
				// the form's key handling without a real keystroke.
				typeof(Control).GetMethod("OnKeyDown", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(box, new object[] { new KeyEventArgs(Keys.Enter) });
				Pump(500);
			});
			// Assert.Single also fails unless exactly one box opened.
			Assert.Contains("Description : Incorrect symbol: XYZ", Assert.Single(boxes));
			Assert.Empty(Ctl<ListBox>(m_Form, "lstInstruments").Items);
		}

		[Fact]
		public void Live_ChangesRedrawQuotesPropertiesAndBook()
		{
			Check("chkTotalVolumes").Checked = true;
			Check("chkQuotes").Checked = true;
			Check("chkDOMStatus").Checked = true;
			Subscribe("CLE", "F.US.CLEF27");
			// Snapshots a volume cell, a trade cell and a book cell, then waits until live updates
			// have changed all three.
			string volume = Cell("gbProperties", 2, 26, 1), trade = Cell("gbQuotes", 4, 2, 2), bid = Cell("gbDOM", 3, 7, 2);
			Assert.True(PumpUntil(() => Cell("gbProperties", 2, 26, 1) != volume && Cell("gbQuotes", 4, 2, 2) != trade && Cell("gbDOM", 3, 7, 2) != bid));
			Assert.Equal("", Cell("gbQuotes", 4, 0, 1));
			Assert.Empty(Unexpected);
		}

		[Fact]
		public void Options_EnableApplyWhileTheyDifferAndApplyResubscribes()
		{
			QUAREVIAInstrument old = Subscribe("EP", "F.US.EPH27");
			Button apply = Ctl<Button>(m_Form, "btnApply");
			// Apply follows the difference: implied enables it and combined disables it again, so
			// combined matches the current subscription.
			Ctl<RadioButton>(m_Form, "chkImplied").Checked = true;
			Assert.True(apply.Enabled);
			Ctl<RadioButton>(m_Form, "chkCombined").Checked = true;
			Assert.False(apply.Enabled);
			Ctl<RadioButton>(m_Form, "chkImplied").Checked = true;
			Click(m_Form, "btnApply");
			// Apply replaces the instrument, so the test waits until the engine holds a different
			// object under the same name.
			Assert.True(PumpUntil(() => EngineOf(m_Form).Instruments["F.US.EPH27"] is QUAREVIAInstrument now && now != old));
			Assert.Equal(eDOMandBBAType.dbtImplied, EngineOf(m_Form).Instruments["F.US.EPH27"].BBAType);
			Assert.True(PumpUntil(() => "F.US.EPH27".Equals(Ctl<ListBox>(m_Form, "lstInstruments").SelectedItem)));
			Assert.False(apply.Enabled);
		}

		[Fact]
		public void Remove_DropsTheSelectedThenAll()
		{
			Subscribe("EP", "F.US.EPH27");
			Subscribe("CLE", "F.US.CLEF27");
			ListBox list = Ctl<ListBox>(m_Form, "lstInstruments");
			// The symbol subscribed last is the one selected, so Remove drops it from both the
			// list and the engine, and the grids show the one that is left.
			Click(m_Form, "btnRemove");
			Assert.Equal(new[] { "F.US.EPH27" }, list.Items.Cast<string>());
			Assert.Equal("F.US.EPH27", Cell("gbProperties", 2, 0, 1));
			Assert.Null(EngineOf(m_Form).Instruments["F.US.CLEF27"]);
			// Remove All empties the list and the engine and clears the grids.
			Click(m_Form, "btnRemoveAll");
			Assert.Empty(list.Items);
			Assert.Equal(0, EngineOf(m_Form).Instruments.Count);
			Assert.Equal("", Cell("gbProperties", 2, 0, 1));
		}

		[Fact]
		public void DataError_ShowsTheHintForItsCode()
		{
			CQGCELClass engine = EngineOf(m_Form);
			var boxes = AnswerDialogs(() =>
			{
				// The box joins the application name, the engine's text and a hint chosen for the
				// code.
				engine.RaiseDataError(125, "No connection.");
				Pump(500);
			});
			Assert.Equal(new[] { "InstrumentProperties: No connection. Turn on QUAREVIA Client and restart the application." }, boxes);
		}

		[Fact]
		public void WebLink_OpensTheProductPage()
		{
			Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"));
		}

		[Fact]
		public void Close_ShutsTheEngineDown()
		{
			// The engine is taken before closing because the form may no longer reach it
			// afterwards.
			CQGCELClass engine = EngineOf(m_Form);
			m_Form.Close();
			Assert.False(engine.IsStarted);
		}
	}
}
