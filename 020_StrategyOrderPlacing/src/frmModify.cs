/*
 * Provides a dialog that edits the quantity, limit price and stop price of an existing order, then
 * sends one modification request when any of them changed. The constructor asks the order for a
 * QUAREVIAOrderModify object first. The two Initialize methods then use that object's Properties
 * to decide which fields to enable, where a null entry means the value cannot be changed.
 * btnOK_Click writes only changed values into those same properties and calls Modify once. The
 * scroll bars pass price stepping to the shared frmStrategyOrderPlacing.UpDownPrice helper.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

using QUAREVIA;

namespace StrategyOrderPlacing
{
    public class frmModify : System.Windows.Forms.Form
    {
        #region Visual Component

        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.GroupBox grbOrderProperties;
        private System.Windows.Forms.Label lblLimitPrice;
        private System.Windows.Forms.Label lblQuantity;
        private System.Windows.Forms.Label lblStopPrice;
        private System.Windows.Forms.TextBox txtLimitPrice;
        private System.Windows.Forms.TextBox txtStopPrice;
        private System.Windows.Forms.VScrollBar vsbLimitPrice;
        private System.Windows.Forms.VScrollBar vsbStopPrice;
        private System.Windows.Forms.NumericUpDown nudQuantity;

        /// <summary>
        /// Holds designer-created components; Dispose releases it when it is not null.
        /// </summary>
        private System.ComponentModel.Container components = null;

        #endregion

        #region Variables

        // internal CEL object 
        private CQGCEL m_CEL;

        // order
        private QUAREVIA.QUAREVIAOrder m_Order;

        // the instrument for which the order is
        private QUAREVIA.QUAREVIAInstrument m_Instrument;

        // an OrderModify object for this application to change order properties and modify the order
        private QUAREVIA.QUAREVIAOrderModify m_OrderModify;

        #endregion

        #region UI Generated Code

        /// <summary>
        /// The quantity box is read-only, so its value changes only through the arrows, within 1 to
        /// 10000. The price scroll bars are only used to raise Scroll events that step the
        /// neighbouring read-only text boxes.
        /// </summary>
        private void InitializeComponent()
        {
            this.nudQuantity = new System.Windows.Forms.NumericUpDown();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.vsbStopPrice = new System.Windows.Forms.VScrollBar();
            this.txtStopPrice = new System.Windows.Forms.TextBox();
            this.vsbLimitPrice = new System.Windows.Forms.VScrollBar();
            this.txtLimitPrice = new System.Windows.Forms.TextBox();
            this.lblLimitPrice = new System.Windows.Forms.Label();
            this.lblStopPrice = new System.Windows.Forms.Label();
            this.lblQuantity = new System.Windows.Forms.Label();
            this.grbOrderProperties = new System.Windows.Forms.GroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.nudQuantity)).BeginInit();
            this.grbOrderProperties.SuspendLayout();
            this.SuspendLayout();
            // 
            // nudQuantity
            // 
            this.nudQuantity.Location = new System.Drawing.Point(16, 88);
            this.nudQuantity.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.nudQuantity.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudQuantity.Name = "nudQuantity";
            this.nudQuantity.ReadOnly = true;
            this.nudQuantity.Size = new System.Drawing.Size(104, 20);
            this.nudQuantity.TabIndex = 17;
            this.nudQuantity.ThousandsSeparator = true;
            this.nudQuantity.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(96, 136);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(72, 23);
            this.btnOK.TabIndex = 26;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(176, 136);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(72, 23);
            this.btnCancel.TabIndex = 27;
            this.btnCancel.Text = "Cancel";
            // 
            // vsbStopPrice
            // 
            this.vsbStopPrice.Location = new System.Drawing.Point(216, 41);
            this.vsbStopPrice.Maximum = 100000000;
            this.vsbStopPrice.Minimum = -100000000;
            this.vsbStopPrice.Name = "vsbStopPrice";
            this.vsbStopPrice.Size = new System.Drawing.Size(16, 18);
            this.vsbStopPrice.TabIndex = 41;
            this.vsbStopPrice.Scroll += new System.Windows.Forms.ScrollEventHandler(this.vsbStopPrice_Scroll);
            // 
            // txtStopPrice
            // 
            this.txtStopPrice.Location = new System.Drawing.Point(128, 40);
            this.txtStopPrice.Name = "txtStopPrice";
            this.txtStopPrice.ReadOnly = true;
            this.txtStopPrice.Size = new System.Drawing.Size(104, 20);
            this.txtStopPrice.TabIndex = 40;
            this.txtStopPrice.Text = "N/A";
            // 
            // vsbLimitPrice
            // 
            this.vsbLimitPrice.LargeChange = 1;
            this.vsbLimitPrice.Location = new System.Drawing.Point(104, 41);
            this.vsbLimitPrice.Maximum = 100000000;
            this.vsbLimitPrice.Minimum = -10000000;
            this.vsbLimitPrice.Name = "vsbLimitPrice";
            this.vsbLimitPrice.Size = new System.Drawing.Size(16, 18);
            this.vsbLimitPrice.TabIndex = 42;
            this.vsbLimitPrice.Scroll += new System.Windows.Forms.ScrollEventHandler(this.vsbLimitPrice_Scroll);
            // 
            // txtLimitPrice
            // 
            this.txtLimitPrice.Location = new System.Drawing.Point(16, 40);
            this.txtLimitPrice.Name = "txtLimitPrice";
            this.txtLimitPrice.ReadOnly = true;
            this.txtLimitPrice.Size = new System.Drawing.Size(104, 20);
            this.txtLimitPrice.TabIndex = 39;
            this.txtLimitPrice.Text = "N/A";
            // 
            // lblLimitPrice
            // 
            this.lblLimitPrice.Location = new System.Drawing.Point(16, 24);
            this.lblLimitPrice.Name = "lblLimitPrice";
            this.lblLimitPrice.Size = new System.Drawing.Size(88, 16);
            this.lblLimitPrice.TabIndex = 38;
            this.lblLimitPrice.Text = "Limit Price";
            // 
            // lblStopPrice
            // 
            this.lblStopPrice.Location = new System.Drawing.Point(128, 24);
            this.lblStopPrice.Name = "lblStopPrice";
            this.lblStopPrice.Size = new System.Drawing.Size(88, 16);
            this.lblStopPrice.TabIndex = 37;
            this.lblStopPrice.Text = "Stop Price";
            // 
            // lblQuantity
            // 
            this.lblQuantity.Location = new System.Drawing.Point(16, 72);
            this.lblQuantity.Name = "lblQuantity";
            this.lblQuantity.Size = new System.Drawing.Size(88, 16);
            this.lblQuantity.TabIndex = 37;
            this.lblQuantity.Text = "Quantity";
            // 
            // grbOrderProperties
            // 
            this.grbOrderProperties.Controls.Add(this.nudQuantity);
            this.grbOrderProperties.Controls.Add(this.vsbStopPrice);
            this.grbOrderProperties.Controls.Add(this.txtStopPrice);
            this.grbOrderProperties.Controls.Add(this.vsbLimitPrice);
            this.grbOrderProperties.Controls.Add(this.txtLimitPrice);
            this.grbOrderProperties.Controls.Add(this.lblLimitPrice);
            this.grbOrderProperties.Controls.Add(this.lblStopPrice);
            this.grbOrderProperties.Controls.Add(this.lblQuantity);
            this.grbOrderProperties.Location = new System.Drawing.Point(8, 8);
            this.grbOrderProperties.Name = "grbOrderProperties";
            this.grbOrderProperties.Size = new System.Drawing.Size(240, 120);
            this.grbOrderProperties.TabIndex = 43;
            this.grbOrderProperties.TabStop = false;
            this.grbOrderProperties.Text = "Order Properties";
            // 
            // frmModify
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(258, 167);
            this.Controls.Add(this.grbOrderProperties);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmModify";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Modify Order";
            ((System.ComponentModel.ISupportInitialize)(this.nudQuantity)).EndInit();
            this.grbOrderProperties.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        // order placement form declaration: CEL, the instrument for which the order is, the order
        // to modify
        public frmModify(CQGCEL cel, QUAREVIAOrder order, QUAREVIAInstrument instrument)
        {
            // Every failure during construction, including InitializeComponent, is rethrown as a
            // TypeInitializationException named "frmModify", with the cause as its inner
            // exception.
            try
            {
                InitializeComponent();
    
                this.Text = "Modify order : " + order.GWOrderID;
                m_CEL = cel;
                m_Order = order;
                m_Instrument = instrument;
    
                // prepare order modification
                m_OrderModify = order.PrepareModify();
    
                // These two calls must come after PrepareModify, because both read
                // m_OrderModify.Properties.
                InitializePricesModify();
                InitializeQuantityModify();
            }
            catch(System.Exception e)
            {
                // Callers see one exception type for any construction failure; the real reason is
                // in InnerException.
                throw new System.TypeInitializationException("frmModify", e);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        // Initialize modify quantity
        private void InitializeQuantityModify()
        {
            // The sign is dropped for display, so an order quantity of -5 shows as 5; btnOK_Click
            // reapplies the sign.
            nudQuantity.Value = Math.Abs(m_Order.Quantity);
            // A null Quantity property means the order does not allow a quantity change, so the
            // box is disabled.
            nudQuantity.Enabled = (m_OrderModify.Properties[eOrderProperty.eOrderProperty_Quantity] != null);
        }

        // initialize modify limit and stop prices
        private void InitializePricesModify()
        {
            // The fields start as "N/A" and disabled, so they stay unusable when there is no
            // instrument or the property is absent. btnOK_Click skips any price whose text is
            // still "N/A".
            txtLimitPrice.Text = "N/A";
            txtLimitPrice.Enabled = false;
            vsbLimitPrice.Enabled = false;
            txtStopPrice.Text = "N/A";
            txtStopPrice.Enabled = false;
            vsbStopPrice.Enabled = false;

            // Without an instrument there is no way to format prices, so both prices keep "N/A".
            if (m_Instrument != null)
            {
                // initialize limit price
                if (m_OrderModify.Properties[eOrderProperty.eOrderProperty_LimitPrice] != null)
                {
                    // The instrument converts the raw order price into its display text;
                    // FromDisplayPrice turns it back when OK is pressed.
                    txtLimitPrice.Text = m_Instrument.ToDisplayPrice(m_Order.LimitPrice);
                    txtLimitPrice.Enabled = true;
                    vsbLimitPrice.Enabled = true;
                }
                // initialize stop price
                if (m_OrderModify.Properties[eOrderProperty.eOrderProperty_StopPrice] != null)
                {
                    txtStopPrice.Text = m_Instrument.ToDisplayPrice(m_Order.StopPrice);
                    txtStopPrice.Enabled = true;
                    vsbStopPrice.Enabled = true;
                }
            }
        }

        // OK button event handler
        private void btnOK_Click(System.Object sender, System.EventArgs e)
        {
            try
            {
                // Becomes true only when at least one property gets a new value, so an unchanged
                // dialog sends no request.
                bool bModify = false;

                // set new quantity
                QUAREVIAOrderProperty prop = m_OrderModify.Properties[eOrderProperty.eOrderProperty_Quantity];
                if (prop != null)
                {
                    int nNewQuantity = decimal.ToInt32(nudQuantity.Value);
                    // Example: an order quantity of -5 with 3 chosen gives 3 * -1 = -3, which
                    // differs from -5, so the property is set to -3.
                    nNewQuantity *= Math.Sign(m_Order.Quantity);    // apply initial sign
                    
                    if (nNewQuantity != m_Order.Quantity)
                    {
                        prop.Value = nNewQuantity;
                        bModify = true;
                    }
                }
                // set new limit price
                prop = m_OrderModify.Properties[eOrderProperty.eOrderProperty_LimitPrice]; 
                // A price is considered only when it can be modified and was filled in by
                // InitializePricesModify.
                if (prop != null &&
                    txtLimitPrice.Text != "N/A")
                {
                    // The displayed text is parsed back into a price and compared with the order's
                    // current limit price. Only a different value is written to the property.
                    double dNewPrice = m_Instrument.FromDisplayPrice(txtLimitPrice.Text);
                    if (dNewPrice != m_Order.LimitPrice)
                    {
                        prop.Value = dNewPrice;
                        bModify = true;
                    }
                }

                // set new stop price
                prop = m_OrderModify.Properties[eOrderProperty.eOrderProperty_StopPrice]; 
                if (prop != null &&
                    txtStopPrice.Text != "N/A")
                {
                    double dNewPrice = m_Instrument.FromDisplayPrice(txtStopPrice.Text);
                    if (dNewPrice != m_Order.StopPrice)
                    {
                        prop.Value = dNewPrice;
                        bModify = true;
                    }
                }

                // All changes go out in this single Modify call, using the one m_OrderModify
                // prepared in the constructor.
                if (bModify)
                {
                    m_Order.Modify(m_OrderModify);
                }
            }
            catch (System.Exception ex)
            {
                ErrorHandler.HandleError("frmModify", "btnOK_Click", ex);
            }
            finally
            {
                // The dialog closes whether the modification was sent, skipped because nothing
                // changed, or failed and was reported.
                Close();
            }
        }

        // scroll limit price event handler
        private void vsbLimitPrice_Scroll(System.Object sender, System.Windows.Forms.ScrollEventArgs e)
        {
            try
            {
                // The instrument, the target text box and the scroll event are passed on. Errors
                // are reported and the dialog stays open.
                frmStrategyOrderPlacing.UpDownPrice(m_Instrument, txtLimitPrice, e);
            }
            catch (System.Exception ex)
            {
                ErrorHandler.HandleError("frmModify", "vsbLimitPrice_Scroll", ex);
            }
        }

        // scroll stop price event handler
        private void vsbStopPrice_Scroll(System.Object sender, System.Windows.Forms.ScrollEventArgs e)
        {
            try
            {
                frmStrategyOrderPlacing.UpDownPrice(m_Instrument, txtStopPrice, e);
            }
            catch (System.Exception ex)
            {
                ErrorHandler.HandleError("frmModify", "vsbStopPrice_Scroll", ex);
            }
        }
    }

}
