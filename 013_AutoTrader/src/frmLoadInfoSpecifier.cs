/*
 * Fills a fixed-size dialog with the definition names and account labels taken from the given
 * objects, then preselects the first entry of each list. The constructor must call
 * InitializeComponent first, because the combo boxes only exist after it runs.
 */
using System.Drawing;
using System.Windows.Forms;

namespace AutoTrader
{
    /// <summary>
    /// Asks for a new auto trade: its name, the trading system definition, the account
    /// ("GWAccountID / GWAccountName") and whether it trades by signals or by statistics.
    /// </summary>
    public class frmLoadInfoSpecifier : System.Windows.Forms.Form
    {
        internal System.Windows.Forms.TextBox txtName;
        internal System.Windows.Forms.ComboBox cmbDefinition;
        internal System.Windows.Forms.ComboBox cmbAccount;
        /// <summary>
        /// Starts checked, and shares the form as container with btnSignals, so checking one radio
        /// button clears the other.
        /// </summary>
        internal System.Windows.Forms.RadioButton btnStatistics;
        internal System.Windows.Forms.RadioButton btnSignals;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.Button btnCancel;

        public frmLoadInfoSpecifier(QUAREVIA.CQGCEL CEL, QUAREVIA.QUAREVIATradingSystemDefinitions definitions)
        {
            InitializeComponent();

            // The definitions are null until they resolve.
            if (definitions != null)
            {
                foreach (QUAREVIA.QUAREVIATradingSystemDefinition definition in definitions)
                {
                    cmbDefinition.Items.Add(definition.Name);
                }
            }
            // CEL is not null-checked, so a null CEL throws here.
            foreach (QUAREVIA.QUAREVIAAccount account in CEL.Accounts)
            {
                cmbAccount.Items.Add(account.GWAccountID + " / " + account.GWAccountName);
            }
            // If a list is empty, SelectedIndex stays -1 and nothing is selected.
            if (cmbDefinition.Items.Count > 0)
            {
                cmbDefinition.SelectedIndex = 0;
            }
            if (cmbAccount.Items.Count > 0)
            {
                cmbAccount.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// OK and Cancel carry a DialogResult, so clicking either closes a dialog opened with
        /// ShowDialog and returns that result. Enter and Escape do the same through AcceptButton
        /// and CancelButton.
        /// </summary>
        private void InitializeComponent()
        {
            txtName = new TextBox { Name = "txtName", Location = new Point(100, 12), Size = new Size(220, 22) };
            cmbDefinition = new ComboBox { Name = "cmbDefinition", Location = new Point(100, 42), Size = new Size(220, 22), DropDownStyle = ComboBoxStyle.DropDownList };
            cmbAccount = new ComboBox { Name = "cmbAccount", Location = new Point(100, 72), Size = new Size(220, 22), DropDownStyle = ComboBoxStyle.DropDownList };
            btnStatistics = new RadioButton { Name = "btnStatistics", Text = "By Statistics", Location = new Point(100, 102), Size = new Size(110, 22), Checked = true };
            btnSignals = new RadioButton { Name = "btnSignals", Text = "By Signals", Location = new Point(215, 102), Size = new Size(105, 22) };
            btnOK = new Button { Name = "btnOK", Text = "OK", Location = new Point(164, 136), DialogResult = DialogResult.OK };
            btnCancel = new Button { Name = "btnCancel", Text = "Cancel", Location = new Point(245, 136), DialogResult = DialogResult.Cancel };
            Controls.AddRange(new Control[] {
                new Label { Text = "Name", Location = new Point(12, 15), Size = new Size(85, 18) },
                new Label { Text = "Definition", Location = new Point(12, 45), Size = new Size(85, 18) },
                new Label { Text = "Account", Location = new Point(12, 75), Size = new Size(85, 18) },
                new Label { Text = "Working Mode", Location = new Point(12, 105), Size = new Size(85, 18) },
                txtName, cmbDefinition, cmbAccount, btnStatistics, btnSignals, btnOK, btnCancel });
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new Size(332, 172);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmLoadInfoSpecifier";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Auto Trade";
        }
    }
}
