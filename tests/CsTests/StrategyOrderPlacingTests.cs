/*
 * Tests the strategy dialogs on an engine the test owns. Open starts that engine inside the
 * harness's Start, so the engine's events go through the WinForms context, and only then creates
 * the dialog. Orders are placed straight through the engine on a symbol and an account number. The
 * modify, formula and execution-pattern dialogs are then driven through their controls, and the
 * results are read from the order, the form's properties and the shared pattern dictionary.
 * Dispose shuts the engine down, then closes and disposes the dialog.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using QUAREVIA;
using StrategyOrderPlacing;
using Xunit;
using static CsTests.Harness;

namespace CsTests
{
	public class StrategyOrderPlacingTests : IDisposable
	{
		private readonly CQGCELClass m_CEL = new CQGCELClass();
		/// <summary>
		/// Shared with the pattern dialogs, which store each created pattern in it under its name;
		/// tests read patterns back from it.
		/// </summary>
		private readonly Dictionary<string, QUAREVIAExecutionPattern> m_Patterns = new Dictionary<string, QUAREVIAExecutionPattern>();
		private Form m_Form;

		public void Dispose()
		{
			m_CEL.Shutdown();
			m_Form.Close();
			m_Form.Dispose();
		}

		/// <summary>Shows a dialog as the main form would, on the started engine.</summary>
		private T Open<T>(Func<T> create) where T : Form
		{
			T form = Start(() =>
			{
				// Startup runs after Start has installed the synchronization context, so the
				// engine is started before the dialog is created.
				m_CEL.Startup();
				m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslAccountUpdatesAndOrders;
				return create();
			});
			m_Form = form;
			return form;
		}

		private QUAREVIAOrder Place(eOrderType type, double limit)
		{
			// Four contracts with an undefined side, the given limit and stop 0, on the account
			// numbered 100101. The order is placed, and the call waits until it leaves
			// place-pending.
			QUAREVIAOrder order = m_CEL.CreateOrder(type, m_CEL.Subscribe("CLE"), m_CEL.Accounts[100101], 4, eOrderSide.osdUndefined, limit, 0, "");
			order.Place();
			Assert.True(PumpUntil(() => order.GWStatus != eOrderStatus.osPlacePending));
			return order;
		}

		[Fact]
		public void Modify_ShowsStepsAndSendsTheChangedPrice()
		{
			QUAREVIAOrder order = null;
			var changes = new List<string>();
			var form = Open(() =>
			{
				// The order is placed inside create so that the engine has already started. The
				// handler is attached after placing, so it records only the modify.
				order = Place(eOrderType.otLimit, 71.35);
				m_CEL.OrderChanged += (c, o, old, f, e) => changes.Add(o.GWStatus.ToString());
				return new frmModify(m_CEL, order, order.Instrument);
			});
			Assert.Equal("Modify order : " + order.GWOrderID, form.Text);
			Assert.Equal("N/A", Ctl<TextBox>(form, "txtStopPrice").Text);
			Assert.False(Ctl<ScrollBar>(form, "vsbStopPrice").Enabled);
			ScrollBar bar = Ctl<ScrollBar>(form, "vsbLimitPrice");
			// A SmallDecrement scroll event, raised through the protected OnScroll, moves the
			// limit from 71.35 to 71.36.
			typeof(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(bar, new object[] { new ScrollEventArgs(ScrollEventType.SmallDecrement, 0) });
			Assert.Equal("71.36", Ctl<TextBox>(form, "txtLimitPrice").Text);
			Click(form, "btnOK");
			Assert.True(PumpUntil(() => changes.Count > 0));
			// The modify sends the new limit and keeps the quantity of 4.
			Assert.Equal(new object[] { 71.36, 4 }, new object[] { order.LimitPrice, order.Quantity });
			Assert.Empty(Unexpected);
		}

		[Fact]
		public void Modify_OnAFilledOrder_OpensNoDialog()
		{
			Open(() => new Form());
			QUAREVIAOrder order = Place(eOrderType.otMarket, 0);
			// For a filled order, creating the dialog throws a TypeInitializationException whose
			// inner exception is InvalidOperationException.
			var ex = Assert.Throws<TypeInitializationException>(() => new frmModify(m_CEL, order, order.Instrument));
			Assert.IsType<InvalidOperationException>(ex.InnerException);
		}

		[Fact]
		public void Formula_RequestListsDefinitionsAndGivesTheChosenOne()
		{
			var form = Open(() => new frmQFormula(m_CEL));
			Click(form, "btnRequestDefinitions");
			// The status reads InProgress right after the click and Success once the definitions
			// arrive.
			Assert.Equal("InProgress", Ctl<TextBox>(form, "txtStatus").Text);
			Assert.True(PumpUntil(() => Ctl<TextBox>(form, "txtStatus").Text == "Success"));
			ComboBox definitions = Ctl<ComboBox>(form, "cmbQFormulaDef");
			Assert.Equal(new[] { "EPCalendar", "NQRatio", "CrudeCalendar" }, definitions.Items.Cast<string>());
			// The first definition is chosen by default, and its name is given with a Q. prefix.
			Assert.Equal("Q.EPCalendar", form.QFormulaDefinitionName);
			definitions.SelectedIndex = 1;
			// Selecting index 1 shows its number and expression and switches the name and
			// execution-pattern properties to it.
			Assert.Equal(new[] { "2", "F.US.ENQH27 / F.US.EPH27" }, new[] { Ctl<TextBox>(form, "txtNumber").Text, Ctl<RichTextBox>(form, "rtxtExpression").Text });
			Assert.Equal(new[] { "Q.NQRatio", "LeanOnLast" }, new[] { form.QFormulaDefinitionName, form.QFormulaDefinitionExecutionPattern });
		}

		/// <summary>Adds a parameter under the selected node as the user would.</summary>
		private static List<string> Add(Form form, string name, eExecutionPatternParameterType type, string value = "")
		{
			Ctl<TextBox>(form, "txtParamName").Text = name;
			Ctl<ComboBox>(form, "cmbParamType").SelectedItem = type;
			Ctl<TextBox>(form, "txtParamValue").Text = value;
			// Returns the boxes shown, so an empty list means the parameter was accepted.
			return AnswerDialogs(() => Click(form, "btnAdd"));
		}

		[Fact]
		public void ExecutionPattern_CreateThenAddWithItsChecks()
		{
			// A null strategy and an empty name open the dialog for creating a new pattern.
			var form = Open(() => new frmExecutionPattern(m_CEL, null, m_Patterns, ""));
			Ctl<TextBox>(form, "txtName").Text = "Legging";
			Click(form, "btnCreate");
			QUAREVIAExecutionPatternParameters parameters = m_Patterns["Legging"].Parameters;
			TreeView tree = Ctl<TreeView>(form, "tvPatternTree");
			Assert.False(Ctl<Button>(form, "btnRemove").Enabled);
			Assert.Empty(Add(form, "Wait", eExecutionPatternParameterType.eppt_Bool, "true"));
			// A second parameter with the same name under the same node is refused with a box.
			Assert.Equal(new[] { "Add pattern parameter: Parameter with the same name already exists" }, Add(form, "Wait", eExecutionPatternParameterType.eppt_Int32, "1"));
			Add(form, "Legs", eExecutionPatternParameterType.eppt_Collection);
			// Selecting the Legs node makes the next add go under it, so Leg becomes a child of
			// the collection.
			tree.SelectedNode = tree.Nodes[0].Nodes[1];
			Add(form, "Leg", eExecutionPatternParameterType.eppt_String, "EP");
			// Each node shows the name, the type without its eppt prefix, and the value.
			Assert.Equal(new[] { "Wait : _Bool : true", "Legs : _Collection : " }, tree.Nodes[0].Nodes.Cast<TreeNode>().Select(n => n.Text));
			Assert.Equal(new object[] { 2, "EP" }, new object[] { parameters.Count, parameters["Legs"].Parameters["Leg"].Value });

			// A second dialog on the same dictionary refuses a name that already exists.
			var again = new frmExecutionPattern(m_CEL, null, m_Patterns, "");
			again.Show();
			Ctl<TextBox>(again, "txtName").Text = "Legging";
			Assert.Equal(new[] { "Create execution pattern: Pattern with the same name already exists" }, AnswerDialogs(() => Click(again, "btnCreate")));
			again.Dispose();
		}

		/// <summary>Creates the strategy's default pattern for the type as the user would; gives the tree's texts below the root, depth first.</summary>
		private static List<string> CreateDefault(Form form, string name, eOrderType type)
		{
			Ctl<TextBox>(form, "txtName").Text = name;
			Ctl<CheckBox>(form, "chkDefaultPattern").Checked = true;
			Ctl<ComboBox>(form, "cmbType").SelectedItem = type;
			Click(form, "btnCreate");
			// The lambda is declared null first so that it can call itself; it yields each node's
			// text, then its children's, depth first.
			Func<TreeNodeCollection, IEnumerable<string>> texts = null;
			texts = nodes => nodes.Cast<TreeNode>().SelectMany(n => new[] { n.Text }.Concat(texts(n.Nodes)));
			return texts(Ctl<TreeView>(form, "tvPatternTree").Nodes[0].Nodes).ToList();
		}

		[Fact]
		public void ExecutionPattern_DefaultPatternOfTheStrategyForTheOrderType()
		{
			QUAREVIAStrategyDefinition strategy = null;
			// The strategy is defined inside create, after the engine has started; an unknown
			// formula name gives null.
			var form = Open(() => new frmExecutionPattern(m_CEL, strategy = m_CEL.DefineStrategy("Q.NQRatio"), m_Patterns, ""));
			Assert.Null(m_CEL.DefineStrategy("Q.NoSuchFormula"));
			List<string> limit = CreateDefault(form, "Lean", eOrderType.otLimit);
			// For a limit default, each leg of the formula is a collection item with its own order
			// type and payup.
			Assert.Equal(new[] { "Legs : _Collection : ", "F.US.ENQH27 : _CollectionItem : ", "OrderType : _String : otLimit", "Payup : _Double : 0",
				"F.US.EPH27 : _CollectionItem : ", "OrderType : _String : otMarket", "Payup : _Double : 0.5" }, limit);
			var again = new frmExecutionPattern(m_CEL, strategy, m_Patterns, "");
			again.Show();
			// Except keeps the distinct lines absent from the limit pattern; here only one order
			// type and one payup differ.
			Assert.Equal(new[] { "OrderType : _String : otStop", "Payup : _Double : 1" }, CreateDefault(again, "Stop", eOrderType.otStop).Except(limit));
			again.Dispose();
			Assert.Empty(Unexpected);
		}

		[Fact]
		public void ExecutionPattern_EditRemovesOneOrAll()
		{
			// The pattern is built through the engine before the dialog opens by name, so the tree
			// starts with its three parameters.
			QUAREVIAExecutionPattern pattern = m_CEL.CreateExecutionPattern(null, eOrderType.otUndefined);
			m_Patterns["Legging"] = pattern;
			pattern.Parameters.Add("Wait", eExecutionPatternParameterType.eppt_Bool, "true");
			pattern.Parameters.Add("Legs", eExecutionPatternParameterType.eppt_Collection).Parameters.Add("Leg", eExecutionPatternParameterType.eppt_String, "EP");
			pattern.Parameters.Add("Slices", eExecutionPatternParameterType.eppt_Int32, "3");
			var form = Open(() => new frmExecutionPattern(m_CEL, null, m_Patterns, "Legging"));
			TreeView tree = Ctl<TreeView>(form, "tvPatternTree");
			Assert.Equal(3, tree.Nodes[0].Nodes.Count);
			// Removing the Leg node empties Legs; removing Wait leaves two root parameters, and
			// the removed name then indexes to null.
			tree.SelectedNode = tree.Nodes[0].Nodes[1].Nodes[0];
			Click(form, "btnRemove");
			tree.SelectedNode = tree.Nodes[0].Nodes[0];
			Click(form, "btnRemove");
			Assert.Equal(new object[] { 2, 0, null }, new object[] { pattern.Parameters.Count, pattern.Parameters["Legs"].Parameters.Count, pattern.Parameters["Wait"] });
			Assert.Equal(new[] { "Legs : _Collection : ", "Slices : _Int32 : 3" }, tree.Nodes[0].Nodes.Cast<TreeNode>().Select(n => n.Text));
			Assert.Empty(tree.Nodes[0].Nodes[0].Nodes);
			// Remove All clears both the pattern and the tree.
			Click(form, "btnRemoveAll");
			Assert.Equal(new[] { 0, 0 }, new[] { pattern.Parameters.Count, tree.Nodes[0].Nodes.Count });
		}
	}
}
