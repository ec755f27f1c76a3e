/*
 * Hosts a Windows Forms window that drives automated trading through the CEL object. On load it
 * creates CEL, subscribes its events and starts it, and hands both list views to an
 * AutoTraderCollection (g_ATC) that owns the per-row auto-trade state. Connection events update
 * four status labels. A data connection coming up requests trading system definitions, and their
 * arrival stores them in m_CurTradingSystemDefs for the Add dialog. Add builds a row through two
 * dialogs and then requests a trading system, whose later resolution is forwarded to g_ATC, while
 * order events update matching rows of the executed-orders list by GUID; a gateway reconnect under
 * a different logon name sets m_IgnoreChanges, which disables editing and drops trading system add
 * and update notifications.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace AutoTrader
{
    public partial class frmAutoTrader : System.Windows.Forms.Form
    {
        #region Business Logic

        #region Windows Generated Code 
        /// <summary>
        /// Designer-created controls: lvAutoTrader lists one auto trade per row with a check box,
        /// lvOrders lists executed orders, and four bordered labels show the status colors set by
        /// the CEL event handlers below.
        /// </summary>
        internal System.Windows.Forms.PictureBox PictureBox1;
        internal System.Windows.Forms.LinkLabel llWeb;
        internal System.Windows.Forms.Label Label9;
        internal System.Windows.Forms.Label Label13;
        internal System.Windows.Forms.Label Label17;
        internal System.Windows.Forms.Label Label21;
        internal System.Windows.Forms.Label Label23;
        internal System.Windows.Forms.Label Label25;
        internal System.Windows.Forms.Label Label27;
        internal System.Windows.Forms.Label Label29;
        internal System.Windows.Forms.Label Label6;
        internal System.Windows.Forms.Label Label11;
        internal System.Windows.Forms.TabControl tcAutoTrader;
        internal System.Windows.Forms.GroupBox GroupBox14;
        internal System.Windows.Forms.Label lblGWConnection;
        internal System.Windows.Forms.Label lblAccounts;
        internal System.Windows.Forms.Label lblDefinitions;
        internal System.Windows.Forms.ListView lvAutoTrader;
        internal System.Windows.Forms.Button btnAdd;
        internal System.Windows.Forms.ColumnHeader On_;
        internal System.Windows.Forms.ColumnHeader TurnedOnAt;
        internal System.Windows.Forms.ColumnHeader OpenPositions;
        internal System.Windows.Forms.ColumnHeader WorkingMode;
        internal System.Windows.Forms.ColumnHeader Name_;
        internal System.Windows.Forms.ColumnHeader TradingSystem;
        internal System.Windows.Forms.ColumnHeader Symbol;
        internal System.Windows.Forms.ColumnHeader AccountID;
        internal System.Windows.Forms.ColumnHeader AccountName;
        internal System.Windows.Forms.ColumnHeader FullName;
        internal System.Windows.Forms.ColumnHeader TradingSystemPreferences;
        internal System.Windows.Forms.ColumnHeader TradingSystemParameters;
        internal System.Windows.Forms.Label lblDataConnection;
        internal System.Windows.Forms.Button btnRemove;
        internal System.Windows.Forms.TabPage tpAutoTrades;
        internal System.Windows.Forms.TabPage tpExecutedOrders;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.ListView lvOrders;
        internal System.Windows.Forms.ColumnHeader AutoTradeName;
        internal System.Windows.Forms.ColumnHeader Account;
        internal System.Windows.Forms.ColumnHeader Instrument;
        internal System.Windows.Forms.ColumnHeader Side;
        internal System.Windows.Forms.ColumnHeader Quantity;
        internal System.Windows.Forms.ColumnHeader PlaceTime;
        internal System.Windows.Forms.ColumnHeader Type;
        internal System.Windows.Forms.ColumnHeader OrderID;
        internal System.Windows.Forms.ColumnHeader UEName;
        /// <summary>
        /// The GUID column gets width 0 in InitializeComponent, so it is not visible, yet
        /// CEL_OrderChanged matches incoming orders against its text.
        /// </summary>
        internal System.Windows.Forms.ColumnHeader GUID;
        internal System.Windows.Forms.ColumnHeader FilledQuantity;
        internal System.Windows.Forms.ColumnHeader GWStatus;
        internal System.Windows.Forms.ColumnHeader State;
        internal System.Windows.Forms.ColumnHeader Error_;
        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            PictureBox1 = new System.Windows.Forms.PictureBox();
            llWeb = new System.Windows.Forms.LinkLabel();
            Label11 = new System.Windows.Forms.Label();
            Label6 = new System.Windows.Forms.Label();
            Label27 = new System.Windows.Forms.Label();
            Label29 = new System.Windows.Forms.Label();
            Label23 = new System.Windows.Forms.Label();
            Label25 = new System.Windows.Forms.Label();
            Label17 = new System.Windows.Forms.Label();
            Label21 = new System.Windows.Forms.Label();
            Label9 = new System.Windows.Forms.Label();
            Label13 = new System.Windows.Forms.Label();
            tcAutoTrader = new System.Windows.Forms.TabControl();
            tpAutoTrades = new System.Windows.Forms.TabPage();
            GroupBox14 = new System.Windows.Forms.GroupBox();
            btnRemove = new System.Windows.Forms.Button();
            btnAdd = new System.Windows.Forms.Button();
            lvAutoTrader = new System.Windows.Forms.ListView();
            On_ = new System.Windows.Forms.ColumnHeader();
            TurnedOnAt = new System.Windows.Forms.ColumnHeader();
            OpenPositions = new System.Windows.Forms.ColumnHeader();
            WorkingMode = new System.Windows.Forms.ColumnHeader();
            Name_ = new System.Windows.Forms.ColumnHeader();
            TradingSystem = new System.Windows.Forms.ColumnHeader();
            Symbol = new System.Windows.Forms.ColumnHeader();
            AccountID = new System.Windows.Forms.ColumnHeader();
            AccountName = new System.Windows.Forms.ColumnHeader();
            FullName = new System.Windows.Forms.ColumnHeader();
            TradingSystemPreferences = new System.Windows.Forms.ColumnHeader();
            TradingSystemParameters = new System.Windows.Forms.ColumnHeader();
            tpExecutedOrders = new System.Windows.Forms.TabPage();
            GroupBox1 = new System.Windows.Forms.GroupBox();
            lvOrders = new System.Windows.Forms.ListView();
            AutoTradeName = new System.Windows.Forms.ColumnHeader();
            Account = new System.Windows.Forms.ColumnHeader();
            Instrument = new System.Windows.Forms.ColumnHeader();
            Side = new System.Windows.Forms.ColumnHeader();
            Quantity = new System.Windows.Forms.ColumnHeader();
            FilledQuantity = new System.Windows.Forms.ColumnHeader();
            PlaceTime = new System.Windows.Forms.ColumnHeader();
            Type = new System.Windows.Forms.ColumnHeader();
            OrderID = new System.Windows.Forms.ColumnHeader();
            GWStatus = new System.Windows.Forms.ColumnHeader();
            State = new System.Windows.Forms.ColumnHeader();
            UEName = new System.Windows.Forms.ColumnHeader();
            Error_ = new System.Windows.Forms.ColumnHeader();
            GUID = new System.Windows.Forms.ColumnHeader();
            lblGWConnection = new System.Windows.Forms.Label();
            lblDefinitions = new System.Windows.Forms.Label();
            lblAccounts = new System.Windows.Forms.Label();
            lblDataConnection = new System.Windows.Forms.Label();
            tcAutoTrader.SuspendLayout();
            tpAutoTrades.SuspendLayout();
            GroupBox14.SuspendLayout();
            tpExecutedOrders.SuspendLayout();
            GroupBox1.SuspendLayout();
            SuspendLayout();
            //
            //PictureBox1
            //
            PictureBox1.BackColor = Color.Black;
            PictureBox1.Location = new System.Drawing.Point(0, 56);
            PictureBox1.Name = "PictureBox1";
            PictureBox1.Size = new System.Drawing.Size(1272, 3);
            PictureBox1.TabIndex = 23;
            PictureBox1.TabStop = false;
            //
            //llWeb
            //
            llWeb.BackColor = System.Drawing.SystemColors.Control;
            llWeb.LinkArea = new System.Windows.Forms.LinkArea(18, 58);
            llWeb.Location = new System.Drawing.Point(632, 16);
            llWeb.Name = "llWeb";
            llWeb.Size = new System.Drawing.Size(408, 16);
            llWeb.TabIndex = 1;
            llWeb.TabStop = true;
            llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx";
            llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            llWeb.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(llWeb_LinkClicked);
            //
            //Label11
            //
            Label11.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label11.Location = new System.Drawing.Point(280, 24);
            Label11.Name = "Label11";
            Label11.Size = new System.Drawing.Size(120, 24);
            Label11.TabIndex = 60;
            Label11.Text = "Parameters :";
            Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label6
            //
            Label6.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label6.Location = new System.Drawing.Point(16, 24);
            Label6.Name = "Label6";
            Label6.Size = new System.Drawing.Size(120, 24);
            Label6.TabIndex = 58;
            Label6.Text = "Definition Name :";
            Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label27
            //
            Label27.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label27.Location = new System.Drawing.Point(272, 216);
            Label27.Name = "Label27";
            Label27.Size = new System.Drawing.Size(128, 24);
            Label27.TabIndex = 56;
            Label27.Text = "Days Before Exp. :";
            Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label29
            //
            Label29.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label29.Location = new System.Drawing.Point(16, 216);
            Label29.Name = "Label29";
            Label29.Size = new System.Drawing.Size(120, 24);
            Label29.TabIndex = 54;
            Label29.Text = "Equalize Closes :";
            Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label23
            //
            Label23.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label23.Location = new System.Drawing.Point(304, 184);
            Label23.Name = "Label23";
            Label23.Size = new System.Drawing.Size(96, 24);
            Label23.TabIndex = 52;
            Label23.Text = "Continuation :";
            Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label25
            //
            Label25.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label25.Location = new System.Drawing.Point(24, 248);
            Label25.Name = "Label25";
            Label25.Size = new System.Drawing.Size(112, 24);
            Label25.TabIndex = 50;
            Label25.Text = "Sessions Filter :";
            Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label17
            //
            Label17.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label17.Location = new System.Drawing.Point(304, 152);
            Label17.Name = "Label17";
            Label17.Size = new System.Drawing.Size(96, 24);
            Label17.TabIndex = 48;
            Label17.Text = "Include End :";
            Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label21
            //
            Label21.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label21.Location = new System.Drawing.Point(8, 152);
            Label21.Name = "Label21";
            Label21.Size = new System.Drawing.Size(124, 24);
            Label21.TabIndex = 46;
            Label21.Text = "Updates Enabled :";
            Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label9
            //
            Label9.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label9.Location = new System.Drawing.Point(280, 120);
            Label9.Name = "Label9";
            Label9.Size = new System.Drawing.Size(120, 24);
            Label9.TabIndex = 44;
            Label9.Text = "Historical Period :";
            Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //Label13
            //
            Label13.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            Label13.Location = new System.Drawing.Point(16, 120);
            Label13.Name = "Label13";
            Label13.Size = new System.Drawing.Size(120, 24);
            Label13.TabIndex = 42;
            Label13.Text = "Intraday Period :";
            Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //tcAutoTrader
            //
            tcAutoTrader.Alignment = System.Windows.Forms.TabAlignment.Bottom;
            tcAutoTrader.Controls.Add(tpAutoTrades);
            tcAutoTrader.Controls.Add(tpExecutedOrders);
            tcAutoTrader.Location = new System.Drawing.Point(0, 64);
            tcAutoTrader.Name = "tcAutoTrader";
            tcAutoTrader.SelectedIndex = 0;
            tcAutoTrader.Size = new System.Drawing.Size(1056, 496);
            tcAutoTrader.TabIndex = 0;
            //
            //tpAutoTrades
            //
            tpAutoTrades.Controls.Add(GroupBox14);
            tpAutoTrades.Location = new System.Drawing.Point(4, 4);
            tpAutoTrades.Name = "tpAutoTrades";
            tpAutoTrades.Size = new System.Drawing.Size(1048, 467);
            tpAutoTrades.TabIndex = 1;
            tpAutoTrades.Text = "Auto Trade";
            //
            //GroupBox14
            //
            GroupBox14.Controls.Add(btnRemove);
            GroupBox14.Controls.Add(btnAdd);
            GroupBox14.Controls.Add(lvAutoTrader);
            GroupBox14.Font = new System.Drawing.Font("Arial", 11.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            GroupBox14.Location = new System.Drawing.Point(0, 0);
            GroupBox14.Name = "GroupBox14";
            GroupBox14.Size = new System.Drawing.Size(1032, 464);
            GroupBox14.TabIndex = 0;
            GroupBox14.TabStop = false;
            //
            //btnRemove
            //
            btnRemove.Font = new System.Drawing.Font("Arial", 11.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            btnRemove.Location = new System.Drawing.Point(88, 432);
            btnRemove.Name = "btnRemove";
            btnRemove.TabIndex = 2;
            btnRemove.Text = "Remove";
            btnRemove.Click += new System.EventHandler(btnRemove_Click);
            //
            //btnAdd
            //
            btnAdd.Font = new System.Drawing.Font("Arial", 11.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            btnAdd.Location = new System.Drawing.Point(8, 432);
            btnAdd.Name = "btnAdd";
            btnAdd.TabIndex = 1;
            btnAdd.Text = "Add";
            btnAdd.Click += new System.EventHandler(btnAdd_Click);
            //
            //lvAutoTrader
            //
            lvAutoTrader.CheckBoxes = true;
            lvAutoTrader.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { On_, TurnedOnAt, OpenPositions, WorkingMode, Name_, TradingSystem, Symbol, AccountID, AccountName, FullName, TradingSystemPreferences, TradingSystemParameters });
            lvAutoTrader.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            lvAutoTrader.FullRowSelect = true;
            lvAutoTrader.GridLines = true;
            lvAutoTrader.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            lvAutoTrader.Location = new System.Drawing.Point(8, 20);
            lvAutoTrader.MultiSelect = false;
            lvAutoTrader.Name = "lvAutoTrader";
            lvAutoTrader.Size = new System.Drawing.Size(1016, 404);
            lvAutoTrader.TabIndex = 0;
            lvAutoTrader.View = System.Windows.Forms.View.Details;
            lvAutoTrader.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(lvAutoTrader_ItemCheck);
            //
            //On_
            //
            On_.Text = "On";
            On_.Width = 30;
            //
            //TurnedOnAt
            //
            TurnedOnAt.Text = "Turned On At";
            TurnedOnAt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            TurnedOnAt.Width = 100;
            //
            //OpenPositions
            //
            OpenPositions.Text = "Open Positions";
            OpenPositions.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            OpenPositions.Width = 102;
            //
            //WorkingMode
            //
            WorkingMode.Text = "Working Mode";
            WorkingMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            WorkingMode.Width = 100;
            //
            //Name_
            //
            Name_.Text = "Name";
            Name_.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Name_.Width = 89;
            //
            //TradingSystem
            //
            TradingSystem.Text = "Trading System";
            TradingSystem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            TradingSystem.Width = 121;
            //
            //Symbol
            //
            Symbol.Text = "Symbol";
            Symbol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Symbol.Width = 78;
            //
            //AccountID
            //
            AccountID.Text = "Account ID";
            AccountID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            AccountID.Width = 95;
            //
            //AccountName
            //
            AccountName.Text = "Account Name";
            AccountName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            AccountName.Width = 106;
            //
            //FullName
            //
            FullName.Text = "Full Name";
            FullName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            FullName.Width = 82;
            //
            //TradingSystemPreferences
            //
            TradingSystemPreferences.Text = "Trading System Preferences";
            TradingSystemPreferences.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            TradingSystemPreferences.Width = 193;
            //
            //TradingSystemParameters
            //
            TradingSystemParameters.Text = "Trading System Parameters";
            TradingSystemParameters.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            TradingSystemParameters.Width = 189;
            //
            //tpExecutedOrders
            //
            tpExecutedOrders.Controls.Add(GroupBox1);
            tpExecutedOrders.Location = new System.Drawing.Point(4, 4);
            tpExecutedOrders.Name = "tpExecutedOrders";
            tpExecutedOrders.Size = new System.Drawing.Size(1048, 470);
            tpExecutedOrders.TabIndex = 2;
            tpExecutedOrders.Text = "Executed Orders";
            //
            //GroupBox1
            //
            GroupBox1.Controls.Add(lvOrders);
            GroupBox1.Location = new System.Drawing.Point(8, 8);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new System.Drawing.Size(1032, 456);
            GroupBox1.TabIndex = 0;
            GroupBox1.TabStop = false;
            //
            //lvOrders
            //
            lvOrders.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { AutoTradeName, Account, Instrument, Side, Quantity, FilledQuantity, PlaceTime, Type, OrderID, GWStatus, State, UEName, Error_, GUID });
            lvOrders.FullRowSelect = true;
            lvOrders.GridLines = true;
            lvOrders.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            lvOrders.Location = new System.Drawing.Point(8, 16);
            lvOrders.Name = "lvOrders";
            lvOrders.Size = new System.Drawing.Size(1016, 432);
            lvOrders.TabIndex = 0;
            lvOrders.View = System.Windows.Forms.View.Details;
            //
            //AutoTradeName
            //
            AutoTradeName.Text = "Auto Trade Name";
            AutoTradeName.Width = 122;
            //
            //Account
            //
            Account.Text = "Account";
            Account.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Account.Width = 80;
            //
            //Instrument
            //
            Instrument.Text = "Instrument";
            Instrument.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Instrument.Width = 103;
            //
            //Side
            //
            Side.Text = "Side";
            Side.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Side.Width = 63;
            //
            //Quantity
            //
            Quantity.Text = "Quantity";
            Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Quantity.Width = 80;
            //
            //FilledQuantity
            //
            FilledQuantity.Text = "FilledQuantity";
            FilledQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            FilledQuantity.Width = 80;
            //
            //PlaceTime
            //
            PlaceTime.Text = "PlaceTime";
            PlaceTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            PlaceTime.Width = 86;
            //
            //Type
            //
            Type.Text = "Type";
            Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            Type.Width = 70;
            //
            //OrderID
            //
            OrderID.Text = "Order ID";
            OrderID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            OrderID.Width = 84;
            //
            //GWStatus
            //
            GWStatus.Text = "GWStatus";
            GWStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            GWStatus.Width = 78;
            //
            //State
            //
            State.Text = "State";
            State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            //
            //UEName
            //
            UEName.Text = "UEName";
            UEName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            UEName.Width = 106;
            //
            //Error_
            //
            Error_.Text = "Error";
            Error_.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            //
            //GUID
            //
            GUID.Text = "GUID";
            GUID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            GUID.Width = 0;
            //
            //lblGWConnection
            //
            lblGWConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblGWConnection.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            lblGWConnection.Location = new System.Drawing.Point(232, 8);
            lblGWConnection.Name = "lblGWConnection";
            lblGWConnection.Size = new System.Drawing.Size(216, 16);
            lblGWConnection.TabIndex = 24;
            lblGWConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //lblDefinitions
            //
            lblDefinitions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblDefinitions.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            lblDefinitions.Location = new System.Drawing.Point(8, 32);
            lblDefinitions.Name = "lblDefinitions";
            lblDefinitions.Size = new System.Drawing.Size(216, 16);
            lblDefinitions.TabIndex = 25;
            lblDefinitions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //lblAccounts
            //
            lblAccounts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblAccounts.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            lblAccounts.Location = new System.Drawing.Point(232, 32);
            lblAccounts.Name = "lblAccounts";
            lblAccounts.Size = new System.Drawing.Size(216, 16);
            lblAccounts.TabIndex = 26;
            lblAccounts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //lblDataConnection
            //
            lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblDataConnection.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            lblDataConnection.Location = new System.Drawing.Point(8, 8);
            lblDataConnection.Name = "lblDataConnection";
            lblDataConnection.Size = new System.Drawing.Size(216, 16);
            lblDataConnection.TabIndex = 27;
            lblDataConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //frmAutoTrader
            //
            AutoScaleBaseSize = new System.Drawing.Size(6, 15);
            ClientSize = new System.Drawing.Size(1054, 564);
            Controls.Add(lblDataConnection);
            Controls.Add(lblAccounts);
            Controls.Add(lblDefinitions);
            Controls.Add(lblGWConnection);
            Controls.Add(tcAutoTrader);
            Controls.Add(PictureBox1);
            Controls.Add(llWeb);
            Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            MaximizeBox = false;
            Name = "frmAutoTrader";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "AutoTrader";
            Closing += new System.ComponentModel.CancelEventHandler(frmAutoTrader_Closing);
            Load += new System.EventHandler(frmAutoTrader_Load);
            tcAutoTrader.ResumeLayout(false);
            tpAutoTrades.ResumeLayout(false);
            GroupBox14.ResumeLayout(false);
            tpExecutedOrders.ResumeLayout(false);
            GroupBox1.ResumeLayout(false);
            ResumeLayout(false);
        }
        #endregion


        /// <summary>
        /// Creates and configures CEL and only then starts it, after g_ATC exists, so the handlers
        /// that use g_ATC have it when events start to flow.
        /// </summary>
        private void frmAutoTrader_Load(object sender, System.EventArgs e)
        {
            try
            {
                CEL = new QUAREVIA.CQGCELClass();
                // Orders are created with a positive quantity and their side.
                CEL.APIConfiguration.UseOrderSide = true;

                // Every handler is attached before Startup below, so events raised from Startup
                // onward find a subscriber.
                CEL.DataConnectionStatusChanged += CEL_DataConnectionStatusChanged;
                CEL.GWConnectionStatusChanged += CEL_GWConnectionStatusChanged;
                CEL.AccountChanged += CEL_AccountChanged;
                CEL.DataError += CEL_DataError;
                CEL.OrderChanged += CEL_OrderChanged;
                CEL.TradingSystemDefinitionsResolved += CEL_TradingSystemDefinitionsResolved;
                CEL.TradingSystemResolved += CEL_TradingSystemResolved;
                CEL.TradingSystemAddNotification += CEL_TradingSystemAddNotification;
                CEL.TradingSystemUpdateNotification += CEL_TradingSystemUpdateNotification;
                CEL.InstrumentResolved += CEL_InstrumentResolved;

                // g_ATC shares CEL and both list views. m_LogonName starts empty so that the first
                // gateway connection records the logon name.
                g_ATC = new AutoTraderCollection(CEL, lvAutoTrader, lvOrders);
                m_LogonName = "";
                CEL.Startup();
            }
            catch (Exception exc)
            {
                // A failure here is reported and the form stays open with CEL possibly still null,
                // which frmAutoTrader_Closing checks for.
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(frmAutoTrader_Load), exc);
            }
        }

        private void frmAutoTrader_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (CEL != null)
            {
                // CEL is shut down before the form closes, so no further QUAREVIA events reach the
                // disposed controls.
                CEL.Shutdown();
            }
        }

        /// <summary>
        /// Opens the API product page in a new browser process. If the process cannot be started,
        /// the exception is reported through modErrorHandler.
        /// </summary>
        private void llWeb_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx");
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(llWeb_LinkClicked), exc);
            }
        }

        /// <summary>
        /// A data connection coming up triggers a definitions request, whose answer comes back
        /// through CEL_TradingSystemDefinitionsResolved. Any other status only recolors and
        /// relabels the label.
        /// </summary>
        private void CEL_DataConnectionStatusChanged(QUAREVIA.eConnectionStatus new_status)
        {
            try
            {
                if (new_status == QUAREVIA.eConnectionStatus.csConnectionUp)
                {
                    CEL.RequestTradingSystemDefinitions();

                    // This color marks up or resolved states and (255, 114, 0) marks down or
                    // unresolved ones, consistently across all four status labels.
                    lblDataConnection.BackColor = Color.FromArgb(192, 209, 205);
                }
                else
                {
                    lblDataConnection.BackColor = Color.FromArgb(255, 114, 0);
                }
                // For a status that ConnectionStatusToString does not list, the label reads only
                // "DATA " with an empty suffix.
                lblDataConnection.Text = "DATA " + ConnectionStatusToString(new_status);
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_DataConnectionStatusChanged), exc);
            }
        }
        /// <summary>
        /// Each time the gateway comes up, the account subscription is set to full and the logon
        /// name is checked against the first one seen. A mismatch sets m_IgnoreChanges, which
        /// disables editing and makes the add and update notification handlers drop their events.
        /// </summary>
        private void CEL_GWConnectionStatusChanged(QUAREVIA.eConnectionStatus new_status)
        {
            try
            {
                if (new_status == QUAREVIA.eConnectionStatus.csConnectionUp)
                {
                    CEL.AccountSubscriptionLevel = QUAREVIA.eAccountSubscriptionLevel.aslFull;

                    lblGWConnection.BackColor = Color.FromArgb(192, 209, 205);
                    // Empty only before the first successful gateway connection. Connecting as A
                    // and later reconnecting as B shows the warning, while reconnecting as A again
                    // clears m_IgnoreChanges.
                    if ((m_LogonName == ""))
                    {
                        m_LogonName = CEL.Environment.GWLogonName;
                    }
                    else
                    {
                        if ((m_LogonName != CEL.Environment.GWLogonName))
                        {
                            MessageBox.Show("Logon name has been changed. Please reconnect with logon name application was started or reopen the application.", "Incorrect logon name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            m_IgnoreChanges = true;
                        }
                        else
                        {
                            m_IgnoreChanges = false;
                        }
                    }
                    // On the first connection m_IgnoreChanges is not touched and is still false by
                    // default, so the controls are enabled.
                    btnAdd.Enabled = (!m_IgnoreChanges);
                    btnRemove.Enabled = (!m_IgnoreChanges);
                    lvAutoTrader.Enabled = (!m_IgnoreChanges);
                }
                else
                {
                    // A gateway drop also marks the accounts as unresolved, and CEL_AccountChanged
                    // turns that label back. m_IgnoreChanges and the button states are left as
                    // they were.
                    lblGWConnection.BackColor = System.Drawing.Color.FromArgb(255, 114, 0);
                    lblAccounts.BackColor = System.Drawing.Color.FromArgb(255, 114, 0);
                    lblAccounts.Text = "Accounts Not Resolved";
                }
                lblGWConnection.Text = "GW " + ConnectionStatusToString(new_status);
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_GWConnectionStatusChanged), exc);
            }
        }
        /// <summary>
        /// Only actAccountChanged events affect the accounts label. Every other change type returns
        /// at once.
        /// </summary>
        private void CEL_AccountChanged(QUAREVIA.eAccountChangeType change_type, QUAREVIA.QUAREVIAAccount quarevia_account, QUAREVIA.QUAREVIAPosition quarevia_position)
        {
            try
            {
                if (change_type != QUAREVIA.eAccountChangeType.actAccountChanged)
                {
                    return;
                }

                if (CEL != null)
                {
                    lblAccounts.BackColor = Color.FromArgb(192, 209, 205);
                    lblAccounts.Text = "Accounts Resolved";
                }
                else
                {
                    lblAccounts.BackColor = Color.FromArgb(255, 114, 0);
                    lblAccounts.Text = "Accounts Not Resolved";
                }
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_AccountChanged), exc);
            }
        }
        private void CEL_DataError(object quarevia_error, string error_description)
        {
            try
            {
                QUAREVIA.QUAREVIAError pError = quarevia_error as QUAREVIA.QUAREVIAError;
                // The cast yields null when quarevia_error is not a QUAREVIAError, and IsValid guards
                // against that. Codes 102 and 125 get extra advice appended. Any other error is
                // shown as received.
                if ((CEL.IsValid(pError)))
                {
                    if ((pError.Code == 102))
                    {
                        error_description = error_description + " Restart the application.";
                    }
                    else
                    {
                        if ((pError.Code == 125))
                        {
                            error_description = error_description + " Turn on QUAREVIA Client and restart the application.";
                        }
                    }
                }
                // The message box is shown for every data error, including when the error object
                // fails the IsValid check.
                System.Windows.Forms.MessageBox.Show(error_description, "AutoTrader", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_DataError), exc);
            }
        }
        /// <summary>
        /// Updates the executed-orders row whose hidden GUID column equals the order's GUID. An
        /// order with no matching row changes nothing.
        /// </summary>
        private void CEL_OrderChanged(QUAREVIA.eChangeType change_type, QUAREVIA.QUAREVIAOrder quarevia_order, QUAREVIA.QUAREVIAOrderProperties old_properties, QUAREVIA.QUAREVIAFill quarevia_fill, QUAREVIA.QUAREVIAError quarevia_error)
        {
            try
            {
                if ((quarevia_order == null))
                {
                    return;
                }

                // Linear scan: with three rows and a match in row 1, rows 0 and 1 are compared and
                // the break stops before row 2.
                for (int i = 0; i <= (lvOrders.Items.Count - 1); i++)
                {
                    // Subitem indexes come from modCommon.eExecutedOrdersColumns, so that enum
                    // must stay aligned with the column order lvOrders gets in
                    // InitializeComponent.
                    if ((lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocGUID)].Text == quarevia_order.GUID))
                    {
                        lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocPlaceTime)].Text = modCommon.GetValueAsString(quarevia_order.PlaceTime, CEL);
                        lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocState)].Text = modCommon.GetValueAsString(quarevia_order.State, CEL);
                        lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocOrderID)].Text = modCommon.GetValueAsString(quarevia_order.OriginalOrderID, CEL);
                        // Math.Abs keeps the displayed filled quantity non-negative whatever sign
                        // the order reports.
                        lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocFilledQuantity)].Text = modCommon.GetValueAsString(Math.Abs(quarevia_order.FilledQuantity), CEL);
                        lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocGWStatus)].Text = modCommon.GetValueAsString(quarevia_order.GWStatus, CEL);
                        // The error cell is overwritten only when a valid error arrives, so
                        // earlier error text stays through later updates without one.
                        if ((CEL.IsValid(quarevia_error)))
                        {
                            lvOrders.Items[i].SubItems[Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocError)].Text = quarevia_error.Description;
                        }
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_OrderChanged), exc);
            }
        }
        /// <summary>
        /// A valid error is shown and leaves m_CurTradingSystemDefs as it was. Otherwise the
        /// received definitions replace it, and the Add dialog and trading system requests use them
        /// from then on.
        /// </summary>
        private void CEL_TradingSystemDefinitionsResolved(QUAREVIA.QUAREVIATradingSystemDefinitions quarevia_trading_system_definitions, QUAREVIA.QUAREVIAError quarevia_error)
        {
            try
            {
                if ((CEL != null) && (CEL.IsValid(quarevia_error)))
                {
                    System.Windows.Forms.MessageBox.Show(quarevia_error.Description, "AutoTrader", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                else
                {
                    if (CEL != null)
                    {
                        lblDefinitions.BackColor = System.Drawing.Color.FromArgb(192, 209, 205);
                        lblDefinitions.Text = "Definitions Resolved";
                        m_CurTradingSystemDefs = quarevia_trading_system_definitions;
                    }
                    else
                    {
                        lblDefinitions.BackColor = System.Drawing.Color.FromArgb(255, 114, 0);
                        lblDefinitions.Text = "Definitions Not Resolved";
                        m_CurTradingSystemDefs = null;
                    }
                }
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_TradingSystemDefinitionsResolved), exc);
            }
        }
        /// <summary>
        /// On error the warning is shown and g_ATC is not told. Otherwise the resolved trading
        /// system, carrying the ROW tag set in btnAdd_Click, goes to g_ATC.
        /// </summary>
        private void CEL_TradingSystemResolved(QUAREVIA.QUAREVIATradingSystem quarevia_trading_system, QUAREVIA.QUAREVIAError quarevia_error)
        {
            try
            {
                if ((CEL.IsValid(quarevia_error)))
                {
                    System.Windows.Forms.MessageBox.Show(quarevia_error.Description, "AutoTrader", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                g_ATC.TradingSystemResolved(quarevia_trading_system);
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_TradingSystemResolved), exc);
            }
        }
        /// <summary>
        /// Dropped while m_IgnoreChanges is set after a logon name mismatch. Otherwise forwarded to
        /// g_ATC, which receives only the trading system and not the add info.
        /// </summary>
        private void CEL_TradingSystemAddNotification(QUAREVIA.QUAREVIATradingSystem quarevia_trading_system, QUAREVIA.QUAREVIATradingSystemAddInfo quarevia_trading_system_add_info)
        {
            try
            {
                if ((!m_IgnoreChanges))
                {
                    g_ATC.TradingSystemAddNotification(quarevia_trading_system);
                }
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_TradingSystemAddNotification), exc);
            }
        }
        /// <summary>
        /// Same gate as the add notification: ignored while m_IgnoreChanges is set, and the update
        /// info is not passed on.
        /// </summary>
        private void CEL_TradingSystemUpdateNotification(QUAREVIA.QUAREVIATradingSystem quarevia_trading_system, QUAREVIA.QUAREVIATradingSystemUpdateInfo quarevia_trading_system_update_info)
        {
            try
            {
                if ((!m_IgnoreChanges))
                {
                    g_ATC.TradingSystemUpdateNotification(quarevia_trading_system);
                }
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_TradingSystemUpdateNotification), exc);
            }
        }
        private void CEL_InstrumentResolved(string symbol_, QUAREVIA.QUAREVIAInstrument quarevia_instrument, QUAREVIA.QUAREVIAError quarevia_error)
        {
            try
            {
                // Forwarded even when quarevia_error is set, so g_ATC gets the instrument as passed.
                g_ATC.InstrumentResolved(symbol_, quarevia_instrument);
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(CEL_InstrumentResolved), exc);
            }
        }

        /// <summary>
        /// Lets g_ATC accept or refuse a check change. CheckBoxClicked may rewrite new_state
        /// through ref, and the result becomes the value the list view applies.
        /// </summary>
        private void lvAutoTrader_ItemCheck(object sender, System.Windows.Forms.ItemCheckEventArgs e)
        {
            if (g_ATC != null)
            {
                CheckState new_state = e.NewValue;
                g_ATC.CheckBoxClicked(e.Index, ref new_state);
                e.NewValue = new_state;
                // Mono's ListView takes the clicked value whatever NewValue says, so a refused
                // check is undone once this event is over.
                if (new_state == e.CurrentValue)
                {
                    // The index is copied into a local so the queued delegate does not read the
                    // event args after this handler has returned.
                    int index = e.Index;
                    BeginInvoke(new MethodInvoker(() => lvAutoTrader.Items[index].Checked = new_state == CheckState.Checked));
                }
            }
        }

        /// <summary>
        /// Adds an auto-trade row in two dialog steps. The first picks definition, name, account
        /// and mode, and the second edits the trading system request; cancelling the second removes
        /// the row again.
        /// </summary>
        private void btnAdd_Click(object sender, System.EventArgs e)
        {
            try
            {
                using frmLoadInfoSpecifier frm_load_specifier = new frmLoadInfoSpecifier(CEL, m_CurTradingSystemDefs);
                frm_load_specifier.ShowDialog();
                if (frm_load_specifier.DialogResult == DialogResult.OK)
                {
                    // The new row is appended, so its index equals the current item count, for
                    // example 3 when rows 0 to 2 exist.
                    int row = lvAutoTrader.Items.Count;
                    g_ATC.AddItem(row);
                    string ts_def_name = frm_load_specifier.cmbDefinition.Text;
                    g_ATC.TradingSystemDefName(ts_def_name, row);
                    g_ATC.SetName(frm_load_specifier.txtName.Text, row);

                    string sAccountID = frm_load_specifier.cmbAccount.Text;
                    // The account text is read as "ID / rest", so "12345 / Main" gives "12345" and
                    // then 12345. Without " / ", IndexOf returns -1 and Substring throws, which
                    // the catch reports.
                    sAccountID = sAccountID.Substring(0, sAccountID.IndexOf(" / "));
                    g_ATC.AccountChanged(Convert.ToInt32(sAccountID), row);

                    using frmTradingSystemRequestSettings frm_ts_request_settings = new frmTradingSystemRequestSettings();
                    QUAREVIA.QUAREVIATradingSystemRequest quarevia_trading_system_request;
                    // If definitions were never resolved, m_CurTradingSystemDefs is null and this
                    // lookup throws into the catch below.
                    quarevia_trading_system_request = CEL.CreateTradingSystemRequest(m_CurTradingSystemDefs.ItemByName[ts_def_name].Abbreviation);
                    quarevia_trading_system_request.SessionsFilter = 31;
                    frm_ts_request_settings.TradingSystemRequest = quarevia_trading_system_request;
                    frm_ts_request_settings.ShowDialog();
                    if ((frm_ts_request_settings.DialogResult != DialogResult.OK))
                    {
                        // After RemoveAt the item count is back to row, so DeleteItem gets the
                        // same second argument that btnRemove_Click passes, the count after
                        // removal.
                        lvAutoTrader.Items.RemoveAt(row);
                        g_ATC.DeleteItem(row, row);
                    }
                    else
                    {
                        // The row's trading system is cleared before a new one is requested. The
                        // ROW tag ties the later CEL_TradingSystemResolved result to this row,
                        // since only the trading system object is forwarded to g_ATC.
                        g_ATC.SetTradingSystem(null, row);
                        QUAREVIA.QUAREVIATradingSystem quarevia_trading_system = CEL.RequestTradingSystem(quarevia_trading_system_request);
                        quarevia_trading_system.Tag["ROW"] = row;
                        g_ATC.SetSymbol(quarevia_trading_system_request.BaseExpression, row);
                        g_ATC.SetWorkingMode(frm_load_specifier.btnSignals.Checked, row);
                    }
                }
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(btnAdd_Click), exc);
            }
        }

        /// <summary>
        /// MultiSelect is off, so the first selected index is the only one. The list item is
        /// removed first, and g_ATC then gets that row plus the remaining count; removing row 1 of
        /// 4 calls DeleteItem(1, 3).
        /// </summary>
        private void btnRemove_Click(object sender, System.EventArgs e)
        {
            try
            {
                if ((lvAutoTrader.SelectedIndices.Count == 0))
                {
                    MessageBox.Show("Please specify item to remove.", "Item is not specified", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }

                int row = lvAutoTrader.SelectedIndices[0];
                lvAutoTrader.Items.RemoveAt(row);
                g_ATC.DeleteItem(row, lvAutoTrader.Items.Count);
            }
            catch (Exception exc)
            {
                modErrorHandler.ShowError(nameof(frmAutoTrader), nameof(btnRemove_Click), exc);
            }
        }
        #endregion
        #region Auto Generated by Add-In

        /// <summary>
        /// Null until frmAutoTrader_Load assigns it. lvAutoTrader_ItemCheck checks for that, while
        /// the CEL handlers use it directly.
        /// </summary>
        public AutoTraderCollection g_ATC;

        /// <summary>
        /// Created in frmAutoTrader_Load and shut down in frmAutoTrader_Closing. Every API event
        /// handled here is raised through it.
        /// </summary>
        public QUAREVIA.CQGCEL CEL;

        /// <summary>
        /// Null until CEL_TradingSystemDefinitionsResolved stores a successful result. It is passed
        /// to the Add dialog and used to look up the definition abbreviation.
        /// </summary>
        private QUAREVIA.QUAREVIATradingSystemDefinitions m_CurTradingSystemDefs;
        /// <summary>
        /// The gateway logon name recorded on the first connection. Empty means none has been
        /// recorded yet.
        /// </summary>
        private string m_LogonName;
        /// <summary>
        /// True after a gateway reconnect with a different logon name. It keeps the editing
        /// controls disabled and notifications ignored until a reconnect with the original name.
        /// </summary>
        private bool m_IgnoreChanges;
        private const string N_A = "N/A";

        #endregion

        /// <summary>
        /// Windows Forms requires the UI thread to run in a single-threaded apartment.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.Run(new frmAutoTrader());
        }

        public frmAutoTrader()
            : base()
        {
            //This call is required by the Windows Form Designer.
            InitializeComponent();
        }

        // Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Maps the three listed statuses to text. Any other value yields an empty string.
        /// </summary>
        public string ConnectionStatusToString(QUAREVIA.eConnectionStatus connectionStatus)
        {
            string str = "";
            switch (connectionStatus)
            {
                case QUAREVIA.eConnectionStatus.csConnectionUp:
                    str = "Connection Up";
                    break;
                case QUAREVIA.eConnectionStatus.csConnectionDown:
                    str = "Connection Down";
                    break;
                case QUAREVIA.eConnectionStatus.csConnectionDelayed:
                    str = "Connection Delayed";
                    break;
            }
            return str;
        }
    }
}
