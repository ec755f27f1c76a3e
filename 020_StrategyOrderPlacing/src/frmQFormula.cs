/*
 * Provides a dialog that asks the shared CQGCEL engine for QFormula definitions and lets the user
 * pick one. Pressing Request Definitions starts an asynchronous request. The result arrives
 * through the QFormulaDefinitionsResolved event, whose handler stores the collection and fills the
 * combo box. Each selection copies that definition's number, expression and execution pattern into
 * read-only fields and records its "Q."-prefixed name. After the dialog closes, a caller reads the
 * two public properties.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

using QUAREVIA;

namespace StrategyOrderPlacing
{
    public class frmQFormula : Form
    {
        #region Visual Component

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.GroupBox grbQFormulaProperties;
        private System.Windows.Forms.Button btnRequestDefinitions;
        private System.Windows.Forms.TextBox txtNumber;
        private System.Windows.Forms.Label lblNumber;
        private System.Windows.Forms.ComboBox cmbQFormulaDef;
        private System.Windows.Forms.Label lblQFormulaDef;
        private System.Windows.Forms.Label lblExpression;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.RichTextBox rtxtExpression;
        private System.Windows.Forms.Label lblStatus;
        private System.Windows.Forms.TextBox txtStatus;
        private System.Windows.Forms.Label lblExecutionPattern;
        private System.Windows.Forms.TextBox txtExecutionPattern;

        #endregion

        #region Variables

        // internal CEL object
        private QUAREVIA.CQGCEL m_CEL;

        // QFormulaDefinitions object
        private CQGQFormulaDefinitions m_QFormulaDefintions;

        // Current selected Q formula definition name
        private string m_QFormulaDefName;

        #endregion

        #region Constructor

        /// <summary>
        /// The resolved-event subscription is made on the shared engine here, so it needs the
        /// FormClosed detach below.
        /// </summary>
        public frmQFormula(QUAREVIA.CQGCEL cel)
        {
            InitializeComponent();
            m_CEL = cel;
            m_CEL.QFormulaDefinitionsResolved += new _ICQGCELEvents_QFormulaDefinitionsResolvedEventHandler(cel_QFormulaDefinitionsResolved);
            // Detached on close, so that a closed dialog no longer answers the shared engine.
            FormClosed += (sender, e) => m_CEL.QFormulaDefinitionsResolved -= cel_QFormulaDefinitionsResolved;
        }

        #endregion

        #region QFormulaDefinitionName, QFormulaDefinitionExecutionPattern - properties

        /// <summary>
        /// Returns "Q." followed by the selected definition's name. It stays null until a
        /// definition has been selected.
        /// </summary>
        public string QFormulaDefinitionName
        {
            get
            {
                return m_QFormulaDefName;
            }
        }

        /// <summary>
        /// Returns the displayed text, so it is "N/A" if no definition was ever selected.
        /// </summary>
        public string QFormulaDefinitionExecutionPattern
        {
            get
            {
                return txtExecutionPattern.Text;
            }
        }

        #endregion

        #region Event handlers

        private void btnRequestDefinitions_Click(object sender, EventArgs e)
        {
            try
            {
                // Request definitions
                m_CEL.RequestQFormulaDefinitions();
                // The button stays disabled while the request is pending, which prevents duplicate
                // requests. The resolved handler enables it again only in its "Failed" branch.
                txtStatus.Text = "InProgress";
                btnRequestDefinitions.Enabled = false;
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmQFormula", "btnRequestDefinitions_Click", ex);
            }
        }

        private void cmbQFormulaDef_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Set QFormula definition, number and expression fields
            CQGQFormulaDefinition objQFormulaDef;
            // The combo holds only definition names, so the definition is looked up by name in the
            // stored collection. If nothing is found, the fields keep their previous values.
            objQFormulaDef = m_QFormulaDefintions.get_ItemByName((string)cmbQFormulaDef.SelectedItem);
            if (objQFormulaDef != null)
            {
                txtNumber.Text = objQFormulaDef.Number.ToString();
                rtxtExpression.Text = objQFormulaDef.Expression;
                txtExecutionPattern.Text = objQFormulaDef.ExecutionPattern;
                // Example: a definition named "ABC" gives "Q.ABC".
                m_QFormulaDefName = "Q." + objQFormulaDef.Name;
            }
        }

        // QFormula definitions resolved event handler
        private void cel_QFormulaDefinitionsResolved(CQGQFormulaDefinitions quarevia_qformula_definitions, QUAREVIAError quarevia_error)
        {
            // Check the error object to determine whether the definitions were resolved successfully
            if (m_CEL.IsValid(quarevia_error))
            {
                // This branch runs when IsValid returns true for the error object: the status
                // shows "Failed", requesting is allowed again, and the error description is shown.
                txtStatus.Text = "Failed";
                btnRequestDefinitions.Enabled = true;
                ErrorHandler.ShowErrorMessage(quarevia_error.Description, "QFormulaDefinitions resolved", this);
            }
            else
            {
                txtStatus.Text = "Success";
                // The collection is kept because later selections look definitions up in it by
                // name.
                m_QFormulaDefintions = quarevia_qformula_definitions;
                FillQFormulaDefinitions();
            }
        }

        // Fill the ComboBox with QFormula definitions
        private void FillQFormulaDefinitions()
        {
            // Clearing first stops a repeated request from adding the same names twice.
            cmbQFormulaDef.Items.Clear();
            // With an empty collection the combo stays empty and nothing is selected, so the
            // detail fields keep their earlier text.
            if (m_QFormulaDefintions.Count > 0)
            {
                foreach (CQGQFormulaDefinition objQFormulaDef in m_QFormulaDefintions)
                    cmbQFormulaDef.Items.Add(objQFormulaDef.Name);

                // Selecting the first entry raises SelectedIndexChanged, which fills the detail
                // fields and QFormulaDefinitionName without any user action.
                cmbQFormulaDef.SelectedIndex = 0;
            }
        }

        #endregion

        #region Windows Form Designer generated code - do not modify!!!

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        /// <summary>
        /// OK and Cancel carry DialogResult values, so they close the dialog when it is shown
        /// modally. Every detail field is read-only and starts as "N/A".
        /// </summary>
        private void InitializeComponent()
        {
            this.grbQFormulaProperties = new System.Windows.Forms.GroupBox();
            this.txtStatus = new System.Windows.Forms.TextBox();
            this.lblStatus = new System.Windows.Forms.Label();
            this.rtxtExpression = new System.Windows.Forms.RichTextBox();
            this.lblExpression = new System.Windows.Forms.Label();
            this.btnRequestDefinitions = new System.Windows.Forms.Button();
            this.txtNumber = new System.Windows.Forms.TextBox();
            this.lblNumber = new System.Windows.Forms.Label();
            this.cmbQFormulaDef = new System.Windows.Forms.ComboBox();
            this.lblQFormulaDef = new System.Windows.Forms.Label();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.txtExecutionPattern = new System.Windows.Forms.TextBox();
            this.lblExecutionPattern = new System.Windows.Forms.Label();
            this.grbQFormulaProperties.SuspendLayout();
            this.SuspendLayout();
            // 
            // grbQFormulaProperties
            // 
            this.grbQFormulaProperties.Controls.Add(this.lblExecutionPattern);
            this.grbQFormulaProperties.Controls.Add(this.txtExecutionPattern);
            this.grbQFormulaProperties.Controls.Add(this.txtStatus);
            this.grbQFormulaProperties.Controls.Add(this.lblStatus);
            this.grbQFormulaProperties.Controls.Add(this.rtxtExpression);
            this.grbQFormulaProperties.Controls.Add(this.lblExpression);
            this.grbQFormulaProperties.Controls.Add(this.btnRequestDefinitions);
            this.grbQFormulaProperties.Controls.Add(this.txtNumber);
            this.grbQFormulaProperties.Controls.Add(this.lblNumber);
            this.grbQFormulaProperties.Controls.Add(this.cmbQFormulaDef);
            this.grbQFormulaProperties.Controls.Add(this.lblQFormulaDef);
            this.grbQFormulaProperties.Location = new System.Drawing.Point(12, 12);
            this.grbQFormulaProperties.Name = "grbQFormulaProperties";
            this.grbQFormulaProperties.Size = new System.Drawing.Size(479, 200);
            this.grbQFormulaProperties.TabIndex = 0;
            this.grbQFormulaProperties.TabStop = false;
            this.grbQFormulaProperties.Text = "QFormula Properties";
            // 
            // txtStatus
            // 
            this.txtStatus.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.txtStatus.Location = new System.Drawing.Point(9, 129);
            this.txtStatus.Name = "txtStatus";
            this.txtStatus.ReadOnly = true;
            this.txtStatus.Size = new System.Drawing.Size(179, 20);
            this.txtStatus.TabIndex = 10;
            this.txtStatus.Text = "N/A";
            // 
            // lblStatus
            // 
            this.lblStatus.Location = new System.Drawing.Point(6, 103);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(182, 23);
            this.lblStatus.TabIndex = 9;
            this.lblStatus.Text = "Status";
            this.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // rtxtExpression
            // 
            this.rtxtExpression.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.rtxtExpression.Location = new System.Drawing.Point(224, 92);
            this.rtxtExpression.Name = "rtxtExpression";
            this.rtxtExpression.ReadOnly = true;
            this.rtxtExpression.Size = new System.Drawing.Size(249, 60);
            this.rtxtExpression.TabIndex = 8;
            this.rtxtExpression.Text = "N/A";
            // 
            // lblExpression
            // 
            this.lblExpression.Location = new System.Drawing.Point(221, 69);
            this.lblExpression.Name = "lblExpression";
            this.lblExpression.Size = new System.Drawing.Size(226, 22);
            this.lblExpression.TabIndex = 6;
            this.lblExpression.Text = "Expression";
            this.lblExpression.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // btnRequestDefinitions
            // 
            this.btnRequestDefinitions.Location = new System.Drawing.Point(9, 77);
            this.btnRequestDefinitions.Name = "btnRequestDefinitions";
            this.btnRequestDefinitions.Size = new System.Drawing.Size(179, 23);
            this.btnRequestDefinitions.TabIndex = 5;
            this.btnRequestDefinitions.Text = "Request Definitions";
            this.btnRequestDefinitions.UseVisualStyleBackColor = true;
            this.btnRequestDefinitions.Click += new System.EventHandler(this.btnRequestDefinitions_Click);
            // 
            // txtNumber
            // 
            this.txtNumber.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.txtNumber.Location = new System.Drawing.Point(224, 47);
            this.txtNumber.Name = "txtNumber";
            this.txtNumber.ReadOnly = true;
            this.txtNumber.Size = new System.Drawing.Size(249, 20);
            this.txtNumber.TabIndex = 4;
            this.txtNumber.Text = "N/A";
            // 
            // lblNumber
            // 
            this.lblNumber.Location = new System.Drawing.Point(221, 24);
            this.lblNumber.Name = "lblNumber";
            this.lblNumber.Size = new System.Drawing.Size(226, 23);
            this.lblNumber.TabIndex = 3;
            this.lblNumber.Text = "Number";
            this.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // cmbQFormulaDef
            // 
            this.cmbQFormulaDef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbQFormulaDef.FormattingEnabled = true;
            this.cmbQFormulaDef.Location = new System.Drawing.Point(9, 47);
            this.cmbQFormulaDef.Name = "cmbQFormulaDef";
            this.cmbQFormulaDef.Size = new System.Drawing.Size(179, 21);
            this.cmbQFormulaDef.TabIndex = 0;
            this.cmbQFormulaDef.SelectedIndexChanged += new System.EventHandler(this.cmbQFormulaDef_SelectedIndexChanged);
            // 
            // lblQFormulaDef
            // 
            this.lblQFormulaDef.Location = new System.Drawing.Point(9, 21);
            this.lblQFormulaDef.Name = "lblQFormulaDef";
            this.lblQFormulaDef.Size = new System.Drawing.Size(179, 26);
            this.lblQFormulaDef.TabIndex = 0;
            this.lblQFormulaDef.Text = "QFormula Definitions";
            this.lblQFormulaDef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // btnOK
            // 
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.Location = new System.Drawing.Point(331, 218);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 1;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(416, 218);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 2;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // txtExecutionPattern
            // 
            this.txtExecutionPattern.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.txtExecutionPattern.Location = new System.Drawing.Point(224, 174);
            this.txtExecutionPattern.Name = "txtExecutionPattern";
            this.txtExecutionPattern.ReadOnly = true;
            this.txtExecutionPattern.Size = new System.Drawing.Size(249, 20);
            this.txtExecutionPattern.TabIndex = 12;
            this.txtExecutionPattern.Text = "N/A";
            // 
            // lblExecutionPattern
            // 
            this.lblExecutionPattern.Location = new System.Drawing.Point(221, 155);
            this.lblExecutionPattern.Name = "lblExecutionPattern";
            this.lblExecutionPattern.Size = new System.Drawing.Size(226, 16);
            this.lblExecutionPattern.TabIndex = 11;
            this.lblExecutionPattern.Text = "Execution Pattern";
            this.lblExecutionPattern.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // frmQFormula
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(503, 253);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.grbQFormulaProperties);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "frmQFormula";
            this.Text = "QFormula Definitions";
            this.grbQFormulaProperties.ResumeLayout(false);
            this.grbQFormulaProperties.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

    }
}
