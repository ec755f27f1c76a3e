/*
 * Lets the user change the quantity, limit price and stop price of an existing order in a
 * fixed-size dialog. The constructor gets a modify request from the order, then fills each control
 * from the order and enables it only when the request offers that property. The price text boxes
 * are read-only, so prices change only through the scroll bars. On OK, each offered property that
 * differs from the order is written into the request, and the order is modified only if something
 * changed.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using OrderPlacingSample.Resources;

namespace OrderPlacingSample
{
	/// <summary>
	/// Summary description for frmModify.
	/// </summary>
	public class frmModify : Form
	{
        private QUAREVIA.CQGCEL m_CEL;
        private QUAREVIA.QUAREVIAOrder m_Order;
        private QUAREVIA.QUAREVIAOrderModify m_OrderModify;

        private Button btnCancel;
        private Button btnOK;
        private GroupBox grbOrderProperties;
        private Label lblLimitPrice;
        private Label lblQuantity;
        private Label lblStopPrice;
        private TextBox txtLimitPrice;
        private TextBox txtStopPrice;
        private VScrollBar vsbLimitPrice;
        private VScrollBar vsbStopPrice;
        private NumericUpDown nudQuantity;
        
        private System.ComponentModel.Container components = null;

        public frmModify(QUAREVIA.CQGCEL cel, QUAREVIA.QUAREVIAOrder order)
        {
            try
            {
                //
                // Required for Windows Form Designer support
                //
                InitializeComponent();

                Text = "Modify order : " + order.GWOrderID;

                m_CEL = cel;
                m_Order = order;
                // The modify request must exist before the two initializers run, because both read
                // its property table to decide which controls to enable.
                m_OrderModify = order.PrepareModify();

                InitializePricesModify();
                InitializeQuantityModify();
                
            }
            catch (Exception ex)
            {
                throw new TypeInitializationException("frmModify", ex);
            }
        }

        private void InitializeQuantityModify()
        {
            // The spinner shows the size without its sign, and btnOK_Click restores the sign. The
            // designer caps the spinner at 10000, so a larger order size throws here and surfaces
            // as the wrapped constructor exception.
            nudQuantity.Value = Math.Abs(m_Order.QuantityFractional);
            nudQuantity.Enabled = m_OrderModify.Properties[QUAREVIA.eOrderProperty.oeOrderQty] != null;
        }
        
        private void InitializePricesModify()
        {
            QUAREVIA.QUAREVIAInstrument instrument = m_Order.Instrument;

            // Both prices start as N/A and disabled. Each is enabled below only when there is an
            // instrument to format it and the request offers that property. btnOK_Click treats the
            // N/A text as leave unchanged.
            txtLimitPrice.Text = Resource.N_A;
            txtLimitPrice.Enabled = false;
            vsbLimitPrice.Enabled = false;

            txtStopPrice.Text = Resource.N_A;
            txtStopPrice.Enabled = false;
            vsbStopPrice.Enabled = false;
            
            if (instrument != null)
            {
                if (m_OrderModify.Properties[QUAREVIA.eOrderProperty.oeLimitPrice] != null)
                {
                    txtLimitPrice.Text = instrument.ToDisplayPrice(m_Order.LimitPrice);
                    txtLimitPrice.Enabled = true;
                    vsbLimitPrice.Enabled = true;
                }

                if (m_OrderModify.Properties[QUAREVIA.eOrderProperty.oeStopPrice] != null)
                {
                    txtStopPrice.Text = instrument.ToDisplayPrice(m_Order.StopPrice);
                    txtStopPrice.Enabled = true;
                    vsbStopPrice.Enabled = true;
                }
            }
        }

        private void btnOK_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Tracks whether any property was written, so a dialog with no changes sends
                // nothing.
                bool isDirty = false;
                QUAREVIA.QUAREVIAOrderProperty prop = m_OrderModify.Properties[QUAREVIA.eOrderProperty.oeOrderQty];
                if (prop != null)
                {
                    decimal quantityFractional = nudQuantity.Value;
                    // For an order quantity of -5 and a spinner value of 3, this gives -3, which
                    // differs and is sent. If the original quantity is zero, its sign is 0, so the
                    // product is 0 and no change is sent.
                    quantityFractional *= Math.Sign(m_Order.QuantityFractional);
                    if (quantityFractional != m_Order.QuantityFractional)
                    {
                        prop.Value = quantityFractional;
                        isDirty = true;
                    }
                }

                prop = m_OrderModify.Properties[QUAREVIA.eOrderProperty.oeLimitPrice];
                if (prop != null && txtLimitPrice.Text != Resource.N_A)
                {
                    // Parses the display text back through the instrument and compares it with the
                    // order's current price, so only a price that actually moved is written.
                    double limitPrice = m_Order.Instrument.FromDisplayPrice(txtLimitPrice.Text);
                    if (limitPrice != m_Order.LimitPrice)
                    {
                        prop.Value = limitPrice;
                        isDirty = true;
                    }
                }

                prop = m_OrderModify.Properties[QUAREVIA.eOrderProperty.oeStopPrice];
                if (prop != null && txtStopPrice.Text != Resource.N_A)
                {
                    double stopPrice = m_Order.Instrument.FromDisplayPrice(txtStopPrice.Text);
                    if (stopPrice != m_Order.StopPrice)
                    {
                        prop.Value = stopPrice;
                        isDirty = true;
                    }
                }

                if (isDirty)
                {
                    m_Order.Modify(m_OrderModify);
                }
            }
            catch (Exception ex)
            {
                ErrorHandler.ShowErrorMessage(ex.Message, "Order modification", this);
            }
            finally
            {
                // Runs after both success and failure, so the dialog also closes after an error
                // message.
                Close();
            }
        }

        private void vsbLimitPrice_Scroll(object sender, ScrollEventArgs e)
        {
            try
            {
                // Any error from the price helper goes to HandleError with the form and method
                // names instead of escaping the scroll event.
                AuxiliaryMethods.UpDownPrice(m_Order.Instrument, txtLimitPrice, e);
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmModify", "vsbLimitPrice_Scroll", ex);
            }
        }

        private void vsbStopPrice_Scroll(object sender, ScrollEventArgs e)
        {
            try
            {
                AuxiliaryMethods.UpDownPrice(m_Order.Instrument, txtStopPrice, e);
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmModify", "vsbStopPrice_Scroll", ex);
            }
        }

        /// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Designer components are released only on explicit disposal. base.Dispose then
			// handles the form itself.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            nudQuantity = new NumericUpDown();
            btnOK = new Button();
            btnCancel = new Button();
            vsbStopPrice = new VScrollBar();
            txtStopPrice = new TextBox();
            vsbLimitPrice = new VScrollBar();
            txtLimitPrice = new TextBox();
            lblLimitPrice = new Label();
            lblStopPrice = new Label();
            lblQuantity = new Label();
            grbOrderProperties = new GroupBox();
            ((ISupportInitialize)(nudQuantity)).BeginInit();
            grbOrderProperties.SuspendLayout();
            SuspendLayout();
            // 
            // nudQuantity
            // 
            nudQuantity.DecimalPlaces = 10;
            nudQuantity.Location = new System.Drawing.Point(16, 88);
            nudQuantity.Maximum = new decimal(new int[] {10000, 0, 0, 0});
            nudQuantity.Name = "nudQuantity";
            nudQuantity.Size = new System.Drawing.Size(104, 20);
            nudQuantity.TabIndex = 17;
            nudQuantity.ThousandsSeparator = true;
            nudQuantity.Value = new decimal(new int[] {1, 0, 0, 0});
            // 
            // btnOK
            // 
            btnOK.Location = new System.Drawing.Point(96, 136);
            btnOK.Name = "btnOK";
            btnOK.Size = new System.Drawing.Size(72, 23);
            btnOK.TabIndex = 26;
            btnOK.Text = "OK";
            btnOK.Click += new System.EventHandler(btnOK_Click);
            // 
            // btnCancel
            // 
            btnCancel.DialogResult = DialogResult.Cancel;
            btnCancel.Location = new System.Drawing.Point(176, 136);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new System.Drawing.Size(72, 23);
            btnCancel.TabIndex = 27;
            btnCancel.Text = "Cancel";
            // 
            // vsbStopPrice
            // 
            vsbStopPrice.Location = new System.Drawing.Point(216, 41);
            vsbStopPrice.Maximum = 100000000;
            vsbStopPrice.Minimum = -100000000;
            vsbStopPrice.Name = "vsbStopPrice";
            vsbStopPrice.Size = new System.Drawing.Size(16, 18);
            vsbStopPrice.TabIndex = 41;
            vsbStopPrice.Scroll += new ScrollEventHandler(vsbStopPrice_Scroll);
            // 
            // txtStopPrice
            // 
            txtStopPrice.Location = new System.Drawing.Point(128, 40);
            txtStopPrice.Name = "txtStopPrice";
            txtStopPrice.ReadOnly = true;
            txtStopPrice.Size = new System.Drawing.Size(104, 20);
            txtStopPrice.TabIndex = 40;
            txtStopPrice.Text = "N/A";
            // 
            // vsbLimitPrice
            // 
            vsbLimitPrice.LargeChange = 1;
            vsbLimitPrice.Location = new System.Drawing.Point(104, 41);
            vsbLimitPrice.Maximum = 100000000;
            vsbLimitPrice.Minimum = -10000000;
            vsbLimitPrice.Name = "vsbLimitPrice";
            vsbLimitPrice.Size = new System.Drawing.Size(16, 18);
            vsbLimitPrice.TabIndex = 42;
            vsbLimitPrice.Scroll += new ScrollEventHandler(vsbLimitPrice_Scroll);
            // 
            // txtLimitPrice
            // 
            txtLimitPrice.Location = new System.Drawing.Point(16, 40);
            txtLimitPrice.Name = "txtLimitPrice";
            txtLimitPrice.ReadOnly = true;
            txtLimitPrice.Size = new System.Drawing.Size(104, 20);
            txtLimitPrice.TabIndex = 39;
            txtLimitPrice.Text = "N/A";
            // 
            // lblLimitPrice
            // 
            lblLimitPrice.Location = new System.Drawing.Point(16, 24);
            lblLimitPrice.Name = "lblLimitPrice";
            lblLimitPrice.Size = new System.Drawing.Size(88, 16);
            lblLimitPrice.TabIndex = 38;
            lblLimitPrice.Text = "Limit Price";
            // 
            // lblStopPrice
            // 
            lblStopPrice.Location = new System.Drawing.Point(128, 24);
            lblStopPrice.Name = "lblStopPrice";
            lblStopPrice.Size = new System.Drawing.Size(88, 16);
            lblStopPrice.TabIndex = 37;
            lblStopPrice.Text = "Stop Price";
            // 
            // lblQuantity
            // 
            lblQuantity.Location = new System.Drawing.Point(16, 72);
            lblQuantity.Name = "lblQuantity";
            lblQuantity.Size = new System.Drawing.Size(88, 16);
            lblQuantity.TabIndex = 37;
            lblQuantity.Text = "Quantity";
            // 
            // grbOrderProperties
            // 
            grbOrderProperties.Controls.Add(nudQuantity);
            grbOrderProperties.Controls.Add(vsbStopPrice);
            grbOrderProperties.Controls.Add(txtStopPrice);
            grbOrderProperties.Controls.Add(vsbLimitPrice);
            grbOrderProperties.Controls.Add(txtLimitPrice);
            grbOrderProperties.Controls.Add(lblLimitPrice);
            grbOrderProperties.Controls.Add(lblStopPrice);
            grbOrderProperties.Controls.Add(lblQuantity);
            grbOrderProperties.Location = new System.Drawing.Point(8, 8);
            grbOrderProperties.Name = "grbOrderProperties";
            grbOrderProperties.Size = new System.Drawing.Size(240, 120);
            grbOrderProperties.TabIndex = 43;
            grbOrderProperties.TabStop = false;
            grbOrderProperties.Text = "Order Properties";
            // 
            // frmModify
            // 
            AcceptButton = btnOK;
            AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            CancelButton = btnCancel;
            ClientSize = new System.Drawing.Size(258, 167);
            Controls.Add(grbOrderProperties);
            Controls.Add(btnCancel);
            Controls.Add(btnOK);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmModify";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Modify Order";
            ((ISupportInitialize)(nudQuantity)).EndInit();
            grbOrderProperties.ResumeLayout(false);
            grbOrderProperties.PerformLayout();
            ResumeLayout(false);
        }
	}
}
