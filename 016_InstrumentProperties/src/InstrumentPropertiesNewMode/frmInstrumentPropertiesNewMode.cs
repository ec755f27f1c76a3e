/*
 * A Windows Forms window that subscribes to instruments by symbol through the API object m_CEL and
 * shows the selected instrument's properties, quotes, depth of market and sessions in four grids.
 * On Load the form configures and starts the API, hooks its events and builds the grids. Typed
 * symbols are sent as subscription requests built from the option check boxes and radio buttons,
 * and each resolved instrument's full name is added to the list box. Selecting a list entry stores
 * that name in m_InstrumentFullName, and every change event compares against it, so only the
 * selected instrument repaints the grids. Changing options enables Apply when they differ from the
 * current subscription, and Apply removes the instrument and subscribes it again with the new
 * settings.
 */
namespace InstrumentPropertiesNewMode
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// InstrumentProperties sample shows how to subscribe for instrument using QUAREVIA COM Object Model and get all available information about the instrument.
    /// </summary>
    public partial class frmInstrumentPropertiesNewMode : Form
    {
        /// <summary>
        /// Pairs a grid row index with the label shown in column 0. It is the value type in both
        /// lookup tables, so an update for a given property or quote type always lands in the same
        /// fixed row.
        /// </summary>
        private struct DataHolder
        {
            public int Row;
            public string Name;
            public DataHolder(int row, string name)
            {
                Row = row;
                Name = name;
            }
        }

        #region public static void Main() and constructor

        /// <summary>
        /// The main entry point for the sample
        /// </summary>
        [STAThread]
        static void Main()
        {
            // Runs the message loop on this form; Windows Forms needs the single-threaded
            // apartment that STAThread gives the main thread.
            Application.Run(new frmInstrumentPropertiesNewMode());
        }


        /// <summary>
        /// Only builds the controls. The API object and the grids are created later in the Load
        /// handler, so nothing here may touch m_CEL or the grid fields.
        /// </summary>
        public frmInstrumentPropertiesNewMode()
        {
            InitializeComponent();
        }

        #region Auto-Generated Windows Form Code

        /// <summary>
        /// Disposes only the designer component container; the API object is shut down in the
        /// Closing handler instead.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose( disposing );
        }

        /// <summary>
        /// Designer layout. The symbol box and the Subscribe, Remove, Remove All and Apply buttons
        /// start disabled and are enabled later by the connection, text and selection handlers.
        /// Every option check box and radio button is wired to DataSubscriptionOptionsChanged.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.lblDataConnection = new System.Windows.Forms.Label();
            this.PictureBox1 = new System.Windows.Forms.PictureBox();
            this.llWeb = new System.Windows.Forms.LinkLabel();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.GroupBox5 = new System.Windows.Forms.GroupBox();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.chkMarketState = new System.Windows.Forms.CheckBox();
            this.chkNetChange = new System.Windows.Forms.CheckBox();
            this.chkTotalVolumes = new System.Windows.Forms.CheckBox();
            this.chkDOMStatus = new System.Windows.Forms.CheckBox();
            this.groupBox7 = new System.Windows.Forms.GroupBox();
            this.chkQuotes = new System.Windows.Forms.CheckBox();
            this.chkBBA = new System.Windows.Forms.CheckBox();
            this.GroupBox6 = new System.Windows.Forms.GroupBox();
            this.chkImplied = new System.Windows.Forms.RadioButton();
            this.chkOutright = new System.Windows.Forms.RadioButton();
            this.chkCombined = new System.Windows.Forms.RadioButton();
            this.btnApply = new System.Windows.Forms.Button();
            this.txtSymbol = new System.Windows.Forms.TextBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.btnSubscribe = new System.Windows.Forms.Button();
            this.btnRemoveAll = new System.Windows.Forms.Button();
            this.btnRemove = new System.Windows.Forms.Button();
            this.lstInstruments = new System.Windows.Forms.ListBox();
            this.gbProperties = new System.Windows.Forms.GroupBox();
            this.gbQuotes = new System.Windows.Forms.GroupBox();
            this.gbDOM = new System.Windows.Forms.GroupBox();
            this.gbSessions = new System.Windows.Forms.GroupBox();
            this.GroupBox2.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.GroupBox5.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox7.SuspendLayout();
            this.GroupBox6.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblDataConnection
            // 
            this.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblDataConnection.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.lblDataConnection.Location = new System.Drawing.Point(16, 8);
            this.lblDataConnection.Name = "lblDataConnection";
            this.lblDataConnection.Size = new System.Drawing.Size(216, 16);
            this.lblDataConnection.TabIndex = 17;
            this.lblDataConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // PictureBox1
            // 
            this.PictureBox1.BackColor = System.Drawing.Color.Black;
            this.PictureBox1.Location = new System.Drawing.Point(0, 32);
            this.PictureBox1.Name = "PictureBox1";
            this.PictureBox1.Size = new System.Drawing.Size(1272, 8);
            this.PictureBox1.TabIndex = 15;
            this.PictureBox1.TabStop = false;
            // 
            // llWeb
            // 
            this.llWeb.BackColor = System.Drawing.SystemColors.Control;
            this.llWeb.LinkArea = new System.Windows.Forms.LinkArea(18, 58);
            this.llWeb.Location = new System.Drawing.Point(656, 8);
            this.llWeb.Name = "llWeb";
            this.llWeb.Size = new System.Drawing.Size(408, 16);
            this.llWeb.TabIndex = 22;
            this.llWeb.TabStop = true;
            this.llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx";
            this.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.llWeb.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llWeb_LinkClicked);
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.GroupBox1);
            this.GroupBox2.Controls.Add(this.txtSymbol);
            this.GroupBox2.Controls.Add(this.Label4);
            this.GroupBox2.Controls.Add(this.btnSubscribe);
            this.GroupBox2.Controls.Add(this.btnRemoveAll);
            this.GroupBox2.Controls.Add(this.btnRemove);
            this.GroupBox2.Controls.Add(this.lstInstruments);
            this.GroupBox2.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.GroupBox2.Location = new System.Drawing.Point(8, 48);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(232, 792);
            this.GroupBox2.TabIndex = 43;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "Instruments";
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.GroupBox5);
            this.GroupBox1.Controls.Add(this.btnApply);
            this.GroupBox1.Location = new System.Drawing.Point(16, 288);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(208, 416);
            this.GroupBox1.TabIndex = 3;
            this.GroupBox1.TabStop = false;
            // 
            // GroupBox5
            // 
            this.GroupBox5.Controls.Add(this.groupBox4);
            this.GroupBox5.Controls.Add(this.chkDOMStatus);
            this.GroupBox5.Controls.Add(this.groupBox7);
            this.GroupBox5.Controls.Add(this.GroupBox6);
            this.GroupBox5.Location = new System.Drawing.Point(8, 16);
            this.GroupBox5.Name = "GroupBox5";
            this.GroupBox5.Size = new System.Drawing.Size(192, 352);
            this.GroupBox5.TabIndex = 4;
            this.GroupBox5.TabStop = false;
            this.GroupBox5.Text = "Data Subscription Options";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.chkMarketState);
            this.groupBox4.Controls.Add(this.chkNetChange);
            this.groupBox4.Controls.Add(this.chkTotalVolumes);
            this.groupBox4.Location = new System.Drawing.Point(8, 24);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(176, 104);
            this.groupBox4.TabIndex = 5;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Property Level Options";
            // 
            // chkMarketState
            // 
            this.chkMarketState.Location = new System.Drawing.Point(8, 24);
            this.chkMarketState.Name = "chkMarketState";
            this.chkMarketState.TabIndex = 6;
            this.chkMarketState.Text = "Market State";
            this.chkMarketState.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // chkNetChange
            // 
            this.chkNetChange.Location = new System.Drawing.Point(8, 48);
            this.chkNetChange.Name = "chkNetChange";
            this.chkNetChange.TabIndex = 7;
            this.chkNetChange.Text = "Net Change";
            this.chkNetChange.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // chkTotalVolumes
            // 
            this.chkTotalVolumes.Location = new System.Drawing.Point(8, 72);
            this.chkTotalVolumes.Name = "chkTotalVolumes";
            this.chkTotalVolumes.Size = new System.Drawing.Size(120, 24);
            this.chkTotalVolumes.TabIndex = 8;
            this.chkTotalVolumes.Text = "Total Volumes";
            this.chkTotalVolumes.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // chkDOMStatus
            // 
            this.chkDOMStatus.Location = new System.Drawing.Point(16, 320);
            this.chkDOMStatus.Name = "chkDOMStatus";
            this.chkDOMStatus.TabIndex = 12;
            this.chkDOMStatus.Text = "DOM Status";
            this.chkDOMStatus.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // groupBox7
            // 
            this.groupBox7.Controls.Add(this.chkQuotes);
            this.groupBox7.Controls.Add(this.chkBBA);
            this.groupBox7.Location = new System.Drawing.Point(8, 128);
            this.groupBox7.Name = "groupBox7";
            this.groupBox7.Size = new System.Drawing.Size(176, 80);
            this.groupBox7.TabIndex = 9;
            this.groupBox7.TabStop = false;
            this.groupBox7.Text = "Quote Level Options";
            // 
            // chkQuotes
            // 
            this.chkQuotes.Location = new System.Drawing.Point(8, 24);
            this.chkQuotes.Name = "chkQuotes";
            this.chkQuotes.TabIndex = 10;
            this.chkQuotes.Text = "Quotes";
            this.chkQuotes.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // chkBBA
            // 
            this.chkBBA.Location = new System.Drawing.Point(8, 48);
            this.chkBBA.Name = "chkBBA";
            this.chkBBA.TabIndex = 11;
            this.chkBBA.Text = "BBA";
            this.chkBBA.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // GroupBox6
            // 
            this.GroupBox6.Controls.Add(this.chkImplied);
            this.GroupBox6.Controls.Add(this.chkOutright);
            this.GroupBox6.Controls.Add(this.chkCombined);
            this.GroupBox6.Location = new System.Drawing.Point(8, 208);
            this.GroupBox6.Name = "GroupBox6";
            this.GroupBox6.Size = new System.Drawing.Size(176, 104);
            this.GroupBox6.TabIndex = 44;
            this.GroupBox6.TabStop = false;
            this.GroupBox6.Text = "BBAType";
            // 
            // chkImplied
            // 
            this.chkImplied.Location = new System.Drawing.Point(8, 24);
            this.chkImplied.Name = "chkImplied";
            this.chkImplied.TabIndex = 0;
            this.chkImplied.Text = "Implied";
            this.chkImplied.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // chkOutright
            // 
            this.chkOutright.Location = new System.Drawing.Point(8, 48);
            this.chkOutright.Name = "chkOutright";
            this.chkOutright.TabIndex = 0;
            this.chkOutright.Text = "Outright";
            this.chkOutright.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // chkCombined
            // 
            this.chkCombined.Location = new System.Drawing.Point(8, 72);
            this.chkCombined.Name = "chkCombined";
            this.chkCombined.TabIndex = 0;
            this.chkCombined.Text = "Combined";
            this.chkCombined.CheckedChanged += new System.EventHandler(this.DataSubscriptionOptionsChanged);
            // 
            // btnApply
            // 
            this.btnApply.BackColor = System.Drawing.SystemColors.Control;
            this.btnApply.Enabled = false;
            this.btnApply.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.btnApply.Location = new System.Drawing.Point(56, 376);
            this.btnApply.Name = "btnApply";
            this.btnApply.Size = new System.Drawing.Size(96, 32);
            this.btnApply.TabIndex = 11;
            this.btnApply.Text = "Apply";
            this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
            // 
            // txtSymbol
            // 
            this.txtSymbol.Enabled = false;
            this.txtSymbol.Location = new System.Drawing.Point(80, 24);
            this.txtSymbol.Name = "txtSymbol";
            this.txtSymbol.Size = new System.Drawing.Size(136, 22);
            this.txtSymbol.TabIndex = 0;
            this.txtSymbol.Text = "";
            this.txtSymbol.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtSymbol_KeyDown);
            this.txtSymbol.TextChanged += new System.EventHandler(this.txtSymbol_TextChanged);
            // 
            // Label4
            // 
            this.Label4.BackColor = System.Drawing.SystemColors.Control;
            this.Label4.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.Label4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label4.Location = new System.Drawing.Point(16, 24);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(64, 21);
            this.Label4.TabIndex = 43;
            this.Label4.Text = "Symbol :";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // btnSubscribe
            // 
            this.btnSubscribe.BackColor = System.Drawing.SystemColors.Control;
            this.btnSubscribe.Enabled = false;
            this.btnSubscribe.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.btnSubscribe.Location = new System.Drawing.Point(32, 56);
            this.btnSubscribe.Name = "btnSubscribe";
            this.btnSubscribe.Size = new System.Drawing.Size(168, 25);
            this.btnSubscribe.TabIndex = 1;
            this.btnSubscribe.Text = "Subscribe";
            this.btnSubscribe.Click += new System.EventHandler(this.btnSubscribe_Click);
            // 
            // btnRemoveAll
            // 
            this.btnRemoveAll.BackColor = System.Drawing.SystemColors.Control;
            this.btnRemoveAll.Enabled = false;
            this.btnRemoveAll.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.btnRemoveAll.Location = new System.Drawing.Point(120, 736);
            this.btnRemoveAll.Name = "btnRemoveAll";
            this.btnRemoveAll.Size = new System.Drawing.Size(104, 25);
            this.btnRemoveAll.TabIndex = 13;
            this.btnRemoveAll.Text = "Remove All";
            this.btnRemoveAll.Click += new System.EventHandler(this.btnRemoveAll_Click);
            // 
            // btnRemove
            // 
            this.btnRemove.BackColor = System.Drawing.SystemColors.Control;
            this.btnRemove.Enabled = false;
            this.btnRemove.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.btnRemove.Location = new System.Drawing.Point(8, 736);
            this.btnRemove.Name = "btnRemove";
            this.btnRemove.Size = new System.Drawing.Size(104, 25);
            this.btnRemove.TabIndex = 12;
            this.btnRemove.Text = "Remove Selected";
            this.btnRemove.Click += new System.EventHandler(this.btnRemove_Click);
            // 
            // lstInstruments
            // 
            this.lstInstruments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lstInstruments.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.lstInstruments.ItemHeight = 16;
            this.lstInstruments.Location = new System.Drawing.Point(8, 88);
            this.lstInstruments.Name = "lstInstruments";
            this.lstInstruments.Size = new System.Drawing.Size(216, 194);
            this.lstInstruments.TabIndex = 2;
            this.lstInstruments.SelectedIndexChanged += new System.EventHandler(this.lstInstruments_SelectedIndexChanged);
            // 
            // gbProperties
            // 
            this.gbProperties.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.gbProperties.Location = new System.Drawing.Point(248, 48);
            this.gbProperties.Name = "gbProperties";
            this.gbProperties.Size = new System.Drawing.Size(448, 672);
            this.gbProperties.TabIndex = 44;
            this.gbProperties.TabStop = false;
            this.gbProperties.Text = "Instrument Properties";
            // 
            // gbQuotes
            // 
            this.gbQuotes.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.gbQuotes.Location = new System.Drawing.Point(704, 48);
            this.gbQuotes.Name = "gbQuotes";
            this.gbQuotes.Size = new System.Drawing.Size(368, 352);
            this.gbQuotes.TabIndex = 45;
            this.gbQuotes.TabStop = false;
            this.gbQuotes.Text = "Quotes";
            // 
            // gbDOM
            // 
            this.gbDOM.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.gbDOM.ForeColor = System.Drawing.SystemColors.ControlText;
            this.gbDOM.Location = new System.Drawing.Point(704, 400);
            this.gbDOM.Name = "gbDOM";
            this.gbDOM.Size = new System.Drawing.Size(368, 320);
            this.gbDOM.TabIndex = 46;
            this.gbDOM.TabStop = false;
            this.gbDOM.Text = "Depth Of Market(DOM)";
            // 
            // gbSessions
            // 
            this.gbSessions.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            this.gbSessions.Location = new System.Drawing.Point(248, 720);
            this.gbSessions.Name = "gbSessions";
            this.gbSessions.Size = new System.Drawing.Size(824, 120);
            this.gbSessions.TabIndex = 47;
            this.gbSessions.TabStop = false;
            this.gbSessions.Text = "Sessions";
            // 
            // frmInstrumentPropertiesNewMode
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(1082, 848);
            this.Controls.Add(this.gbSessions);
            this.Controls.Add(this.gbDOM);
            this.Controls.Add(this.gbQuotes);
            this.Controls.Add(this.gbProperties);
            this.Controls.Add(this.GroupBox2);
            this.Controls.Add(this.lblDataConnection);
            this.Controls.Add(this.PictureBox1);
            this.Controls.Add(this.llWeb);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.Name = "frmInstrumentPropertiesNewMode";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Instrument Properties (New Mode)";
            this.Closing += new System.ComponentModel.CancelEventHandler(this.frmInstrumentProperties_Closing);
            this.Load += new System.EventHandler(this.frmInstrumentProperties_Load);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox5.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            this.groupBox7.ResumeLayout(false);
            this.GroupBox6.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion

        #endregion

        #region fields

        /// <summary>
        /// Text shown in a cell when an entry exists but the API reports its value as not valid.
        /// </summary>
        private const string N_A = "N/A";

        /// <summary>
        /// The API root object. It is null until the Load handler creates it, which is why
        /// OnDataSubscriptionOptionsOrBBATypeChange checks it before use.
        /// </summary>
        private QUAREVIA.CQGCEL m_CEL;
        /// <summary>
        /// Grids created by the Init*Fields methods during Load; the Display* methods write into
        /// them.
        /// </summary>
        private QUAREVIAMiniGrid m_PropertiesGrid;
        private QUAREVIAMiniGrid m_QuotesGrid;
        private QUAREVIAMiniGrid m_DOMGrid;
        private QUAREVIAMiniGrid m_SessionsGrid;
        /// <summary>
        /// Full name of the instrument selected in the list box. It is the key into
        /// m_CEL.Instruments and the filter in the change handlers; ClearAll sets it to an empty
        /// string, so no instrument matches until a new selection is made.
        /// </summary>
        private string m_InstrumentFullName;
        /// <summary>
        /// Maps an instrument property type to its DataHolder. A Hashtable does not enumerate in
        /// insertion order, so the row stored in each DataHolder, not the loop order, decides where
        /// a value is drawn.
        /// </summary>
        private Hashtable m_PropTypeToData;
        /// <summary>
        /// Same scheme for quote types, filled by InitQuotesTable.
        /// </summary>
        private Hashtable m_QuoteTypeToData;
        private System.ComponentModel.Container components;

        #endregion

        /// <summary>
        /// Row numbers come from the post-incremented counter: FullName gets row 0 and the last
        /// entry gets row 34, giving the 35 rows that InitPropertyFields sizes the grid to. Adding
        /// an entry here adds a row automatically; a duplicate key would make Hashtable.Add throw.
        /// </summary>
        void InitPropertiesTable()
        {
            m_PropTypeToData = new Hashtable();
            int i = 0;
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epFullName, new DataHolder(i++, "FullName"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epDescription, new DataHolder(i++, "Description"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epInstrumentID, new DataHolder(i++, "InstrumentID"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epCurrency, new DataHolder(i++, "Currency"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epExpirationDate, new DataHolder(i++, "ExpirationDate"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epFirstNoticeDate, new DataHolder(i++, "FirstNoticeDate"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epInitialMargin, new DataHolder(i++, "InitialMargin"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epMaintenanceMargin, new DataHolder(i++, "MaintenanceMargin"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epSessionMask, new DataHolder(i++, "SessionMask"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epCommodity, new DataHolder(i++, "Commodity"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epCountry, new DataHolder(i++, "Country"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epMonthChar, new DataHolder(i++, "MonthChar"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epMonth, new DataHolder(i++, "Month"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epStrike, new DataHolder(i++, "Strike"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epInstrumentType, new DataHolder(i++, "InstrumentType"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epYear, new DataHolder(i++, "Year"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epTickSize, new DataHolder(i++, "TickSize"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epTickValue, new DataHolder(i++, "TickValue"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epSessionNumber, new DataHolder(i++, "SessionNumber"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epNetChange, new DataHolder(i++, "NetChange"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epDaysToExpiration, new DataHolder(i++, "DTE"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epChangeInOpenInterest, new DataHolder(i++, "CYOI"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epIsDownTick, new DataHolder(i++, "IsDownTick"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epIsUpTick, new DataHolder(i++, "IsUpTick"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epIsFastMarket, new DataHolder(i++, "IsFastMarket"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epMarketState, new DataHolder(i++, "MarketState"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epTodayCTotalVolume, new DataHolder(i++, "TodayCTotalVolume"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epPreferredSessionName, new DataHolder(i++, "PreferredSessionName"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epDelayTime, new DataHolder(i++, "DelayTime"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epExchangeAbbreviation, new DataHolder(i++, "ExchangeAbbreviation"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epExchangeID, new DataHolder(i++, "ExchangeID"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epLeadingContractName, new DataHolder(i++, "LeadingContractName"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epYesterdayCTotalVolume, new DataHolder(i++, "YesterdayCTotalVolume"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epWorkup, new DataHolder(i++, "Workup"));
            m_PropTypeToData.Add(QUAREVIA.eInstrumentProperty.epFutureStyleOption, new DataHolder(i++, "Future Style Option"));
        }

        /// <summary>
        /// Seventeen quote types, numbered 0 to 16 in the same way. Unlike the properties grid,
        /// InitQuoteFields hard-codes 17 rows, so an entry added here also needs that count raised.
        /// </summary>
        void InitQuotesTable()
        {
            m_QuoteTypeToData = new Hashtable();
            int i = 0;
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtAsk, new DataHolder(i++, "Ask"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtBid, new DataHolder(i++, "Bid"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtTrade, new DataHolder(i++, "Trade"));
            
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtCohUndAsk, new DataHolder(i++, "CohUndAsk"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtCohUndBid, new DataHolder(i++, "CohUndBid"));

            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtImpliedAsk, new DataHolder(i++, "ImpliedAsk"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtImpliedBid, new DataHolder(i++, "ImpliedBid"));

            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtOutrightAsk, new DataHolder(i++, "OutrightAsk"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtOutrightBid, new DataHolder(i++, "OutrightBid"));

            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtDayOpen, new DataHolder(i++, "DayOpen"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtDayHigh, new DataHolder(i++, "DayHigh"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtDayLow, new DataHolder(i++, "DayLow"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtIndicativeOpen, new DataHolder(i++, "IndicativeOpen"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtSettlement, new DataHolder(i++, "Settlement"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtYesterdaySettlement, new DataHolder(i++, "YesterdaySettlement"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtMarker, new DataHolder(i++, "Marker"));
            m_QuoteTypeToData.Add(QUAREVIA.eQuoteType.qtTodayMarker, new DataHolder(i++, "TodayMarker"));
        }

        /// <summary>
        /// The table is built first because the grid's row count is taken from it. Each label is
        /// then written into column 0, leaving column 1 for DisplayProperties.
        /// </summary>
        void InitPropertyFields()
        {
            InitPropertiesTable();
            m_PropertiesGrid = new QUAREVIAMiniGrid(2, m_PropTypeToData.Count, gbProperties);
            m_PropertiesGrid.SetColumnWidth(0, 152);
            m_PropertiesGrid.SetColumnWidth(1, 282);
            m_PropertiesGrid.SetHeaderValue(0, "Property Name");
            m_PropertiesGrid.SetHeaderValue(1, "Value");
            DataHolder dataHolder;
            foreach (DictionaryEntry obj in m_PropTypeToData)
            {
                dataHolder = (DataHolder)obj.Value;
                m_PropertiesGrid[dataHolder.Row, 0].Text = dataHolder.Name;
            }
        }

        /// <summary>
        /// Creates a four-column grid for the name, raw price, volume and the price as formatted by
        /// the instrument; only column 0 is filled here.
        /// </summary>
        void InitQuoteFields()
        {
            InitQuotesTable();
            m_QuotesGrid = new QUAREVIAMiniGrid(4, 17, gbQuotes);
            m_QuotesGrid.SetColumnWidth(0, 135);
            m_QuotesGrid.SetHeaderValue(0, "Quote Name");
            m_QuotesGrid.SetColumnWidth(1, 70);
            m_QuotesGrid.SetHeaderValue(1, "Price");
            m_QuotesGrid.SetColumnWidth(2, 63);
            m_QuotesGrid.SetHeaderValue(2, "Volume");
            m_QuotesGrid.SetColumnWidth(3, 90);
            m_QuotesGrid.SetHeaderValue(3, "Display Price");
            DataHolder dataHolder;
            foreach (DictionaryEntry obj in m_QuoteTypeToData)
            {
                dataHolder = (DataHolder)obj.Value;
                m_QuotesGrid[dataHolder.Row, 0].Text = dataHolder.Name;
            }
        }

        /// <summary>
        /// DisplayDOM splits the 14 rows in half: asks go in the top seven and bids in the bottom
        /// seven, and both share the middle price column. The right and left alignments pull both
        /// volume columns toward the prices.
        /// </summary>
        void InitDOMFields()
        {
            m_DOMGrid = new QUAREVIAMiniGrid(3, 14, gbDOM);

            // first column
            m_DOMGrid.SetColumnWidth(0, 119);
            m_DOMGrid.SetColumnAlign(0, ContentAlignment.MiddleRight);
            m_DOMGrid.SetHeaderValue(0, "Ask Volume");
            
            // second column
            m_DOMGrid.SetColumnWidth(1, 115);
            m_DOMGrid.SetColumnAlign(1, ContentAlignment.MiddleCenter);
            m_DOMGrid.SetHeaderValue(1, "Price");


            // third column
		    m_DOMGrid.SetColumnWidth(2, 120);
            m_DOMGrid.SetColumnAlign(2, ContentAlignment.MiddleLeft);
            m_DOMGrid.SetHeaderValue(2, "Bid Volume");
        }

        /// <summary>
        /// Eight columns, one for each session field that DisplaySessions writes, and four rows for
        /// sessions; any later sessions are dropped by the loop bound there.
        /// </summary>
        void InitSessionsFields()
        {
            m_SessionsGrid = new QUAREVIAMiniGrid(8, 4, gbSessions);
            m_SessionsGrid.SetColumnWidth(0, 170);
            m_SessionsGrid.SetHeaderValue(0, "Name");
            m_SessionsGrid.SetColumnWidth(1, 57);
            m_SessionsGrid.SetColumnAlign(1, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(1, "Number");
            m_SessionsGrid.SetColumnWidth(2, 156);
            m_SessionsGrid.SetColumnAlign(2, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(2, "Activation Date");
            m_SessionsGrid.SetColumnWidth(3, 69);
            m_SessionsGrid.SetColumnAlign(3, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(3, "Start Time");
            m_SessionsGrid.SetColumnWidth(4, 69);
            m_SessionsGrid.SetColumnAlign(4, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(4, "End Time");
            m_SessionsGrid.SetColumnWidth(5, 72);
            m_SessionsGrid.SetColumnAlign(5, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(5, "Is Primary");
            m_SessionsGrid.SetColumnWidth(6, 82);
            m_SessionsGrid.SetColumnAlign(6, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(6, "Type");
            m_SessionsGrid.SetColumnWidth(7, 125);
            m_SessionsGrid.SetColumnAlign(7, ContentAlignment.MiddleCenter);
            m_SessionsGrid.SetHeaderValue(7, "Working Week Days");
        }

        #region Events

        /// <summary>
        /// The API is configured before Startup, and the grids are built after it. Any exception
        /// here is reported and the remaining steps are skipped, which leaves the grids unbuilt.
        /// </summary>
        private void frmInstrumentProperties_Load(object sender, System.EventArgs e)
        {
            try
            {
                // Called before m_CEL exists: the form starts in the down state with symbol entry
                // disabled.
                CEL_DataConnectionStatusChanged(QUAREVIA.eConnectionStatus.csConnectionDown);
                m_CEL = new QUAREVIA.CQGCEL();
                m_CEL.DataConnectionStatusChanged += new QUAREVIA._ICQGCELEvents_DataConnectionStatusChangedEventHandler(CEL_DataConnectionStatusChanged);
                m_CEL.InstrumentResolved += new QUAREVIA._ICQGCELEvents_InstrumentResolvedEventHandler(CEL_InstrumentResolved);
                m_CEL.InstrumentChanged += new QUAREVIA._ICQGCELEvents_InstrumentChangedEventHandler(CEL_InstrumentChanged);
                m_CEL.InstrumentDOMChanged += new QUAREVIA._ICQGCELEvents_InstrumentDOMChangedEventHandler(CEL_InstrumentDOMChanged);
                m_CEL.DataError += new QUAREVIA._ICQGCELEvents_DataErrorEventHandler(CEL_DataError);
                // Instruments[""] must answer null rather than throw.
                m_CEL.APIConfiguration.CollectionsThrowException = false;
                m_CEL.APIConfiguration.ReadyStatusCheck = QUAREVIA.eReadyStatusCheck.rscOff;
                m_CEL.APIConfiguration.TimeZoneCode = QUAREVIA.eTimeZone.tzUST;
                m_CEL.APIConfiguration.NewInstrumentMode = true;
                m_CEL.APIConfiguration.GatewayEnabled = false;
                m_CEL.Startup();

                InitPropertyFields();
                InitQuoteFields();
                InitDOMFields();
                InitSessionsFields();
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "frmInstrumentProperties_Load", ex);
            }
        }

        private void frmInstrumentProperties_Closing(
            object sender,
            System.ComponentModel.CancelEventArgs e)
        {
            try
            {
                // Shuts the API down as the window closes; the close itself is never cancelled,
                // even if Shutdown throws.
                this.m_CEL.Shutdown();
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "frmInstrumentProperties_Closing", ex);
            }
        }

        /// <summary>
        /// Runs both from Load and as the API event. Any status other than Up is shown as Delayed
        /// or Down and empties and locks the symbol box; Up unlocks it. Subscribe is disabled in
        /// every case and comes back only when txtSymbol_TextChanged sees text.
        /// </summary>
        private void CEL_DataConnectionStatusChanged(QUAREVIA.eConnectionStatus newStatus)
        {
            try
            {
                string strText;
                Color newColor;
                if (newStatus != QUAREVIA.eConnectionStatus.csConnectionUp)
                {
                    newColor = Color.FromArgb(255, 114, 0);
                    strText = "DATA Connection is ";
                    strText += ((QUAREVIA.eConnectionStatus.csConnectionDelayed == newStatus)
                                ? "Delayed"
                                : "Down");
                    this.txtSymbol.Text = "";
                    this.txtSymbol.Enabled = false;
                }
                else
                {
                    newColor = Color.FromArgb(192, 209, 205);
                    strText = "DATA Connection is UP";
                    this.txtSymbol.Enabled = true;
                }

                this.lblDataConnection.BackColor = newColor;
                this.lblDataConnection.Text = strText;
                this.btnSubscribe.Enabled = false;
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "CEL_DataConnectionStatusChanged", ex);
            }
        }

        /// <summary>
        /// When IsValid accepts the error object, the symbol goes to the error path; otherwise the
        /// resolved instrument is added to or selected in the list.
        /// </summary>
        private void CEL_InstrumentResolved(
            string symbl,
            QUAREVIA.QUAREVIAInstrument instrument,
            QUAREVIA.QUAREVIAError error)
        {
            try
            {
                if (m_CEL.IsValid(error))
                {
                    incorrectSymbolProcessing(symbl, error);
                }
                else
                {
                    instrumentSubscribed(symbl, instrument);
                }
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "CEL_InstrumentResolved", ex);
            }
        }

        /// <summary>
        /// Reports the error, then re-enables the symbol box only if the data connection is up at
        /// that moment, so a failed lookup during an outage leaves entry locked.
        /// </summary>
        private void incorrectSymbolProcessing(string symbl, QUAREVIA.QUAREVIAError error)
        {
            ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "incorrectSymbolProcessing", error);
            txtSymbol.Clear();
            txtSymbol.Enabled = QUAREVIA.eConnectionStatus.csConnectionUp == m_CEL.Environment.DataConnectionStatus;
            btnSubscribe.Enabled = false;
            txtSymbol.Focus();
        }

        /// <summary>
        /// The list holds full names rather than typed symbols, so two symbols that resolve to one
        /// instrument share one entry. A new name is appended and selected, and that selection
        /// change drives OnInstrumentsListBoxChange through the list's event.
        /// </summary>
        private void instrumentSubscribed(string symbl, QUAREVIA.QUAREVIAInstrument instrument)
        {
            int index = lstInstruments.Items.IndexOf(instrument.FullName);
            if (index == -1)
            {
                // add to this list
                lstInstruments.Items.Add(instrument.FullName);
                lstInstruments.SelectedIndex = lstInstruments.Items.Count - 1;
            }
            else
            {
                // The entry may already be selected; the explicit call that follows makes sure the
                // grids and options reload either way.
                lstInstruments.SelectedIndex = index;
                OnInstrumentsListBoxChange(); // for update Instrument BBAType and DataSubscriptionOptions
            }
        }

        private void CEL_InstrumentChanged(
            QUAREVIA.QUAREVIAInstrument instrument,
            QUAREVIA.QUAREVIAQuotes quotes,
            QUAREVIA.QUAREVIAInstrumentProperties props)
        {
            try
            {
                // Updates for instruments other than the selected one are dropped; their data is
                // read again from m_CEL.Instruments when they are selected.
                if (instrument.FullName == m_InstrumentFullName)
                {
                    DisplayProperties(props);
                    DisplayQuotes(quotes);
                    // Sessions are redrawn only when this update carries the session-number
                    // property, so ordinary quote updates do not rebuild the sessions grid.
                    if (props[QUAREVIA.eInstrumentProperty.epSessionNumber] != null)
                    {
                        DisplaySessions(instrument.Sessions);
                    }
                }
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "CEL_InstrumentChanged", ex);
            }
        }

        private void CEL_InstrumentDOMChanged(
            QUAREVIA.QUAREVIAInstrument instrument, 
            QUAREVIA.CQGDOMQuotes prevAsks, 
            QUAREVIA.CQGDOMQuotes prevBids)
        {
            try
            {
                // Applies the same filter as CEL_InstrumentChanged. The whole ladder is redrawn
                // from the instrument's current asks and bids, and the previous-level arguments
                // are not used.
                if (instrument.FullName == m_InstrumentFullName)
                {
                    DisplayDOM(instrument);
                }
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "CEL_InstrumentDOMChanged", ex);
            }
        }

        /// <summary>
        /// obj is cast with as. The codes are checked only when IsValid accepts the result, and two
        /// of them get an instruction appended before the message box is shown.
        /// </summary>
        private void CEL_DataError(object obj, string errorDescription)
        {
            try
            {
                QUAREVIA.QUAREVIAError error = obj as QUAREVIA.QUAREVIAError;
                if (m_CEL.IsValid(error))
                {
                    if (error.Code == 102)
                        errorDescription += " Restart the application.";
                    else if (error.Code == 125)
                        errorDescription += " Turn on QUAREVIA Client and restart the application.";
                }
                // The message is shown even when obj is not a valid QUAREVIAError, with the description
                // as received.
                MessageBox.Show(errorDescription, @"InstrumentProperties", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "CEL_DataError", ex);
            }
        }

        /// <summary>
        /// Builds one request from the current option controls and the trimmed symbol. The list is
        /// not changed here; it grows only when CEL_InstrumentResolved reaches
        /// instrumentSubscribed. The box is cleared even for blank input, which disables Subscribe
        /// again through txtSymbol_TextChanged.
        /// </summary>
        private void btnSubscribe_Click(object sender, System.EventArgs e)
        {
            try
            {
                if (txtSymbol.Text.Trim().Length > 0)
                {
                    QUAREVIA.QUAREVIAInstrumentSubscriptionRequest instrumentRequest = m_CEL.CreateInstrumentRequest();

                    instrumentRequest.DOMBBAType = CombineBBAType();
                    instrumentRequest.DOMStatus = this.chkDOMStatus.CheckState == CheckState.Checked;
                    instrumentRequest.PropertyLevel = CombinePropertyLevel();
                    instrumentRequest.QuoteLevel = CombineQuoteLevel();
                    instrumentRequest.Symbol = txtSymbol.Text.Trim();

                    m_CEL.SubscribeNewInstrument(instrumentRequest);
                }
                txtSymbol.Clear();
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "btnSubscribe_Click", ex);
            }
        }

        private void txtSymbol_TextChanged(
            object sender,
            System.EventArgs e)
        {
            // Whitespace-only text counts as empty, matching the trim check in btnSubscribe_Click.
            btnSubscribe.Enabled = (txtSymbol.Text.Trim().Length > 0);
        }

        private void txtSymbol_KeyDown(
            object sender,
            System.Windows.Forms.KeyEventArgs e)
        {
            // Return calls the click handler directly, so it works whatever the button's Enabled
            // state; the blank check inside the handler covers that case.
            if (e.KeyCode == Keys.Return)
            {
                btnSubscribe_Click(sender, e);
            }
        }

        private void llWeb_LinkClicked(
            object sender,
            System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                // Starts an external process with the page address; any failure to start it goes
                // to the error handler.
                Process.Start("iexplore.exe", @"http://www.quarevia.com/Products/QUAREVIA-API.aspx");
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "llWeb_LinkClicked", ex);
            }
        }

        private void btnRemove_Click(object sender, System.EventArgs e)
        {
            try
            {
                RemoveInstrument();
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "btnRemove_Click", ex);
            }
        }

        /// <summary>
        /// Drops every subscription and every list entry, then calls the change handler directly so
        /// the grids clear and the options return to their defaults.
        /// </summary>
        private void btnRemoveAll_Click(object sender, System.EventArgs e)
        {
            try
            {
                m_CEL.RemoveAllInstruments();
                lstInstruments.Items.Clear();
                OnInstrumentsListBoxChange();
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "btnRemoveAll_Click", ex);
            }
        }

        /// <summary>
        /// Looks up the selected instrument and compares its four subscription settings with the
        /// controls, and resubscribes only if one of them differs. Apply is disabled afterwards in
        /// both cases.
        /// </summary>
        private void btnApply_Click(object sender, System.EventArgs e)
        {
            try
            {
                QUAREVIA.QUAREVIAInstrument instrument = m_CEL.Instruments[m_InstrumentFullName];
                if (instrument.QuoteLevel != CombineQuoteLevel() ||
                    instrument.PropertyLevel != CombinePropertyLevel() ||
                    instrument.DOMStatus != (this.chkDOMStatus.CheckState == CheckState.Checked) ||
                    instrument.BBAType != CombineBBAType())
                {
                    ResubscribeCurrentInstrument();
                }
                btnApply.Enabled = false;
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "btnApply_Click", ex);
            }
        }

        /// <summary>
        /// The request is filled before RemoveInstrument because removing the list entry changes
        /// the selection. That runs OnInstrumentsListBoxChange, which resets m_InstrumentFullName
        /// and overwrites the option controls with another instrument's settings or the defaults.
        /// Reading them afterwards would subscribe the wrong symbol or the wrong options.
        /// </summary>
        private void ResubscribeCurrentInstrument()
        {
            try
            {
                QUAREVIA.QUAREVIAInstrumentSubscriptionRequest instrumentRequest = m_CEL.CreateInstrumentRequest();

                instrumentRequest.Symbol = m_InstrumentFullName;
                instrumentRequest.DOMBBAType = CombineBBAType();
                instrumentRequest.DOMStatus = chkDOMStatus.CheckState == CheckState.Checked;
                instrumentRequest.PropertyLevel = CombinePropertyLevel();
                instrumentRequest.QuoteLevel = CombineQuoteLevel();

                // Blanks all four grids so values from the old subscription are not shown while
                // the new one resolves.
                DisplayProperties(null);
                DisplayQuotes(null);
                DisplayDOM(null);
                DisplaySessions(null);

                RemoveInstrument();

                // The new subscription comes back through CEL_InstrumentResolved, which adds the
                // name to the list again and selects it.
                m_CEL.SubscribeNewInstrument(instrumentRequest);
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "ResubscribeCurrentInstrument", ex);
            }
        }

        /// <summary>
        /// Requires a selected entry whose name is in m_InstrumentFullName. After the entry is
        /// removed, the first remaining entry is selected if none is, which reloads the display
        /// through the selection event. When the list becomes empty, the change handler is called
        /// directly so the options reset and the grids clear.
        /// </summary>
        private void RemoveInstrument()
        {
            m_CEL.RemoveInstrument(m_CEL.Instruments[m_InstrumentFullName]);
            lstInstruments.Items.RemoveAt(lstInstruments.SelectedIndex);
            if (lstInstruments.Items.Count > 0)
            {
                if (lstInstruments.SelectedIndex == -1)
                {
                    lstInstruments.SelectedIndex = 0;
                }
            }
            else
            {
                OnInstrumentsListBoxChange();
            }
        }

        /// <summary>
        /// Maps the radio buttons to a DOM/BBA type, testing Combined first. When none is checked
        /// the result is still dbtBoth.
        /// </summary>
        private QUAREVIA.eDOMandBBAType CombineBBAType()
        {
            QUAREVIA.eDOMandBBAType BBAType = QUAREVIA.eDOMandBBAType.dbtBoth;
            if (chkCombined.Checked)
            {
                BBAType = QUAREVIA.eDOMandBBAType.dbtBoth;
            }
            else if (chkImplied.Checked)
            {
                BBAType = QUAREVIA.eDOMandBBAType.dbtImplied;
            }
            else if (chkOutright.Checked)
            {
                BBAType = QUAREVIA.eDOMandBBAType.dbtOutright;
            }
            return BBAType;
        }

        /// <summary>
        /// ORs one flag for each checked box onto psNone. For example, Market State and Total
        /// Volumes checked gives psMarketState | psTotalVolumes, and nothing checked gives psNone.
        /// </summary>
        private QUAREVIA.ePropertySubscriptionLevel CombinePropertyLevel()
        {
            QUAREVIA.ePropertySubscriptionLevel propertyLevel = QUAREVIA.ePropertySubscriptionLevel.psNone;
            if (chkMarketState.Checked)
            {
                propertyLevel |= QUAREVIA.ePropertySubscriptionLevel.psMarketState;
            }
            if (chkNetChange.Checked)
            {
                propertyLevel |= QUAREVIA.ePropertySubscriptionLevel.psNetChange;
            }
            if (chkTotalVolumes.Checked)
            {
                propertyLevel |= QUAREVIA.ePropertySubscriptionLevel.psTotalVolumes;
            }
            return propertyLevel;
        }

        /// <summary>
        /// Same scheme for quotes: Quotes adds qsQuote and BBA adds qsBBO, so both checked gives
        /// qsQuote | qsBBO.
        /// </summary>
        private QUAREVIA.eQuoteSubscriptionLevel CombineQuoteLevel()
        {
            QUAREVIA.eQuoteSubscriptionLevel quoteLevel = QUAREVIA.eQuoteSubscriptionLevel.qsNone;
            if (chkQuotes.Checked)
            {
                quoteLevel |= QUAREVIA.eQuoteSubscriptionLevel.qsQuote;
            }
            if (chkBBA.Checked)
            {
                quoteLevel |= QUAREVIA.eQuoteSubscriptionLevel.qsBBO;
            }
            return quoteLevel;
        }

        /// <summary>
        /// Shared CheckedChanged handler for the six option check boxes and the three radio
        /// buttons, including changes made in code by ResetOptionValues.
        /// </summary>
        private void DataSubscriptionOptionsChanged(object sender, System.EventArgs e)
        {
            OnDataSubscriptionOptionsOrBBATypeChange();
        }

        private void lstInstruments_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                OnInstrumentsListBoxChange();
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "lstInstruments_SelectedIndexChanged", ex);
            }
        }

        #endregion

        #region Helpers

        /// <summary>
        /// Enables Apply only when the controls differ from the selected instrument's current
        /// subscription. It returns early when there is no API object, before startup, or when the
        /// name finds no instrument, as when m_InstrumentFullName is empty after ClearAll. That
        /// lookup relies on CollectionsThrowException being turned off in Load.
        /// </summary>
        private void OnDataSubscriptionOptionsOrBBATypeChange()
        {
            try
            {
                QUAREVIA.QUAREVIAInstrument instrument;
                if ((null == m_CEL)
                    || (!m_CEL.IsStarted)
                    || (null == (instrument = m_CEL.Instruments[m_InstrumentFullName])))
                {
                    return;
                }
                btnApply.Enabled = 
                    CombinePropertyLevel() != instrument.PropertyLevel ||
                    CombineQuoteLevel() != instrument.QuoteLevel ||
                    CombineBBAType() != instrument.BBAType ||
                    (chkDOMStatus.CheckState == CheckState.Checked) != instrument.DOMStatus || 
                    !(CombineBBAType() == instrument.BBAType);
            }
            catch (Exception ex)
            {
                ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "OnDataSubscriptionOptionsOrBBATypeChange", ex);
            }
        }

        /// <summary>
        /// A null argument blanks the value column, and an empty collection leaves it untouched.
        /// Otherwise only the property types present in props are written, so values missing from
        /// an update keep what was shown before.
        /// </summary>
        private void DisplayProperties(
            QUAREVIA.QUAREVIAInstrumentProperties props)
        {
            if (null == props)
            {
                m_PropertiesGrid.ClearColumn(1);
                return;
            }
            if (props.Count == 0)
            {
                return;
            }

            foreach (DictionaryEntry obj in m_PropTypeToData)
            {
                // Each property has its own try, so one failing read does not stop the rest; the
                // failure text is written into that property's row.
                try
                {
                    QUAREVIA.QUAREVIAInstrumentProperty property;
                    if ((property = props[(QUAREVIA.eInstrumentProperty)obj.Key]) != null)
                    {
                        string strValue = N_A;
                        if (m_CEL.IsValid(property.Value))
                        {
                            // The instrument type is cast to its enum so the grid shows the member
                            // name rather than the raw number.
                            if (property.Type == QUAREVIA.eInstrumentProperty.epInstrumentType)
                            {
                                strValue = ((QUAREVIA.eInstrumentType)property.Value).ToString();
                            }
                            else
                            {
                                strValue = property.Value.ToString();
                            }
                        }
                        DataHolder dataHolder = (DataHolder)obj.Value;
                        m_PropertiesGrid[dataHolder.Row, 1].Text = strValue;
                    }
                }
                catch (Exception ex)
                {
                    string strValue = "ERROR: " + ex.Message;
                    // For tick size and tick value, an exception is shown as a variable value
                    // rather than as error text.
                    if ((QUAREVIA.eInstrumentProperty)obj.Key == QUAREVIA.eInstrumentProperty.epTickSize)
                    {
                        strValue = "Variable tick size";
                    }
                    else if ((QUAREVIA.eInstrumentProperty)obj.Key == QUAREVIA.eInstrumentProperty.epTickValue)
                    {
                        strValue = "Variable tick value";
                    }
                    DataHolder dataHolder = (DataHolder)obj.Value;
                    m_PropertiesGrid[dataHolder.Row, 1].Text = strValue;
                }
            }
        }

        /// <summary>
        /// Null blanks the price, volume and display-price columns. Otherwise the display price is
        /// formatted by the selected instrument, looked up by name. Quote types absent from quotes
        /// leave their rows as they were.
        /// </summary>
        private void DisplayQuotes(QUAREVIA.QUAREVIAQuotes quotes)
        {
            if (null == quotes)
            {
                m_QuotesGrid.ClearColumn(1);
                m_QuotesGrid.ClearColumn(2);
                m_QuotesGrid.ClearColumn(3);
                return;
            }
            // quotes available in quotes
            QUAREVIA.QUAREVIAInstrument instrument = m_CEL.Instruments[m_InstrumentFullName];
            string price;
            string volume;
            string displayPrice;
            foreach (DictionaryEntry obj in m_QuoteTypeToData)
            {
                QUAREVIA.QUAREVIAQuote quote = quotes[(QUAREVIA.eQuoteType)obj.Key];
                if (quote != null)
                {
                    if (quote.IsValid)
                    {
                        // Price is the raw value, and displayPrice is the instrument's formatting
                        // of that same price.
                        price = quote.Price.ToString();
                        volume = quote.Volume.ToString();
                        displayPrice = instrument.ToDisplayPrice(quote.Price);
                    }
                    else
                    {
                        price = N_A;
                        volume = N_A;
                        displayPrice = N_A;
                    }
                    DataHolder dataHolder = (DataHolder)obj.Value;
                    m_QuotesGrid[dataHolder.Row, 1].Text = price;
                    m_QuotesGrid[dataHolder.Row, 2].Text = volume;
                    m_QuotesGrid[dataHolder.Row, 3].Text = displayPrice;
                }
            }
        }

        /// <summary>
        /// The whole grid is cleared first, so a shorter session list leaves no rows from a
        /// previous one. Sessions beyond the grid's row count are not shown, and invalid dates and
        /// times appear as N/A.
        /// </summary>
        private void DisplaySessions(QUAREVIA.QUAREVIASessions sessions)
        {
            m_SessionsGrid.Clear();
            if (null == sessions)
            {
                return;
            }
            // sessions available
            int index = -1;
            foreach (QUAREVIA.QUAREVIASession session in sessions)
            {
                index++;
                if (index >= m_SessionsGrid.Rows)
                {
                    break;
                }
                m_SessionsGrid[index, 0].Text = session.Name;
                m_SessionsGrid[index, 1].Text = session.Number.ToString();
                if (m_CEL.IsValid(session.ActivationDate))
                {
                    m_SessionsGrid[index, 2].Text = session.ActivationDate.ToString();
                }
                else
                {
                    m_SessionsGrid[index, 2].Text = N_A;
                }
                if (m_CEL.IsValid(session.StartTime))
                {
                    m_SessionsGrid[index, 3].Text = session.StartTime.ToShortTimeString();
                }
                else
                {
                    m_SessionsGrid[index, 3].Text = N_A;
                }
                if (m_CEL.IsValid(session.EndTime))
                {
                    m_SessionsGrid[index, 4].Text = session.EndTime.ToShortTimeString();
                }
                else
                {
                    m_SessionsGrid[index, 4].Text = N_A;
                }
                m_SessionsGrid[index, 5].Text = (session.PrimaryFlag ? "Yes" : "No").ToString();
                m_SessionsGrid[index, 6].Text = session.Type.ToString();
                m_SessionsGrid[index, 7].Text = GetSessionWorkingDays(session.WorkingWeekDays);
            }
        }

        /// <summary>
        /// The upper half shows asks from the bottom up and the lower half shows bids from the top
        /// down, sharing the price column. With 14 rows, halfOfRows is 7: DOMAsks[0] goes to row 6,
        /// DOMAsks[6] to row 0, DOMBids[0] to row 7 and DOMBids[6] to row 13. Levels past seven on
        /// either side are not shown; missing levels are blank and invalid ones show N/A.
        /// </summary>
        private void DisplayDOM(QUAREVIA.QUAREVIAInstrument instrument)
        {
            if (null == instrument)
            {
                m_DOMGrid.Clear();
                return;
            }
            int halfOfRows = m_DOMGrid.Rows/2;
            for (int i = 0; i < halfOfRows; i++)
            {
                string price;
                string volume;
                if (i < instrument.DOMAsks.Count)
                {
                    QUAREVIA.QUAREVIAQuote quote = instrument.DOMAsks[i];
                    if (quote.IsValid)
                    {
                        price = instrument.ToDisplayPrice(quote.Price);
                        volume = quote.Volume.ToString();
                    }
                    else
                    {
                        price = N_A;
                        volume = N_A;
                    }
                }
                else
                {
                    price = "";
                    volume = "";
                }
                
                // Mirrors the index so that ask level 0 sits on the row directly above the first
                // bid row.
                m_DOMGrid[halfOfRows - 1 - i, 0].Text = volume;
                m_DOMGrid[halfOfRows - 1 - i, 0].ForeColor = Color.Red;
                m_DOMGrid[halfOfRows - 1 - i, 1].Text = price;
            }

            for (int i = halfOfRows; i < m_DOMGrid.Rows; i++)
            {
                string price;
                string volume;
                
                // i - Rows/2 is the same as i - halfOfRows, the bid level shown on this row.
                if (i - m_DOMGrid.Rows/2 < instrument.DOMBids.Count)
                {
                    QUAREVIA.QUAREVIAQuote quote = instrument.DOMBids[i - halfOfRows];

                    if (quote.IsValid)
                    {
                        price = instrument.ToDisplayPrice(quote.Price);
                        volume = quote.Volume.ToString();
                    }
                    else
                    {
                        price = N_A;
                        volume = N_A;
                    }
                }
                else
                {
                    price = "";
                    volume = "";
                }
                m_DOMGrid[i, 1].Text = price;
                m_DOMGrid[i, 2].Text = volume;
                m_DOMGrid[i, 2].ForeColor = Color.Green;
            }
        }

        /// <summary>
        /// Runs on every selection change and from the remove paths. An empty list resets the
        /// options to their defaults. ClearAll then blanks everything and forgets the name, and
        /// only a real selection reloads the grids and the option controls from the instrument.
        /// </summary>
        private void OnInstrumentsListBoxChange()
        {
            if (lstInstruments.Items.Count == 0)
            {
                ResetOptionValues(null);
            }
            else
            {
                btnRemoveAll.Enabled = true; 
            }

            ClearAll();
            if (lstInstruments.SelectedIndex > -1)
            {
                btnRemove.Enabled = true;
                m_InstrumentFullName = lstInstruments.Items[lstInstruments.SelectedIndex].ToString();
                QUAREVIA.QUAREVIAInstrument instrument = m_CEL.Instruments[m_InstrumentFullName];

                DisplayProperties(instrument.Properties);
                DisplayQuotes(instrument.Quotes);
                DisplayDOM(instrument);
                DisplaySessions(instrument.Sessions);
                // Done last so the option controls match the newly selected subscription; their
                // change events then recompute Apply against this instrument.
                ResetOptionValues(instrument);
            }
        }

        /// <summary>
        /// Builds a seven-character mask from Sunday to Saturday, with a letter for each set flag
        /// and a dash otherwise; Monday to Friday gives "-MTWTF-".
        /// </summary>
        private static string GetSessionWorkingDays(QUAREVIA.eSessionWeekDays weekDay)
        {
            string stringWeekDay = "";
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdSunday) == QUAREVIA.eSessionWeekDays.wdSunday ? "S" : "-");
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdMonday) == QUAREVIA.eSessionWeekDays.wdMonday ? "M" : "-");
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdTuesday) == QUAREVIA.eSessionWeekDays.wdTuesday ? "T" : "-");
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdWednesday) == QUAREVIA.eSessionWeekDays.wdWednesday ? "W" : "-");
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdThursday) == QUAREVIA.eSessionWeekDays.wdThursday ? "T" : "-");
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdFriday) == QUAREVIA.eSessionWeekDays.wdFriday ? "F" : "-");
            stringWeekDay += ((weekDay & QUAREVIA.eSessionWeekDays.wdSaturday) == QUAREVIA.eSessionWeekDays.wdSaturday ? "S" : "-");
            return stringWeekDay;
        }

        /// <summary>
        /// Emptying m_InstrumentFullName makes the change handlers ignore all events until another
        /// instrument is chosen.
        /// </summary>
        private void ClearAll()
        {
            btnRemove.Enabled = false;
            m_InstrumentFullName = "";
            DisplayProperties(null);
            DisplayQuotes(null);
            DisplayDOM(null);
            DisplaySessions(null);
        }

        /// <summary>
        /// Null turns off all the check boxes, selects Combined and clears DOM status. Otherwise
        /// each control is set by testing its flag in the instrument's levels and BBA type. Each
        /// assignment that changes a control can raise DataSubscriptionOptionsChanged.
        /// </summary>
        private void ResetOptionValues(QUAREVIA.QUAREVIAInstrument instrument)
        {
            chkMarketState.Checked = instrument != null && (instrument.PropertyLevel & QUAREVIA.ePropertySubscriptionLevel.psMarketState) == QUAREVIA.ePropertySubscriptionLevel.psMarketState;
            chkNetChange.Checked = instrument != null && (instrument.PropertyLevel & QUAREVIA.ePropertySubscriptionLevel.psNetChange) == QUAREVIA.ePropertySubscriptionLevel.psNetChange;
            chkTotalVolumes.Checked = instrument != null && (instrument.PropertyLevel & QUAREVIA.ePropertySubscriptionLevel.psTotalVolumes) == QUAREVIA.ePropertySubscriptionLevel.psTotalVolumes;

            chkQuotes.Checked = instrument != null && (instrument.QuoteLevel & QUAREVIA.eQuoteSubscriptionLevel.qsQuote) == QUAREVIA.eQuoteSubscriptionLevel.qsQuote;
            chkBBA.Checked = instrument != null && (instrument.QuoteLevel & QUAREVIA.eQuoteSubscriptionLevel.qsBBO) == QUAREVIA.eQuoteSubscriptionLevel.qsBBO;

            if (instrument != null)
            {
                this.chkCombined.Checked = (instrument.BBAType & QUAREVIA.eDOMandBBAType.dbtBoth) == QUAREVIA.eDOMandBBAType.dbtBoth;
                this.chkImplied.Checked = (instrument.BBAType & QUAREVIA.eDOMandBBAType.dbtImplied) == QUAREVIA.eDOMandBBAType.dbtImplied;
                this.chkOutright.Checked = (instrument.BBAType & QUAREVIA.eDOMandBBAType.dbtOutright) == QUAREVIA.eDOMandBBAType.dbtOutright;
            }
            else
            {
                this.chkCombined.Checked = true;
                this.chkImplied.Checked = false;
                this.chkOutright.Checked = false;
            }

            this.chkDOMStatus.CheckState = instrument != null && instrument.DOMStatus ? CheckState.Checked : CheckState.Unchecked;
        }

        #endregion

        #region controls

        internal Label lblDataConnection;
        internal PictureBox PictureBox1;
        internal LinkLabel llWeb;
        internal GroupBox GroupBox2;
        internal ListBox lstInstruments;
        internal Button btnRemoveAll;
        internal Button btnRemove;
        internal TextBox txtSymbol;
        internal Label Label4;
        internal Button btnSubscribe;
        internal GroupBox GroupBox1;
        internal GroupBox GroupBox5;
        internal Button btnApply;
        internal GroupBox GroupBox6;
        internal GroupBox gbProperties;
        internal GroupBox gbQuotes;
        internal GroupBox gbDOM;
        internal GroupBox gbSessions;
        internal CheckBox chkDOMStatus;
        internal GroupBox groupBox4;
        internal GroupBox groupBox7;
        internal CheckBox chkQuotes;
        internal CheckBox chkBBA;
        internal CheckBox chkMarketState;
        internal CheckBox chkNetChange;
        internal CheckBox chkTotalVolumes;
        /// <summary>
        /// These three are radio buttons despite the chk prefix; because they share GroupBox6 they
        /// form one exclusive group.
        /// </summary>
        internal RadioButton chkImplied;
        internal RadioButton chkOutright;
        internal RadioButton chkCombined;

        #endregion

    }
}
