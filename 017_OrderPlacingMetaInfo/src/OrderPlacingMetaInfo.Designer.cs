namespace OrderPlacingMetaInfo
{
	partial class OrderPlacingMetaInfo
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.btnPlace = new System.Windows.Forms.Button();
            this.cmbOrderTypes = new System.Windows.Forms.ComboBox();
            this.txtSymbolName = new System.Windows.Forms.TextBox();
            this.txtLimitPrice = new System.Windows.Forms.TextBox();
            this.txtStopPrice = new System.Windows.Forms.TextBox();
            this.lblOrderStatus = new System.Windows.Forms.Label();
            this.lblGWOrderID = new System.Windows.Forms.Label();
            this.lblInstrumentToSubscribe = new System.Windows.Forms.Label();
            this.lblOrderType = new System.Windows.Forms.Label();
            this.lblLimitPrice = new System.Windows.Forms.Label();
            this.lblStopPrice = new System.Windows.Forms.Label();
            this.lblAccountUsed = new System.Windows.Forms.Label();
            this.lblAccount = new System.Windows.Forms.Label();
            this.lblStatus = new System.Windows.Forms.Label();
            this.lblQuantity = new System.Windows.Forms.Label();
            this.nudQuantity = new System.Windows.Forms.NumericUpDown();
            this.cmbOrderSides = new System.Windows.Forms.ComboBox();
            this.lblOrderSide = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.nudQuantity)).BeginInit();
            this.SuspendLayout();
            // 
            // btnPlace
            // 
            this.btnPlace.Location = new System.Drawing.Point(15, 194);
            this.btnPlace.Name = "btnPlace";
            this.btnPlace.Size = new System.Drawing.Size(175, 23);
            this.btnPlace.TabIndex = 1;
            this.btnPlace.Text = "Place";
            this.btnPlace.UseVisualStyleBackColor = true;
            this.btnPlace.Click += new System.EventHandler(this.btnPlace_Click);
            // 
            // cmbOrderTypes
            // 
            this.cmbOrderTypes.FormattingEnabled = true;
            this.cmbOrderTypes.Location = new System.Drawing.Point(90, 61);
            this.cmbOrderTypes.Name = "cmbOrderTypes";
            this.cmbOrderTypes.Size = new System.Drawing.Size(100, 21);
            this.cmbOrderTypes.TabIndex = 2;
            // 
            // txtSymbolName
            // 
            this.txtSymbolName.Location = new System.Drawing.Point(90, 35);
            this.txtSymbolName.Name = "txtSymbolName";
            this.txtSymbolName.Size = new System.Drawing.Size(100, 20);
            this.txtSymbolName.TabIndex = 3;
            // 
            // txtLimitPrice
            // 
            this.txtLimitPrice.Location = new System.Drawing.Point(90, 114);
            this.txtLimitPrice.Name = "txtLimitPrice";
            this.txtLimitPrice.Size = new System.Drawing.Size(100, 20);
            this.txtLimitPrice.TabIndex = 4;
            // 
            // txtStopPrice
            // 
            this.txtStopPrice.Location = new System.Drawing.Point(90, 140);
            this.txtStopPrice.Name = "txtStopPrice";
            this.txtStopPrice.Size = new System.Drawing.Size(100, 20);
            this.txtStopPrice.TabIndex = 5;
            // 
            // lblOrderStatus
            // 
            this.lblOrderStatus.AutoSize = true;
            this.lblOrderStatus.Location = new System.Drawing.Point(67, 229);
            this.lblOrderStatus.Name = "lblOrderStatus";
            this.lblOrderStatus.Size = new System.Drawing.Size(67, 13);
            this.lblOrderStatus.TabIndex = 6;
            this.lblOrderStatus.Text = "Order status:";
            // 
            // lblGWOrderID
            // 
            this.lblGWOrderID.AutoSize = true;
            this.lblGWOrderID.Location = new System.Drawing.Point(40, 252);
            this.lblGWOrderID.Name = "lblGWOrderID";
            this.lblGWOrderID.Size = new System.Drawing.Size(63, 13);
            this.lblGWOrderID.TabIndex = 7;
            this.lblGWOrderID.Text = "GWOrderID";
            this.lblGWOrderID.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // lblInstrumentToSubscribe
            // 
            this.lblInstrumentToSubscribe.AutoSize = true;
            this.lblInstrumentToSubscribe.Location = new System.Drawing.Point(12, 38);
            this.lblInstrumentToSubscribe.Name = "lblInstrumentToSubscribe";
            this.lblInstrumentToSubscribe.Size = new System.Drawing.Size(56, 13);
            this.lblInstrumentToSubscribe.TabIndex = 8;
            this.lblInstrumentToSubscribe.Text = "Instrument";
            // 
            // lblOrderType
            // 
            this.lblOrderType.AutoSize = true;
            this.lblOrderType.Location = new System.Drawing.Point(12, 64);
            this.lblOrderType.Name = "lblOrderType";
            this.lblOrderType.Size = new System.Drawing.Size(31, 13);
            this.lblOrderType.TabIndex = 9;
            this.lblOrderType.Text = "Type";
            // 
            // lblLimitPrice
            // 
            this.lblLimitPrice.AutoSize = true;
            this.lblLimitPrice.Location = new System.Drawing.Point(12, 117);
            this.lblLimitPrice.Name = "lblLimitPrice";
            this.lblLimitPrice.Size = new System.Drawing.Size(54, 13);
            this.lblLimitPrice.TabIndex = 10;
            this.lblLimitPrice.Text = "Limit price";
            // 
            // lblStopPrice
            // 
            this.lblStopPrice.AutoSize = true;
            this.lblStopPrice.Location = new System.Drawing.Point(12, 143);
            this.lblStopPrice.Name = "lblStopPrice";
            this.lblStopPrice.Size = new System.Drawing.Size(55, 13);
            this.lblStopPrice.TabIndex = 11;
            this.lblStopPrice.Text = "Stop price";
            // 
            // lblAccountUsed
            // 
            this.lblAccountUsed.AutoSize = true;
            this.lblAccountUsed.Location = new System.Drawing.Point(12, 9);
            this.lblAccountUsed.Name = "lblAccountUsed";
            this.lblAccountUsed.Size = new System.Drawing.Size(76, 13);
            this.lblAccountUsed.TabIndex = 14;
            this.lblAccountUsed.Text = "Account used:";
            // 
            // lblAccount
            // 
            this.lblAccount.AutoSize = true;
            this.lblAccount.Location = new System.Drawing.Point(87, 9);
            this.lblAccount.Name = "lblAccount";
            this.lblAccount.Size = new System.Drawing.Size(47, 13);
            this.lblAccount.TabIndex = 15;
            this.lblAccount.Text = "Account";
            // 
            // lblStatus
            // 
            this.lblStatus.AutoSize = true;
            this.lblStatus.Location = new System.Drawing.Point(109, 252);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(37, 13);
            this.lblStatus.TabIndex = 16;
            this.lblStatus.Text = "Status";
            this.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblQuantity
            // 
            this.lblQuantity.AutoSize = true;
            this.lblQuantity.Location = new System.Drawing.Point(12, 91);
            this.lblQuantity.Name = "lblQuantity";
            this.lblQuantity.Size = new System.Drawing.Size(46, 13);
            this.lblQuantity.TabIndex = 17;
            this.lblQuantity.Text = "Quantity";
            // 
            // nudQuantity
            // 
            this.nudQuantity.Location = new System.Drawing.Point(90, 89);
            this.nudQuantity.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.nudQuantity.Name = "nudQuantity";
            this.nudQuantity.Size = new System.Drawing.Size(100, 20);
            this.nudQuantity.TabIndex = 18;
            // 
            // cmbOrderSides
            // 
            this.cmbOrderSides.FormattingEnabled = true;
            this.cmbOrderSides.Location = new System.Drawing.Point(90, 167);
            this.cmbOrderSides.Name = "cmbOrderSides";
            this.cmbOrderSides.Size = new System.Drawing.Size(100, 21);
            this.cmbOrderSides.TabIndex = 19;
            // 
            // lblOrderSide
            // 
            this.lblOrderSide.AutoSize = true;
            this.lblOrderSide.Location = new System.Drawing.Point(12, 170);
            this.lblOrderSide.Name = "lblOrderSide";
            this.lblOrderSide.Size = new System.Drawing.Size(55, 13);
            this.lblOrderSide.TabIndex = 20;
            this.lblOrderSide.Text = "Order side";
            // 
            // OrderPlacingMetaInfo
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(207, 277);
            this.Controls.Add(this.lblOrderSide);
            this.Controls.Add(this.cmbOrderSides);
            this.Controls.Add(this.nudQuantity);
            this.Controls.Add(this.lblQuantity);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.lblAccount);
            this.Controls.Add(this.lblAccountUsed);
            this.Controls.Add(this.lblStopPrice);
            this.Controls.Add(this.lblLimitPrice);
            this.Controls.Add(this.lblOrderType);
            this.Controls.Add(this.lblInstrumentToSubscribe);
            this.Controls.Add(this.lblGWOrderID);
            this.Controls.Add(this.lblOrderStatus);
            this.Controls.Add(this.txtStopPrice);
            this.Controls.Add(this.txtLimitPrice);
            this.Controls.Add(this.txtSymbolName);
            this.Controls.Add(this.cmbOrderTypes);
            this.Controls.Add(this.btnPlace);
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(223, 316);
            this.MinimumSize = new System.Drawing.Size(223, 316);
            this.Name = "OrderPlacingMetaInfo";
            this.Text = "OrderPlacingMetaInfo";
            ((System.ComponentModel.ISupportInitialize)(this.nudQuantity)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

		}

		#endregion

		private System.Windows.Forms.Button btnPlace;
		private System.Windows.Forms.ComboBox cmbOrderTypes;
		private System.Windows.Forms.TextBox txtSymbolName;
		private System.Windows.Forms.TextBox txtLimitPrice;
		private System.Windows.Forms.TextBox txtStopPrice;
		private System.Windows.Forms.Label lblOrderStatus;
		private System.Windows.Forms.Label lblGWOrderID;
		private System.Windows.Forms.Label lblInstrumentToSubscribe;
		private System.Windows.Forms.Label lblOrderType;
		private System.Windows.Forms.Label lblLimitPrice;
		private System.Windows.Forms.Label lblStopPrice;
		private System.Windows.Forms.Label lblAccountUsed;
		private System.Windows.Forms.Label lblAccount;
		private System.Windows.Forms.Label lblStatus;
		private System.Windows.Forms.Label lblQuantity;
		private System.Windows.Forms.NumericUpDown nudQuantity;
		private System.Windows.Forms.ComboBox cmbOrderSides;
		private System.Windows.Forms.Label lblOrderSide;

	}
}
