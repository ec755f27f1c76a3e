/*
 * Lets the user build a new execution pattern or edit an existing one as a tree of named, typed
 * parameters. The pattern name is the root node, and each parameter is a child node labelled name
 * : type : value. Create asks the CEL object for a new pattern, either empty or pre-filled from
 * the strategy definition with a chosen order type, and stores it in the caller's dictionary under
 * its name. Add and Remove map the selected node back to its parameter by walking node texts from
 * the root (FindParameterPath, FindByName), then change the parameter collections and the tree in
 * step. EnableControls recomputes which fields and buttons are usable after each change.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace StrategyOrderPlacing
{
	/// <summary>
	/// Used as a modal dialog: OK and Cancel close it through their DialogResult, and PatternName
	/// and ExecutionPattern expose what was built.
	/// </summary>
	public class frmExecutionPattern : Form
{
		#region Privates

		/// <summary>
		/// Joins name, type and value in each parameter node's text; Remove and FindByName take the
		/// text before its first occurrence as the parameter name.
		/// </summary>
		private const string NAME_SEPARATOR = " : ";

		private QUAREVIA.CQGCEL m_CEL;
		private QUAREVIA.QUAREVIAStrategyDefinition m_StrategyDefinition;
		private QUAREVIA.QUAREVIAExecutionPattern m_ExecutionPattern;
		private QUAREVIA.QUAREVIAExecutionPatternParameter m_CurrentParam;
		/// <summary>
		/// The caller's name-to-pattern map; btnCreate adds the new pattern here as soon as it is
		/// created, before OK or Cancel is pressed.
		/// </summary>
		private Dictionary<string, QUAREVIA.QUAREVIAExecutionPattern> m_Patterns;
		private string m_PatternName;
		/// <summary>
		/// True when the form was opened with an empty name; only then can a name be typed and a
		/// pattern created.
		/// </summary>
		private bool m_IsNew;
		#endregion

		#region Constructor

		public frmExecutionPattern(QUAREVIA.CQGCEL cel, QUAREVIA.QUAREVIAStrategyDefinition strategyDefinition, Dictionary<string, 
			QUAREVIA.QUAREVIAExecutionPattern> patterns, string patternName)
			{
			InitializeComponent();
			m_CEL = cel;
			m_StrategyDefinition = strategyDefinition;
			m_Patterns = patterns;
			m_PatternName = patternName;
			m_IsNew = (patternName.Length == 0);
			// For an existing name the pattern must be in the dictionary, since InitializeControls
			// reads the parameters of the pattern found here.
			if (m_Patterns.ContainsKey(patternName))
				m_ExecutionPattern = m_Patterns[patternName];
			InitializeControls();
		}

		#endregion

		#region Properties

		public string PatternName { get { return m_PatternName; } }
		public QUAREVIA.QUAREVIAExecutionPattern ExecutionPattern { get { return m_ExecutionPattern; } }

		#endregion

		#region Panel event handlers

		private void txtName_TextChanged(object sender, EventArgs e)
		{
			EnableControls();
		}

		private void txtParamName_TextChanged(object sender, EventArgs e)
		{
			EnableControls();
		}

		private void btnAdd_Click(object sender, EventArgs e)
		{
			try
			{
				// A null result means the root or nothing is selected, so the parameter goes into
				// the pattern's top level; otherwise it becomes a child of the selected parameter.
				m_CurrentParam = FindParameterPath(tvPatternTree.SelectedNode);
				QUAREVIA.QUAREVIAExecutionPatternParameters parameters;
				if (m_CurrentParam == null)
					parameters = (QUAREVIA.QUAREVIAExecutionPatternParameters)m_ExecutionPattern.Parameters;
				else
					parameters = (QUAREVIA.QUAREVIAExecutionPatternParameters)m_CurrentParam.Parameters;
				string paramName = txtParamName.Text.Trim();
				QUAREVIA.eExecutionPatternParameterType type = (QUAREVIA.eExecutionPatternParameterType)cmbParamType.SelectedItem;
				string value = txtParamValue.Text.Trim();
				// A null from the indexer is taken as no parameter of that name at this level, so
				// duplicates are checked only among siblings.
				QUAREVIA.QUAREVIAExecutionPatternParameter param = parameters[paramName];
				if (param == null)
				{
					param = parameters.Add(paramName, type, value);
					AddParamToView(param, tvPatternTree.SelectedNode);
				}
				else
					ErrorHandler.ShowErrorMessage("Parameter with the same name already exists", "Add pattern parameter", this);
				EnableControls();
			}
			catch (Exception ex)
			{
				ErrorHandler.HandleError("frmExecutionPattern", "btnAdd_Click", ex);
			}
		}

		#endregion

		private void chkDefaultPattern_CheckedChanged(object sender, EventArgs e)
		{
			cmbType.Enabled = chkDefaultPattern.Checked;
		}

		private void btnCreate_Click(object sender, EventArgs e)
		{
			// The name is used untrimmed, although the Create button only needs it to be non-blank
			// after trimming.
			m_PatternName = txtName.Text;
			if (m_Patterns.ContainsKey(m_PatternName))
			{
				ErrorHandler.ShowErrorMessage("Pattern with the same name already exists", "Create execution pattern", this);
				return;
			}
			try
			{
				// The root node is added before the pattern is created so that default parameters
				// can be shown beneath it.
				TreeNode newNode = AddItemToTree(m_PatternName, null);
				// Without the default option the pattern starts empty, with no strategy definition
				// and an undefined order type.
				if (!chkDefaultPattern.Checked)
					m_ExecutionPattern = (QUAREVIA.QUAREVIAExecutionPattern)m_CEL.CreateExecutionPattern(null, QUAREVIA.eOrderType.otUndefined);
				else
				{
					QUAREVIA.eOrderType type = (QUAREVIA.eOrderType)cmbType.SelectedItem;
					m_ExecutionPattern = (QUAREVIA.QUAREVIAExecutionPattern)m_CEL.CreateExecutionPattern(m_StrategyDefinition, type);
					ShowPatternParameters(m_ExecutionPattern.Parameters, newNode);
				}
				// Selecting the root makes the next Add go to the top level.
				tvPatternTree.SelectedNode = tvPatternTree.Nodes[0];
				m_Patterns[m_PatternName] = m_ExecutionPattern;
				// With m_ExecutionPattern now set, EnableControls locks the name field and the
				// Create button.
				EnableControls();
			}
			catch (Exception ex)
			{
				ErrorHandler.HandleError("frmExecutionPattern", "btnCreate_Click", ex);
			}
		}

		private void tvPatternTree_AfterSelect(object sender, TreeViewEventArgs e)
		{
			EnableControls();
		}

		private void btnRemove_Click(object sender, EventArgs e)
		{
			TreeNode selectedNode = tvPatternTree.SelectedNode;
			TreeNode parentNode = selectedNode.Parent;
			// Takes the text before the first separator, e.g. "Qty : _Int32 : 5" gives "Qty"; the
			// button is enabled only for a non-root node, so parentNode is not null here.
			string toRemove = selectedNode.Text.Substring(0, selectedNode.Text.IndexOf(NAME_SEPARATOR));
			// A parent without its own parent is the root, so the parameter is in the pattern's
			// top-level collection; otherwise the parent node's parameter is looked up and the
			// child removed from it.
			if (parentNode.Parent == null)
				((QUAREVIA.QUAREVIAExecutionPatternParameters)m_ExecutionPattern.Parameters).Remove(toRemove);
			else
				((QUAREVIA.QUAREVIAExecutionPatternParameters)((QUAREVIA.QUAREVIAExecutionPatternParameter)
					FindParameterPath(parentNode)).Parameters).Remove(toRemove);
			selectedNode.Remove();
		}

		private void btnRemoveAll_Click(object sender, EventArgs e)
		{
			//due to indexing of collections, start with highest
			for (int i = ((QUAREVIA.QUAREVIAExecutionPatternParameters)m_ExecutionPattern.Parameters).Count - 1; i >= 0; i--) 
				((QUAREVIA.QUAREVIAExecutionPatternParameters)m_ExecutionPattern.Parameters).Remove(i);
			// Only the root's children are cleared, so the pattern name node stays.
			tvPatternTree.Nodes[0].Nodes.Clear();
			EnableControls();
		}

		private void cmbParamType_SelectedIndexChanged(object sender, EventArgs e)
		{
			// The old value is cleared because it may not suit the new type; collection types
			// leave the value field disabled.
			txtParamValue.Text = string.Empty;
			EnableControls();
		}

		#region Built-in
		/// <summary>
		/// Needs cmbParamType to have a selected item, since casting a null SelectedItem to the
		/// enum throws; InitializeControls fills both combo boxes before anything calls it.
		/// </summary>
		private void EnableControls()
		{
			bool newName = (txtName.Text.Trim().Length > 0);
			bool isCreated = (m_ExecutionPattern != null);
			bool hasItems = (tvPatternTree.Nodes.Count > 0);
			// Excludes the root node, which has no parent, so Remove never targets the pattern
			// itself.
			bool paramSelected = (tvPatternTree.SelectedNode != null 
				&& tvPatternTree.SelectedNode.Parent != null);
			bool isCollectionType = IsCollectionType((QUAREVIA.eExecutionPatternParameterType)cmbParamType.SelectedItem);

			// The name, Create and default-pattern controls are usable only before a pattern
			// exists; the default option also needs a strategy definition.
			txtName.Enabled = (m_IsNew && !isCreated);
			btnCreate.Enabled = (txtName.Enabled && newName);
			chkDefaultPattern.Enabled = (!isCreated && m_StrategyDefinition != null);
			cmbType.Enabled = (chkDefaultPattern.Checked && !isCreated);
			bool newName1 = (txtParamName.Text.Trim().Length > 0);
			txtParamName.Enabled = (isCreated);
			// A type can be picked and Add pressed only once the pattern exists and the parameter
			// name is non-blank.
			cmbParamType.Enabled = (isCreated && newName1);
			txtParamValue.Enabled = (cmbParamType.Enabled && !isCollectionType);
			btnAdd.Enabled = cmbParamType.Enabled;
			btnRemove.Enabled = (isCreated && paramSelected && hasItems);
			// hasItems counts the root node too, so RemoveAll stays enabled after every parameter
			// is gone.
			btnRemoveAll.Enabled = (isCreated && hasItems);
		}

		private void InitializeOrderTypeCombobox()
		{
			cmbParamType.Items.Clear();
			// Only market, limit and stop are offered for a default pattern, with the first
			// preselected.
			cmbType.Items.Add(QUAREVIA.eOrderType.otMarket);
			cmbType.Items.Add(QUAREVIA.eOrderType.otLimit);
			cmbType.Items.Add(QUAREVIA.eOrderType.otStop);
			cmbType.SelectedIndex = 0;
		}

		private void InitializePatternParameterTypeCombobox()
		{
			cmbParamType.Items.Clear();
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_Bool);
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_Double);
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_Int32);
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_String);
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_Object);
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_Collection);
			cmbParamType.Items.Add(QUAREVIA.eExecutionPatternParameterType.eppt_CollectionItem);
			// Setting the index raises SelectedIndexChanged, which clears the value field and runs
			// EnableControls with a valid item.
			cmbParamType.SelectedIndex = 0;
		}

		private void InitializeControls()
		{
			InitializeOrderTypeCombobox();
			InitializePatternParameterTypeCombobox();
			// For an existing pattern the root node is built from the stored name and filled with
			// the pattern's parameters.
			if (!m_IsNew)
			{
				txtName.Text = m_PatternName;
				ShowPatternParameters(m_ExecutionPattern.Parameters, AddItemToTree(m_PatternName, null));
			}
			EnableControls();
		}

		private void AddParamToView(QUAREVIA.QUAREVIAExecutionPatternParameter patternParam, TreeNode parent)
		{
			QUAREVIA.eExecutionPatternParameterType paraType = patternParam.Type;
			// For a parameter Qty of type eppt_Int32 with value 5, the node reads "Qty : _Int32 :
			// 5".
			string itemName = patternParam.Name.ToString() + NAME_SEPARATOR + TypeToString(paraType)
				+ NAME_SEPARATOR + patternParam.Value.ToString();
			TreeNode newNode = AddItemToTree(itemName, parent);

			// Parameters of these types are expanded recursively, so nested parameters appear as
			// child nodes.
			if (IsCollectionType(paraType))
				ShowPatternParameters(patternParam.Parameters, newNode);
		}

		private TreeNode AddItemToTree(string itemName, TreeNode parentNode)
		{
			TreeNode newNode = new TreeNode(itemName);
			if (parentNode == null)
				tvPatternTree.Nodes.Add(newNode);
			else
				parentNode.Nodes.Add(newNode);
			return newNode;
		}

		private void ShowPatternParameters(QUAREVIA.QUAREVIAExecutionPatternParameters parameters, TreeNode parent)
		{
			// Null entries are skipped, and EnableControls runs once for each collection level
			// shown.
			foreach (QUAREVIA.QUAREVIAExecutionPatternParameter param in parameters)
				if (param != null)
					AddParamToView(param, parent);
			EnableControls();
		}

		private QUAREVIA.QUAREVIAExecutionPatternParameter FindParameterPath(TreeNode node)
		{
			TreeNode n = node;
			// Pushing each text from the node up to the root leaves the pattern name on top. For
			// root P, child "A : ..." and grandchild "B : ...", the stack after popping P holds A
			// over B.
			Stack<object> names = new Stack<object>();
			while (n != null)
			{
				names.Push(n.Text);
				n = n.Parent;
			}
			// A null node pushes nothing; a root node leaves an empty stack after the pop, which
			// FindByName turns into null.
			if (names.Count == 0)
				return null;
			names.Pop(); //pop pattern name
			return FindByName(m_ExecutionPattern.Parameters as QUAREVIA.QUAREVIAExecutionPatternParameters, names);
		}

		/// <summary>
		/// Matches the top name at the current level, pops it and recurses into the match's
		/// children until the stack is empty; for A over B it finds A at the top level, then B
		/// among A's parameters, and returns B.
		/// </summary>
		private QUAREVIA.QUAREVIAExecutionPatternParameter FindByName(QUAREVIA.QUAREVIAExecutionPatternParameters parameters, Stack<object> names)
		{
			QUAREVIA.QUAREVIAExecutionPatternParameter param = null;
			if (names.Count != 0)
			{
				string name = names.Peek().ToString();
				int nameIndex = name.IndexOf(NAME_SEPARATOR);
				name = name.Substring(0, nameIndex);
				foreach (QUAREVIA.QUAREVIAExecutionPatternParameter p in parameters)
				{
					if (p.Name == name)
					{
						param = p;
						break;
					}
				}
				names.Pop();
			}
			if (names.Count == 0)
				return param;
			return FindByName(param.Parameters as QUAREVIA.QUAREVIAExecutionPatternParameters, names);
		}

		/// <summary>
		/// These three types are treated as holding child parameters: they get no value entry and
		/// are expanded in the tree.
		/// </summary>
		private bool IsCollectionType(QUAREVIA.eExecutionPatternParameterType type)
		{
			return ((type ==	QUAREVIA.eExecutionPatternParameterType.eppt_Collection) ||
			        (type ==	QUAREVIA.eExecutionPatternParameterType.eppt_CollectionItem) ||
			        (type ==	QUAREVIA.eExecutionPatternParameterType.eppt_Object));
		}

		private string TypeToString(QUAREVIA.eExecutionPatternParameterType type)
		{
			// Drops the first four characters of the enum name, so eppt_Double becomes "_Double".
			return type.ToString().Substring(4);
		}

		/// <summary>
		/// Accepts the seven names in any case and parses them with the eppt_ prefix, ignoring
		/// case, e.g. "INT32" gives eppt_Int32; any other text throws ArgumentException.
		/// </summary>
		private QUAREVIA.eExecutionPatternParameterType StringToType(string typeStr)
		{
			switch (typeStr.ToLower())
			{
				case "bool":
				case "int32":
				case "double":
				case "string":
				case "object":
				case "collection":
				case "collectionitem":
					return (QUAREVIA.eExecutionPatternParameterType)Enum.Parse(typeof(QUAREVIA.eExecutionPatternParameterType), "eppt_" + typeStr, true);
				default:
					throw new ArgumentException("Unknown parameter type.", "typeStr");
			}
		}
		#endregion
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// Builds the controls and wires the handlers; the constructor calls it before
		/// InitializeControls, so the handlers fired while filling the combo boxes are already
		/// attached.
		/// </summary>
		private void InitializeComponent()
		{
			cmbParamType = new System.Windows.Forms.ComboBox();
			tvPatternTree = new System.Windows.Forms.TreeView();
			grbPattern = new System.Windows.Forms.GroupBox();
			chkDefaultPattern = new System.Windows.Forms.CheckBox();
			cmbType = new System.Windows.Forms.ComboBox();
			lblType = new System.Windows.Forms.Label();
			btnCreate = new System.Windows.Forms.Button();
			txtName = new System.Windows.Forms.TextBox();
			lblName = new System.Windows.Forms.Label();
			lblParamType = new System.Windows.Forms.Label();
			grbParameters = new System.Windows.Forms.GroupBox();
			btnRemoveAll = new System.Windows.Forms.Button();
			btnRemove = new System.Windows.Forms.Button();
			txtParamValue = new System.Windows.Forms.TextBox();
			lblParamValue = new System.Windows.Forms.Label();
			btnAdd = new System.Windows.Forms.Button();
			txtParamName = new System.Windows.Forms.TextBox();
			lblParamName = new System.Windows.Forms.Label();
			btnCancel = new System.Windows.Forms.Button();
			btnOk = new System.Windows.Forms.Button();
			grbPattern.SuspendLayout();
			grbParameters.SuspendLayout();
			this.SuspendLayout();
			cmbParamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			cmbParamType.FormattingEnabled = true;
			cmbParamType.Location = new System.Drawing.Point(55, 56);
			cmbParamType.Name = "cmbParamType";
			cmbParamType.Size = new System.Drawing.Size(121, 21);
			cmbParamType.TabIndex = 4;
			cmbParamType.SelectedIndexChanged += new System.EventHandler(this.cmbParamType_SelectedIndexChanged);
			tvPatternTree.HideSelection = false;
			tvPatternTree.Location = new System.Drawing.Point(12, 12);
			tvPatternTree.Name = "tvPatternTree";
			tvPatternTree.Size = new System.Drawing.Size(268, 295);
			tvPatternTree.TabIndex = 0;
			tvPatternTree.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.tvPatternTree_AfterSelect);
			grbPattern.Controls.Add(this.chkDefaultPattern);
			grbPattern.Controls.Add(this.cmbType);
			grbPattern.Controls.Add(this.lblType);
			grbPattern.Controls.Add(this.btnCreate);
			grbPattern.Controls.Add(this.txtName);
			grbPattern.Controls.Add(this.lblName);
			grbPattern.Location = new System.Drawing.Point(303, 12);
			grbPattern.Name = "grbPattern";
			grbPattern.RightToLeft = System.Windows.Forms.RightToLeft.No;
			grbPattern.Size = new System.Drawing.Size(389, 103);
			grbPattern.TabIndex = 1;
			grbPattern.TabStop = false;
			grbPattern.Text = "Pattern";
			chkDefaultPattern.AutoSize = true;
			chkDefaultPattern.Location = new System.Drawing.Point(184, 58);
			chkDefaultPattern.Name = "chkDefaultPattern";
			chkDefaultPattern.Size = new System.Drawing.Size(97, 17);
			chkDefaultPattern.TabIndex = 5;
			chkDefaultPattern.Text = "Default Pattern";
			chkDefaultPattern.UseVisualStyleBackColor = true;
			chkDefaultPattern.CheckedChanged += new System.EventHandler(this.chkDefaultPattern_CheckedChanged);
			cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			cmbType.Location = new System.Drawing.Point(55, 56);
			cmbType.Name = "cmbType";
			cmbType.Size = new System.Drawing.Size(121, 21);
			cmbType.TabIndex = 6;
			lblType.Location = new System.Drawing.Point(6, 54);
			lblType.Name = "lblType";
			lblType.Size = new System.Drawing.Size(61, 23);
			lblType.TabIndex = 3;
			lblType.Text = "Type :";
			lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			btnCreate.Location = new System.Drawing.Point(305, 21);
			btnCreate.Name = "btnCreate";
			btnCreate.Size = new System.Drawing.Size(75, 23);
			btnCreate.TabIndex = 2;
			btnCreate.Text = "Create";
			btnCreate.UseVisualStyleBackColor = true;
			btnCreate.Click += new System.EventHandler(this.btnCreate_Click);
			txtName.Location = new System.Drawing.Point(55, 23);
			txtName.Name = "txtName";
			txtName.Size = new System.Drawing.Size(226, 20);
			txtName.TabIndex = 1;
			txtName.TextChanged += new System.EventHandler(this.txtName_TextChanged);
			lblName.Location = new System.Drawing.Point(5, 21);
			lblName.Name = "lblName";
			lblName.Size = new System.Drawing.Size(61, 23);
			lblName.TabIndex = 0;
			lblName.Text = "Name :";
			lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			lblParamType.Location = new System.Drawing.Point(6, 54);
			lblParamType.Name = "lblParamType";
			lblParamType.Size = new System.Drawing.Size(61, 23);
			lblParamType.TabIndex = 3;
			lblParamType.Text = "Type :";
			lblParamType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			grbParameters.Controls.Add(this.btnRemoveAll);
			grbParameters.Controls.Add(this.btnRemove);
			grbParameters.Controls.Add(this.txtParamValue);
			grbParameters.Controls.Add(this.lblParamValue);
			grbParameters.Controls.Add(this.cmbParamType);
			grbParameters.Controls.Add(this.lblParamType);
			grbParameters.Controls.Add(this.btnAdd);
			grbParameters.Controls.Add(this.txtParamName);
			grbParameters.Controls.Add(this.lblParamName);
			grbParameters.Location = new System.Drawing.Point(303, 131);
			grbParameters.Name = "grbParameters";
			grbParameters.RightToLeft = System.Windows.Forms.RightToLeft.No;
			grbParameters.Size = new System.Drawing.Size(389, 134);
			grbParameters.TabIndex = 2;
			grbParameters.TabStop = false;
			grbParameters.Text = "Parameters";
			btnRemoveAll.Location = new System.Drawing.Point(305, 89);
			btnRemoveAll.Name = "btnRemoveAll";
			btnRemoveAll.Size = new System.Drawing.Size(75, 23);
			btnRemoveAll.TabIndex = 8;
			btnRemoveAll.Text = "RemoveAll";
			btnRemoveAll.UseVisualStyleBackColor = true;
			btnRemoveAll.Click += new System.EventHandler(this.btnRemoveAll_Click);
			btnRemove.Location = new System.Drawing.Point(305, 54);
			btnRemove.Name = "btnRemove";
			btnRemove.Size = new System.Drawing.Size(75, 23);
			btnRemove.TabIndex = 7;
			btnRemove.Text = "Remove";
			btnRemove.UseVisualStyleBackColor = true;
			btnRemove.Click += new System.EventHandler(this.btnRemove_Click);
			txtParamValue.Location = new System.Drawing.Point(56, 92);
			txtParamValue.Name = "txtParamValue";
			txtParamValue.Size = new System.Drawing.Size(120, 20);
			txtParamValue.TabIndex = 6;
			lblParamValue.Location = new System.Drawing.Point(6, 90);
			lblParamValue.Name = "lblParamValue";
			lblParamValue.Size = new System.Drawing.Size(61, 23);
			lblParamValue.TabIndex = 5;
			lblParamValue.Text = "Value :";
			lblParamValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			btnAdd.Location = new System.Drawing.Point(305, 21);
			btnAdd.Name = "btnAdd";
			btnAdd.Size = new System.Drawing.Size(75, 23);
			btnAdd.TabIndex = 2;
			btnAdd.Text = "Add";
			btnAdd.UseVisualStyleBackColor = true;
			btnAdd.Click += new System.EventHandler(this.btnAdd_Click);
			txtParamName.Location = new System.Drawing.Point(55, 23);
			txtParamName.Name = "txtParamName";
			txtParamName.Size = new System.Drawing.Size(226, 20);
			txtParamName.TabIndex = 1;
			txtParamName.TextChanged += new System.EventHandler(this.txtParamName_TextChanged);
			lblParamName.Location = new System.Drawing.Point(5, 21);
			lblParamName.Name = "lblParamName";
			lblParamName.Size = new System.Drawing.Size(61, 23);
			lblParamName.TabIndex = 0;
			lblParamName.Text = "Name :";
			lblParamName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			btnCancel.Location = new System.Drawing.Point(608, 284);
			btnCancel.Name = "btnCancel";
			btnCancel.Size = new System.Drawing.Size(75, 23);
			btnCancel.TabIndex = 9;
			btnCancel.Text = "Cancel";
			btnCancel.UseVisualStyleBackColor = true;
			btnOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			btnOk.Location = new System.Drawing.Point(509, 284);
			btnOk.Name = "btnOk";
			btnOk.Size = new System.Drawing.Size(75, 23);
			btnOk.TabIndex = 10;
			btnOk.Text = "OK";
			btnOk.UseVisualStyleBackColor = true;
			this.AcceptButton = btnOk;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = btnCancel;
			this.ClientSize = new System.Drawing.Size(704, 317);
			this.Controls.Add(this.btnOk);
			this.Controls.Add(this.btnCancel);
			this.Controls.Add(this.grbParameters);
			this.Controls.Add(this.grbPattern);
			this.Controls.Add(this.tvPatternTree);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Name = "frmExecutionPattern";
			this.Text = "Execution Pattern";
			grbPattern.ResumeLayout(false);
			grbPattern.PerformLayout();
			grbParameters.ResumeLayout(false);
			grbParameters.PerformLayout();
			this.ResumeLayout(false);

		}

		/// <summary>
		/// Never assigned in InitializeComponent, so Dispose only reaches the base Dispose.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		private System.Windows.Forms.TreeView tvPatternTree;
		private System.Windows.Forms.GroupBox grbPattern;
		private System.Windows.Forms.Button btnCreate;
		private System.Windows.Forms.TextBox txtName;
		private System.Windows.Forms.Label lblName;
		private System.Windows.Forms.CheckBox chkDefaultPattern;
		private System.Windows.Forms.ComboBox cmbType;
		private System.Windows.Forms.Label lblType;
		private System.Windows.Forms.Label lblParamType;
		private System.Windows.Forms.GroupBox grbParameters;
		private System.Windows.Forms.Button btnRemoveAll;
		private System.Windows.Forms.Button btnRemove;
		private System.Windows.Forms.TextBox txtParamValue;
		private System.Windows.Forms.Label lblParamValue;
		private System.Windows.Forms.Button btnAdd;
		private System.Windows.Forms.TextBox txtParamName;
		private System.Windows.Forms.Label lblParamName;
		private System.Windows.Forms.Button btnCancel;
		private System.Windows.Forms.Button btnOk;
		private System.Windows.Forms.ComboBox cmbParamType;
	}
	}
