Partial Class frmTradingSystem
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDataConnection = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.llWeb = New System.Windows.Forms.LinkLabel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.tcTradingSystem = New System.Windows.Forms.TabControl
        Me.tpTradingSystem = New System.Windows.Forms.TabPage
        Me.txtTradingSystemName = New System.Windows.Forms.TextBox
        Me.lblError = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtTagValue = New System.Windows.Forms.TextBox
        Me.txtTagName = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lblRPRecalcPeriod = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblRPSubscriptionLevel = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.lstRPParameters = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblRPTradingSystemDefinitionName = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblRPDaysBeforeExpiration = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblRPEqualizeCloses = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblRPContinuation = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblRPSessionsFilter = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblRPIncludeEnd = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblRPHistoricalPeriod = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblRPIntradayPeriod = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblRPRangeEnd = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblRPSessionFlags = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblRPRangeStart = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.lblRPBaseExpression = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.btnRemoveAll = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnRequest = New System.Windows.Forms.Button
        Me.cmbTradingSystem = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lblCommission = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCommissionType = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblAbbreviation = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbParameter = New System.Windows.Forms.ComboBox
        Me.lblParameterComment = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblParameterDefaultValue = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblParameterType = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblEntryOrderType = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblEntryAllowPyramids = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblEntryAllowEntryOnExit = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbExit = New System.Windows.Forms.ComboBox
        Me.lblExitOrderType = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblExitAllowMoreThanOnce = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblExitAllowExitOnEntry = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbTrade = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTradeSide = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbDefinition = New System.Windows.Forms.ComboBox
        Me.btnReqTradingSystemDefinitions = New System.Windows.Forms.Button
        Me.tpTrades = New System.Windows.Forms.TabPage
        Me.cmbTradesNames = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.gbShownRelations = New System.Windows.Forms.GroupBox
        Me.lvShownTradesRelations = New System.Windows.Forms.ListView
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.cmbShownTradeItems = New System.Windows.Forms.ComboBox
        Me.lvShownTrades = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.btnShowTrades = New System.Windows.Forms.Button
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.nudEndTrades = New System.Windows.Forms.NumericUpDown
        Me.Label43 = New System.Windows.Forms.Label
        Me.nudStartTrades = New System.Windows.Forms.NumericUpDown
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.gbRelations = New System.Windows.Forms.GroupBox
        Me.lvTradesRelations = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.cmbTradeItems = New System.Windows.Forms.ComboBox
        Me.lvTrades = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.tpStatistics = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lvShownStatistics = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.btnShowStatistics = New System.Windows.Forms.Button
        Me.gbTimeIntervalStatistics = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.dtpEndRangeStatistics = New System.Windows.Forms.DateTimePicker
        Me.Label33 = New System.Windows.Forms.Label
        Me.dtpStartRangeStatistics = New System.Windows.Forms.DateTimePicker
        Me.gbIndexIntervalStatistics = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.nudEndStatistics = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.nudStartStatistics = New System.Windows.Forms.NumericUpDown
        Me.optTimeIntervalStatistics = New System.Windows.Forms.RadioButton
        Me.optIndexIntervalStatistics = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.lvStatistics = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.tcTradingSystem.SuspendLayout()
        Me.tpTradingSystem.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tpTrades.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gbShownRelations.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nudEndTrades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartTrades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.gbRelations.SuspendLayout()
        Me.tpStatistics.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.gbTimeIntervalStatistics.SuspendLayout()
        Me.gbIndexIntervalStatistics.SuspendLayout()
        CType(Me.nudEndStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDataConnection
        '
        Me.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataConnection.Location = New System.Drawing.Point(8, 8)
        Me.lblDataConnection.Name = "lblDataConnection"
        Me.lblDataConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblDataConnection.TabIndex = 2
        Me.lblDataConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(0, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1272, 3)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'llWeb
        '
        Me.llWeb.BackColor = System.Drawing.SystemColors.Control
        Me.llWeb.LinkArea = New System.Windows.Forms.LinkArea(18, 58)
        Me.llWeb.Location = New System.Drawing.Point(632, 8)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(408, 16)
        Me.llWeb.TabIndex = 1
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx"
        Me.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(280, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 24)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Parameters :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 24)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Definition Name :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.Location = New System.Drawing.Point(272, 216)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(128, 24)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "Days Before Exp. :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.Location = New System.Drawing.Point(16, 216)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 24)
        Me.Label29.TabIndex = 54
        Me.Label29.Text = "Equalize Closes :"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(304, 184)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 24)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "Continuation :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(24, 248)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 24)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Sessions Filter :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(304, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 24)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Include End :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 152)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 24)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "Updates Enabled :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(280, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 24)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Historical Period :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 24)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Intraday Period :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcTradingSystem
        '
        Me.tcTradingSystem.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tcTradingSystem.Controls.Add(Me.tpTradingSystem)
        Me.tcTradingSystem.Controls.Add(Me.tpTrades)
        Me.tcTradingSystem.Controls.Add(Me.tpStatistics)
        Me.tcTradingSystem.Location = New System.Drawing.Point(0, 48)
        Me.tcTradingSystem.Name = "tcTradingSystem"
        Me.tcTradingSystem.SelectedIndex = 0
        Me.tcTradingSystem.Size = New System.Drawing.Size(1080, 784)
        Me.tcTradingSystem.TabIndex = 2
        '
        'tpTradingSystem
        '
        Me.tpTradingSystem.Controls.Add(Me.txtTradingSystemName)
        Me.tpTradingSystem.Controls.Add(Me.lblError)
        Me.tpTradingSystem.Controls.Add(Me.GroupBox6)
        Me.tpTradingSystem.Controls.Add(Me.GroupBox5)
        Me.tpTradingSystem.Controls.Add(Me.PictureBox3)
        Me.tpTradingSystem.Controls.Add(Me.GroupBox8)
        Me.tpTradingSystem.Controls.Add(Me.btnRemoveAll)
        Me.tpTradingSystem.Controls.Add(Me.btnRemove)
        Me.tpTradingSystem.Controls.Add(Me.btnRequest)
        Me.tpTradingSystem.Controls.Add(Me.cmbTradingSystem)
        Me.tpTradingSystem.Controls.Add(Me.PictureBox2)
        Me.tpTradingSystem.Controls.Add(Me.GroupBox7)
        Me.tpTradingSystem.Location = New System.Drawing.Point(4, 4)
        Me.tpTradingSystem.Name = "tpTradingSystem"
        Me.tpTradingSystem.Size = New System.Drawing.Size(1072, 755)
        Me.tpTradingSystem.TabIndex = 0
        Me.tpTradingSystem.Text = "TradingSystem"
        '
        'txtTradingSystemName
        '
        Me.txtTradingSystemName.Location = New System.Drawing.Point(16, 368)
        Me.txtTradingSystemName.Name = "txtTradingSystemName"
        Me.txtTradingSystemName.Size = New System.Drawing.Size(448, 22)
        Me.txtTradingSystemName.TabIndex = 1
        Me.txtTradingSystemName.Text = ""
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(16, 488)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(448, 152)
        Me.lblError.TabIndex = 57
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblStatus)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox6.Location = New System.Drawing.Point(328, 424)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox6.TabIndex = 56
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Status"
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(8, 16)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(120, 24)
        Me.lblStatus.TabIndex = 31
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtTagValue)
        Me.GroupBox5.Controls.Add(Me.txtTagName)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(488, 688)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(576, 59)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tags"
        '
        'txtTagValue
        '
        Me.txtTagValue.Location = New System.Drawing.Point(352, 24)
        Me.txtTagValue.Name = "txtTagValue"
        Me.txtTagValue.Size = New System.Drawing.Size(184, 25)
        Me.txtTagValue.TabIndex = 1
        Me.txtTagValue.Text = ""
        '
        'txtTagName
        '
        Me.txtTagName.Location = New System.Drawing.Point(72, 24)
        Me.txtTagName.Name = "txtTagName"
        Me.txtTagName.Size = New System.Drawing.Size(184, 25)
        Me.txtTagName.TabIndex = 0
        Me.txtTagName.Text = ""
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(288, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 24)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Value :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 24)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Name :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(-80, 680)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(1272, 1)
        Me.PictureBox3.TabIndex = 55
        Me.PictureBox3.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblRPRecalcPeriod)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.lblRPSubscriptionLevel)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.lstRPParameters)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.lblRPTradingSystemDefinitionName)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.lblRPDaysBeforeExpiration)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.lblRPEqualizeCloses)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.lblRPContinuation)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.lblRPSessionsFilter)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.lblRPIncludeEnd)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.lblRPHistoricalPeriod)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.lblRPIntradayPeriod)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.lblRPRangeEnd)
        Me.GroupBox8.Controls.Add(Me.Label47)
        Me.GroupBox8.Controls.Add(Me.lblRPSessionFlags)
        Me.GroupBox8.Controls.Add(Me.Label49)
        Me.GroupBox8.Controls.Add(Me.lblRPRangeStart)
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.lblRPBaseExpression)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(480, 360)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(584, 312)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Request Parameters"
        '
        'lblRPRecalcPeriod
        '
        Me.lblRPRecalcPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPRecalcPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPRecalcPeriod.Location = New System.Drawing.Point(440, 248)
        Me.lblRPRecalcPeriod.Name = "lblRPRecalcPeriod"
        Me.lblRPRecalcPeriod.Size = New System.Drawing.Size(136, 24)
        Me.lblRPRecalcPeriod.TabIndex = 64
        Me.lblRPRecalcPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label41.Location = New System.Drawing.Point(328, 248)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(104, 24)
        Me.Label41.TabIndex = 63
        Me.Label41.Text = "Recalc Period :"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPSubscriptionLevel
        '
        Me.lblRPSubscriptionLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPSubscriptionLevel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPSubscriptionLevel.Location = New System.Drawing.Point(152, 248)
        Me.lblRPSubscriptionLevel.Name = "lblRPSubscriptionLevel"
        Me.lblRPSubscriptionLevel.Size = New System.Drawing.Size(152, 24)
        Me.lblRPSubscriptionLevel.TabIndex = 62
        Me.lblRPSubscriptionLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label51.Location = New System.Drawing.Point(8, 248)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(136, 24)
        Me.Label51.TabIndex = 61
        Me.Label51.Text = "Subscription Level :"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstRPParameters
        '
        Me.lstRPParameters.BackColor = System.Drawing.SystemColors.Control
        Me.lstRPParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstRPParameters.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstRPParameters.ItemHeight = 15
        Me.lstRPParameters.Location = New System.Drawing.Point(440, 56)
        Me.lstRPParameters.Name = "lstRPParameters"
        Me.lstRPParameters.Size = New System.Drawing.Size(136, 62)
        Me.lstRPParameters.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(344, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 24)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Parameters :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPTradingSystemDefinitionName
        '
        Me.lblRPTradingSystemDefinitionName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPTradingSystemDefinitionName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPTradingSystemDefinitionName.Location = New System.Drawing.Point(152, 24)
        Me.lblRPTradingSystemDefinitionName.Name = "lblRPTradingSystemDefinitionName"
        Me.lblRPTradingSystemDefinitionName.Size = New System.Drawing.Size(424, 24)
        Me.lblRPTradingSystemDefinitionName.TabIndex = 59
        Me.lblRPTradingSystemDefinitionName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(16, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(128, 24)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Definition Name :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPDaysBeforeExpiration
        '
        Me.lblRPDaysBeforeExpiration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPDaysBeforeExpiration.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPDaysBeforeExpiration.Location = New System.Drawing.Point(440, 216)
        Me.lblRPDaysBeforeExpiration.Name = "lblRPDaysBeforeExpiration"
        Me.lblRPDaysBeforeExpiration.Size = New System.Drawing.Size(136, 24)
        Me.lblRPDaysBeforeExpiration.TabIndex = 57
        Me.lblRPDaysBeforeExpiration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(304, 216)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(128, 24)
        Me.Label32.TabIndex = 56
        Me.Label32.Text = "Days Before Exp. :"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPEqualizeCloses
        '
        Me.lblRPEqualizeCloses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPEqualizeCloses.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPEqualizeCloses.Location = New System.Drawing.Point(152, 216)
        Me.lblRPEqualizeCloses.Name = "lblRPEqualizeCloses"
        Me.lblRPEqualizeCloses.Size = New System.Drawing.Size(152, 24)
        Me.lblRPEqualizeCloses.TabIndex = 55
        Me.lblRPEqualizeCloses.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 216)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(128, 24)
        Me.Label34.TabIndex = 54
        Me.Label34.Text = "Equalize Closes :"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPContinuation
        '
        Me.lblRPContinuation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPContinuation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPContinuation.Location = New System.Drawing.Point(440, 184)
        Me.lblRPContinuation.Name = "lblRPContinuation"
        Me.lblRPContinuation.Size = New System.Drawing.Size(136, 24)
        Me.lblRPContinuation.TabIndex = 53
        Me.lblRPContinuation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label36.Location = New System.Drawing.Point(336, 184)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(96, 24)
        Me.Label36.TabIndex = 52
        Me.Label36.Text = "Continuation :"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPSessionsFilter
        '
        Me.lblRPSessionsFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPSessionsFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPSessionsFilter.Location = New System.Drawing.Point(152, 280)
        Me.lblRPSessionsFilter.Name = "lblRPSessionsFilter"
        Me.lblRPSessionsFilter.Size = New System.Drawing.Size(424, 24)
        Me.lblRPSessionsFilter.TabIndex = 51
        Me.lblRPSessionsFilter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label38.Location = New System.Drawing.Point(24, 280)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120, 24)
        Me.Label38.TabIndex = 50
        Me.Label38.Text = "Sessions Filter :"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPIncludeEnd
        '
        Me.lblRPIncludeEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPIncludeEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPIncludeEnd.Location = New System.Drawing.Point(440, 120)
        Me.lblRPIncludeEnd.Name = "lblRPIncludeEnd"
        Me.lblRPIncludeEnd.Size = New System.Drawing.Size(136, 24)
        Me.lblRPIncludeEnd.TabIndex = 49
        Me.lblRPIncludeEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label40.Location = New System.Drawing.Point(336, 120)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(96, 24)
        Me.Label40.TabIndex = 48
        Me.Label40.Text = "Include End :"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPHistoricalPeriod
        '
        Me.lblRPHistoricalPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPHistoricalPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPHistoricalPeriod.Location = New System.Drawing.Point(440, 152)
        Me.lblRPHistoricalPeriod.Name = "lblRPHistoricalPeriod"
        Me.lblRPHistoricalPeriod.Size = New System.Drawing.Size(136, 24)
        Me.lblRPHistoricalPeriod.TabIndex = 45
        Me.lblRPHistoricalPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label44.Location = New System.Drawing.Point(312, 152)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120, 24)
        Me.Label44.TabIndex = 44
        Me.Label44.Text = "Historical Period :"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPIntradayPeriod
        '
        Me.lblRPIntradayPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPIntradayPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPIntradayPeriod.Location = New System.Drawing.Point(152, 152)
        Me.lblRPIntradayPeriod.Name = "lblRPIntradayPeriod"
        Me.lblRPIntradayPeriod.Size = New System.Drawing.Size(152, 24)
        Me.lblRPIntradayPeriod.TabIndex = 43
        Me.lblRPIntradayPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label46.Location = New System.Drawing.Point(16, 152)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(128, 24)
        Me.Label46.TabIndex = 42
        Me.Label46.Text = "Intraday Period :"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPRangeEnd
        '
        Me.lblRPRangeEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPRangeEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPRangeEnd.Location = New System.Drawing.Point(152, 120)
        Me.lblRPRangeEnd.Name = "lblRPRangeEnd"
        Me.lblRPRangeEnd.Size = New System.Drawing.Size(152, 24)
        Me.lblRPRangeEnd.TabIndex = 41
        Me.lblRPRangeEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label47.Location = New System.Drawing.Point(48, 120)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(96, 24)
        Me.Label47.TabIndex = 40
        Me.Label47.Text = "Range End :"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPSessionFlags
        '
        Me.lblRPSessionFlags.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPSessionFlags.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPSessionFlags.Location = New System.Drawing.Point(152, 184)
        Me.lblRPSessionFlags.Name = "lblRPSessionFlags"
        Me.lblRPSessionFlags.Size = New System.Drawing.Size(152, 24)
        Me.lblRPSessionFlags.TabIndex = 39
        Me.lblRPSessionFlags.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label49.Location = New System.Drawing.Point(24, 184)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 24)
        Me.Label49.TabIndex = 38
        Me.Label49.Text = "Session Flags :"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPRangeStart
        '
        Me.lblRPRangeStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPRangeStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPRangeStart.Location = New System.Drawing.Point(152, 88)
        Me.lblRPRangeStart.Name = "lblRPRangeStart"
        Me.lblRPRangeStart.Size = New System.Drawing.Size(152, 24)
        Me.lblRPRangeStart.TabIndex = 37
        Me.lblRPRangeStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label50.Location = New System.Drawing.Point(16, 88)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(128, 24)
        Me.Label50.TabIndex = 36
        Me.Label50.Text = "Range Start :"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPBaseExpression
        '
        Me.lblRPBaseExpression.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPBaseExpression.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPBaseExpression.Location = New System.Drawing.Point(152, 56)
        Me.lblRPBaseExpression.Name = "lblRPBaseExpression"
        Me.lblRPBaseExpression.Size = New System.Drawing.Size(152, 24)
        Me.lblRPBaseExpression.TabIndex = 33
        Me.lblRPBaseExpression.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label52.Location = New System.Drawing.Point(8, 56)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(136, 24)
        Me.Label52.TabIndex = 32
        Me.Label52.Text = "Base Expression :"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Enabled = False
        Me.btnRemoveAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRemoveAll.Location = New System.Drawing.Point(224, 432)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(96, 40)
        Me.btnRemoveAll.TabIndex = 5
        Me.btnRemoveAll.Text = "Remove All"
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(120, 432)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(96, 40)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "Remove"
        '
        'btnRequest
        '
        Me.btnRequest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRequest.Location = New System.Drawing.Point(16, 432)
        Me.btnRequest.Name = "btnRequest"
        Me.btnRequest.Size = New System.Drawing.Size(96, 40)
        Me.btnRequest.TabIndex = 3
        Me.btnRequest.Text = "Request"
        '
        'cmbTradingSystem
        '
        Me.cmbTradingSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTradingSystem.Location = New System.Drawing.Point(16, 400)
        Me.cmbTradingSystem.Name = "cmbTradingSystem"
        Me.cmbTradingSystem.Size = New System.Drawing.Size(448, 24)
        Me.cmbTradingSystem.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(8, 352)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1056, 3)
        Me.PictureBox2.TabIndex = 24
        Me.PictureBox2.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblCommission)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.lblCommissionType)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.lblAbbreviation)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.GroupBox1)
        Me.GroupBox7.Controls.Add(Me.GroupBox2)
        Me.GroupBox7.Controls.Add(Me.cmbDefinition)
        Me.GroupBox7.Controls.Add(Me.btnReqTradingSystemDefinitions)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1056, 336)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Trading System Definitions"
        '
        'lblCommission
        '
        Me.lblCommission.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCommission.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCommission.Location = New System.Drawing.Point(616, 88)
        Me.lblCommission.Name = "lblCommission"
        Me.lblCommission.Size = New System.Drawing.Size(280, 24)
        Me.lblCommission.TabIndex = 55
        Me.lblCommission.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(496, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 24)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Commission :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCommissionType
        '
        Me.lblCommissionType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCommissionType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCommissionType.Location = New System.Drawing.Point(616, 56)
        Me.lblCommissionType.Name = "lblCommissionType"
        Me.lblCommissionType.Size = New System.Drawing.Size(280, 24)
        Me.lblCommissionType.TabIndex = 53
        Me.lblCommissionType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(480, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 24)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Commission Type :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAbbreviation
        '
        Me.lblAbbreviation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAbbreviation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblAbbreviation.Location = New System.Drawing.Point(616, 24)
        Me.lblAbbreviation.Name = "lblAbbreviation"
        Me.lblAbbreviation.Size = New System.Drawing.Size(280, 24)
        Me.lblAbbreviation.TabIndex = 51
        Me.lblAbbreviation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(496, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Abbreviation :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbParameter)
        Me.GroupBox1.Controls.Add(Me.lblParameterComment)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.lblParameterDefaultValue)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lblParameterType)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(648, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 208)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameters"
        '
        'cmbParameter
        '
        Me.cmbParameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParameter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbParameter.Location = New System.Drawing.Point(128, 16)
        Me.cmbParameter.Name = "cmbParameter"
        Me.cmbParameter.Size = New System.Drawing.Size(264, 25)
        Me.cmbParameter.TabIndex = 0
        '
        'lblParameterComment
        '
        Me.lblParameterComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblParameterComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblParameterComment.Location = New System.Drawing.Point(128, 48)
        Me.lblParameterComment.Name = "lblParameterComment"
        Me.lblParameterComment.Size = New System.Drawing.Size(264, 88)
        Me.lblParameterComment.TabIndex = 54
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.Location = New System.Drawing.Point(32, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(88, 24)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "Comment :"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(40, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 24)
        Me.Label24.TabIndex = 52
        Me.Label24.Text = "Parameter :"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblParameterDefaultValue
        '
        Me.lblParameterDefaultValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblParameterDefaultValue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblParameterDefaultValue.Location = New System.Drawing.Point(128, 176)
        Me.lblParameterDefaultValue.Name = "lblParameterDefaultValue"
        Me.lblParameterDefaultValue.Size = New System.Drawing.Size(264, 24)
        Me.lblParameterDefaultValue.TabIndex = 51
        Me.lblParameterDefaultValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 176)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 24)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Default Value :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblParameterType
        '
        Me.lblParameterType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblParameterType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblParameterType.Location = New System.Drawing.Point(128, 144)
        Me.lblParameterType.Name = "lblParameterType"
        Me.lblParameterType.Size = New System.Drawing.Size(264, 24)
        Me.lblParameterType.TabIndex = 49
        Me.lblParameterType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.Location = New System.Drawing.Point(48, 144)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 24)
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "Type :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.cmbTrade)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblTradeSide)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(632, 208)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Trades"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblEntryOrderType)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.lblEntryAllowPyramids)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.lblEntryAllowEntryOnExit)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 144)
        Me.GroupBox4.TabIndex = 58
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Entry"
        '
        'lblEntryOrderType
        '
        Me.lblEntryOrderType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntryOrderType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblEntryOrderType.Location = New System.Drawing.Point(160, 32)
        Me.lblEntryOrderType.Name = "lblEntryOrderType"
        Me.lblEntryOrderType.Size = New System.Drawing.Size(128, 24)
        Me.lblEntryOrderType.TabIndex = 54
        Me.lblEntryOrderType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(64, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Order Type :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEntryAllowPyramids
        '
        Me.lblEntryAllowPyramids.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntryAllowPyramids.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblEntryAllowPyramids.Location = New System.Drawing.Point(160, 96)
        Me.lblEntryAllowPyramids.Name = "lblEntryAllowPyramids"
        Me.lblEntryAllowPyramids.Size = New System.Drawing.Size(128, 24)
        Me.lblEntryAllowPyramids.TabIndex = 51
        Me.lblEntryAllowPyramids.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(32, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 24)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Allow Pyramids :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEntryAllowEntryOnExit
        '
        Me.lblEntryAllowEntryOnExit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntryAllowEntryOnExit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblEntryAllowEntryOnExit.Location = New System.Drawing.Point(160, 64)
        Me.lblEntryAllowEntryOnExit.Name = "lblEntryAllowEntryOnExit"
        Me.lblEntryAllowEntryOnExit.Size = New System.Drawing.Size(128, 24)
        Me.lblEntryAllowEntryOnExit.TabIndex = 49
        Me.lblEntryAllowEntryOnExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(144, 24)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = "Allow Entry On Exit :"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbExit)
        Me.GroupBox3.Controls.Add(Me.lblExitOrderType)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.lblExitAllowMoreThanOnce)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.lblExitAllowExitOnEntry)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(312, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(312, 144)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Exits"
        '
        'cmbExit
        '
        Me.cmbExit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbExit.Location = New System.Drawing.Point(176, 16)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(128, 25)
        Me.cmbExit.TabIndex = 0
        '
        'lblExitOrderType
        '
        Me.lblExitOrderType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExitOrderType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblExitOrderType.Location = New System.Drawing.Point(176, 48)
        Me.lblExitOrderType.Name = "lblExitOrderType"
        Me.lblExitOrderType.Size = New System.Drawing.Size(128, 24)
        Me.lblExitOrderType.TabIndex = 54
        Me.lblExitOrderType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(80, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 24)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Order Type :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(88, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 24)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Exit :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExitAllowMoreThanOnce
        '
        Me.lblExitAllowMoreThanOnce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExitAllowMoreThanOnce.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblExitAllowMoreThanOnce.Location = New System.Drawing.Point(176, 112)
        Me.lblExitAllowMoreThanOnce.Name = "lblExitAllowMoreThanOnce"
        Me.lblExitAllowMoreThanOnce.Size = New System.Drawing.Size(128, 24)
        Me.lblExitAllowMoreThanOnce.TabIndex = 51
        Me.lblExitAllowMoreThanOnce.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(160, 24)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "Allow More Than Once :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExitAllowExitOnEntry
        '
        Me.lblExitAllowExitOnEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExitAllowExitOnEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblExitAllowExitOnEntry.Location = New System.Drawing.Point(176, 80)
        Me.lblExitAllowExitOnEntry.Name = "lblExitAllowExitOnEntry"
        Me.lblExitAllowExitOnEntry.Size = New System.Drawing.Size(128, 24)
        Me.lblExitAllowExitOnEntry.TabIndex = 49
        Me.lblExitAllowExitOnEntry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(24, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 24)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Allow Exit On Entry :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTrade
        '
        Me.cmbTrade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrade.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbTrade.Location = New System.Drawing.Point(72, 24)
        Me.cmbTrade.Name = "cmbTrade"
        Me.cmbTrade.Size = New System.Drawing.Size(280, 25)
        Me.cmbTrade.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 24)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Trade :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTradeSide
        '
        Me.lblTradeSide.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTradeSide.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTradeSide.Location = New System.Drawing.Point(440, 24)
        Me.lblTradeSide.Name = "lblTradeSide"
        Me.lblTradeSide.Size = New System.Drawing.Size(120, 24)
        Me.lblTradeSide.TabIndex = 55
        Me.lblTradeSide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(384, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 24)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Side :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDefinition
        '
        Me.cmbDefinition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefinition.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbDefinition.Location = New System.Drawing.Point(112, 24)
        Me.cmbDefinition.Name = "cmbDefinition"
        Me.cmbDefinition.Size = New System.Drawing.Size(352, 25)
        Me.cmbDefinition.TabIndex = 1
        '
        'btnReqTradingSystemDefinitions
        '
        Me.btnReqTradingSystemDefinitions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnReqTradingSystemDefinitions.Location = New System.Drawing.Point(8, 24)
        Me.btnReqTradingSystemDefinitions.Name = "btnReqTradingSystemDefinitions"
        Me.btnReqTradingSystemDefinitions.Size = New System.Drawing.Size(96, 26)
        Me.btnReqTradingSystemDefinitions.TabIndex = 0
        Me.btnReqTradingSystemDefinitions.Text = "Request"
        '
        'tpTrades
        '
        Me.tpTrades.Controls.Add(Me.cmbTradesNames)
        Me.tpTrades.Controls.Add(Me.Label45)
        Me.tpTrades.Controls.Add(Me.GroupBox11)
        Me.tpTrades.Controls.Add(Me.GroupBox14)
        Me.tpTrades.Location = New System.Drawing.Point(4, 4)
        Me.tpTrades.Name = "tpTrades"
        Me.tpTrades.Size = New System.Drawing.Size(1072, 755)
        Me.tpTrades.TabIndex = 1
        Me.tpTrades.Text = "Trades"
        '
        'cmbTradesNames
        '
        Me.cmbTradesNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTradesNames.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbTradesNames.Location = New System.Drawing.Point(96, 8)
        Me.cmbTradesNames.Name = "cmbTradesNames"
        Me.cmbTradesNames.Size = New System.Drawing.Size(280, 25)
        Me.cmbTradesNames.TabIndex = 0
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label45.Location = New System.Drawing.Point(24, 8)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(64, 24)
        Me.Label45.TabIndex = 60
        Me.Label45.Text = "Trades :"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.gbShownRelations)
        Me.GroupBox11.Controls.Add(Me.lvShownTrades)
        Me.GroupBox11.Controls.Add(Me.btnShowTrades)
        Me.GroupBox11.Controls.Add(Me.GroupBox13)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(0, 344)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(1032, 375)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Trades Filtered by Index"
        '
        'gbShownRelations
        '
        Me.gbShownRelations.Controls.Add(Me.lvShownTradesRelations)
        Me.gbShownRelations.Controls.Add(Me.cmbShownTradeItems)
        Me.gbShownRelations.Location = New System.Drawing.Point(672, 72)
        Me.gbShownRelations.Name = "gbShownRelations"
        Me.gbShownRelations.Size = New System.Drawing.Size(352, 296)
        Me.gbShownRelations.TabIndex = 3
        Me.gbShownRelations.TabStop = False
        Me.gbShownRelations.Text = "Relations"
        '
        'lvShownTradesRelations
        '
        Me.lvShownTradesRelations.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader21, Me.ColumnHeader19})
        Me.lvShownTradesRelations.Font = New System.Drawing.Font("Arial", 9.5!)
        Me.lvShownTradesRelations.FullRowSelect = True
        Me.lvShownTradesRelations.GridLines = True
        Me.lvShownTradesRelations.Location = New System.Drawing.Point(8, 64)
        Me.lvShownTradesRelations.MultiSelect = False
        Me.lvShownTradesRelations.Name = "lvShownTradesRelations"
        Me.lvShownTradesRelations.Size = New System.Drawing.Size(336, 224)
        Me.lvShownTradesRelations.TabIndex = 3
        Me.lvShownTradesRelations.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = ""
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = TIMESTAMP_HEADER
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader18.Width = 162
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = RELATED_ITEM_NAME_HEADER
        Me.ColumnHeader19.Width = 158
        '
        'cmbShownTradeItems
        '
        Me.cmbShownTradeItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShownTradeItems.Location = New System.Drawing.Point(8, 24)
        Me.cmbShownTradeItems.Name = "cmbShownTradeItems"
        Me.cmbShownTradeItems.Size = New System.Drawing.Size(200, 26)
        Me.cmbShownTradeItems.TabIndex = 1
        '
        'lvShownTrades
        '
        Me.lvShownTrades.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvShownTrades.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvShownTrades.FullRowSelect = True
        Me.lvShownTrades.GridLines = True
        Me.lvShownTrades.Location = New System.Drawing.Point(8, 80)
        Me.lvShownTrades.MultiSelect = False
        Me.lvShownTrades.Name = "lvShownTrades"
        Me.lvShownTrades.Size = New System.Drawing.Size(656, 288)
        Me.lvShownTrades.TabIndex = 2
        Me.lvShownTrades.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = INDEX_HEADER
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 49
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = TIMESTAMP_HEADER
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 162
        '
        'btnShowTrades
        '
        Me.btnShowTrades.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnShowTrades.Location = New System.Drawing.Point(424, 48)
        Me.btnShowTrades.Name = "btnShowTrades"
        Me.btnShowTrades.Size = New System.Drawing.Size(96, 24)
        Me.btnShowTrades.TabIndex = 1
        Me.btnShowTrades.Text = "Show"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label42)
        Me.GroupBox13.Controls.Add(Me.nudEndTrades)
        Me.GroupBox13.Controls.Add(Me.Label43)
        Me.GroupBox13.Controls.Add(Me.nudStartTrades)
        Me.GroupBox13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(400, 56)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Index Interval"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label42.Location = New System.Drawing.Point(200, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 24)
        Me.Label42.TabIndex = 74
        Me.Label42.Text = "End: "
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudEndTrades
        '
        Me.nudEndTrades.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudEndTrades.Location = New System.Drawing.Point(256, 24)
        Me.nudEndTrades.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudEndTrades.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndTrades.Name = "nudEndTrades"
        Me.nudEndTrades.Size = New System.Drawing.Size(128, 22)
        Me.nudEndTrades.TabIndex = 1
        Me.nudEndTrades.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label43.Location = New System.Drawing.Point(8, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 24)
        Me.Label43.TabIndex = 70
        Me.Label43.Text = "Start: "
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudStartTrades
        '
        Me.nudStartTrades.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudStartTrades.Location = New System.Drawing.Point(64, 24)
        Me.nudStartTrades.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudStartTrades.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartTrades.Name = "nudStartTrades"
        Me.nudStartTrades.Size = New System.Drawing.Size(128, 22)
        Me.nudStartTrades.TabIndex = 0
        Me.nudStartTrades.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.gbRelations)
        Me.GroupBox14.Controls.Add(Me.lvTrades)
        Me.GroupBox14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(0, 40)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(1032, 296)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Last 10 Resolved Trades"
        '
        'gbRelations
        '
        Me.gbRelations.Controls.Add(Me.lvTradesRelations)
        Me.gbRelations.Controls.Add(Me.cmbTradeItems)
        Me.gbRelations.Location = New System.Drawing.Point(672, 16)
        Me.gbRelations.Name = "gbRelations"
        Me.gbRelations.Size = New System.Drawing.Size(352, 272)
        Me.gbRelations.TabIndex = 1
        Me.gbRelations.TabStop = False
        Me.gbRelations.Text = "Relations"
        '
        'lvTradesRelations
        '
        Me.lvTradesRelations.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader16, Me.ColumnHeader20, Me.ColumnHeader8})
        Me.lvTradesRelations.Font = New System.Drawing.Font("Arial", 9.5!)
        Me.lvTradesRelations.FullRowSelect = True
        Me.lvTradesRelations.GridLines = True
        Me.lvTradesRelations.Location = New System.Drawing.Point(8, 64)
        Me.lvTradesRelations.MultiSelect = False
        Me.lvTradesRelations.Name = "lvTradesRelations"
        Me.lvTradesRelations.Size = New System.Drawing.Size(336, 200)
        Me.lvTradesRelations.TabIndex = 2
        Me.lvTradesRelations.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = TIMESTAMP_HEADER
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 162
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = RELATED_ITEM_NAME_HEADER
        Me.ColumnHeader8.Width = 158
        '
        'cmbTradeItems
        '
        Me.cmbTradeItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTradeItems.Location = New System.Drawing.Point(8, 24)
        Me.cmbTradeItems.Name = "cmbTradeItems"
        Me.cmbTradeItems.Size = New System.Drawing.Size(200, 26)
        Me.cmbTradeItems.TabIndex = 1
        '
        'lvTrades
        '
        Me.lvTrades.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvTrades.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvTrades.FullRowSelect = True
        Me.lvTrades.GridLines = True
        Me.lvTrades.Location = New System.Drawing.Point(8, 24)
        Me.lvTrades.MultiSelect = False
        Me.lvTrades.Name = "lvTrades"
        Me.lvTrades.Size = New System.Drawing.Size(656, 264)
        Me.lvTrades.TabIndex = 0
        Me.lvTrades.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = INDEX_HEADER
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 49
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = TIMESTAMP_HEADER
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 162
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = SIGNALED_HEADER
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 65
        '
        'tpStatistics
        '
        Me.tpStatistics.Controls.Add(Me.GroupBox9)
        Me.tpStatistics.Controls.Add(Me.GroupBox10)
        Me.tpStatistics.Location = New System.Drawing.Point(4, 4)
        Me.tpStatistics.Name = "tpStatistics"
        Me.tpStatistics.Size = New System.Drawing.Size(1072, 758)
        Me.tpStatistics.TabIndex = 2
        Me.tpStatistics.Text = "Statistics"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lvShownStatistics)
        Me.GroupBox9.Controls.Add(Me.btnShowStatistics)
        Me.GroupBox9.Controls.Add(Me.gbTimeIntervalStatistics)
        Me.GroupBox9.Controls.Add(Me.gbIndexIntervalStatistics)
        Me.GroupBox9.Controls.Add(Me.optTimeIntervalStatistics)
        Me.GroupBox9.Controls.Add(Me.optIndexIntervalStatistics)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(8, 288)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1032, 424)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Statistics Filtered by Index or Time Interval"
        '
        'lvShownStatistics
        '
        Me.lvShownStatistics.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lvShownStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvShownStatistics.FullRowSelect = True
        Me.lvShownStatistics.GridLines = True
        Me.lvShownStatistics.Location = New System.Drawing.Point(8, 80)
        Me.lvShownStatistics.MultiSelect = False
        Me.lvShownStatistics.Name = "lvShownStatistics"
        Me.lvShownStatistics.Size = New System.Drawing.Size(1016, 336)
        Me.lvShownStatistics.TabIndex = 4
        Me.lvShownStatistics.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = INDEX_HEADER
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 49
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = TIMESTAMP_HEADER
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 162
        '
        'btnShowStatistics
        '
        Me.btnShowStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnShowStatistics.Location = New System.Drawing.Point(760, 48)
        Me.btnShowStatistics.Name = "btnShowStatistics"
        Me.btnShowStatistics.Size = New System.Drawing.Size(96, 24)
        Me.btnShowStatistics.TabIndex = 3
        Me.btnShowStatistics.Text = "Show"
        '
        'gbTimeIntervalStatistics
        '
        Me.gbTimeIntervalStatistics.Controls.Add(Me.Label31)
        Me.gbTimeIntervalStatistics.Controls.Add(Me.dtpEndRangeStatistics)
        Me.gbTimeIntervalStatistics.Controls.Add(Me.Label33)
        Me.gbTimeIntervalStatistics.Controls.Add(Me.dtpStartRangeStatistics)
        Me.gbTimeIntervalStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbTimeIntervalStatistics.Location = New System.Drawing.Point(352, 16)
        Me.gbTimeIntervalStatistics.Name = "gbTimeIntervalStatistics"
        Me.gbTimeIntervalStatistics.Size = New System.Drawing.Size(400, 56)
        Me.gbTimeIntervalStatistics.TabIndex = 2
        Me.gbTimeIntervalStatistics.TabStop = False
        Me.gbTimeIntervalStatistics.Text = "Time Interval"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.Location = New System.Drawing.Point(200, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 24)
        Me.Label31.TabIndex = 73
        Me.Label31.Text = "End: "
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpEndRangeStatistics
        '
        Me.dtpEndRangeStatistics.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpEndRangeStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpEndRangeStatistics.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndRangeStatistics.Location = New System.Drawing.Point(256, 24)
        Me.dtpEndRangeStatistics.Name = "dtpEndRangeStatistics"
        Me.dtpEndRangeStatistics.Size = New System.Drawing.Size(128, 22)
        Me.dtpEndRangeStatistics.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 24)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "Start: "
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpStartRangeStatistics
        '
        Me.dtpStartRangeStatistics.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpStartRangeStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpStartRangeStatistics.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartRangeStatistics.Location = New System.Drawing.Point(64, 24)
        Me.dtpStartRangeStatistics.Name = "dtpStartRangeStatistics"
        Me.dtpStartRangeStatistics.Size = New System.Drawing.Size(128, 22)
        Me.dtpStartRangeStatistics.TabIndex = 0
        '
        'gbIndexIntervalStatistics
        '
        Me.gbIndexIntervalStatistics.Controls.Add(Me.Label35)
        Me.gbIndexIntervalStatistics.Controls.Add(Me.nudEndStatistics)
        Me.gbIndexIntervalStatistics.Controls.Add(Me.Label37)
        Me.gbIndexIntervalStatistics.Controls.Add(Me.nudStartStatistics)
        Me.gbIndexIntervalStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbIndexIntervalStatistics.Location = New System.Drawing.Point(352, 16)
        Me.gbIndexIntervalStatistics.Name = "gbIndexIntervalStatistics"
        Me.gbIndexIntervalStatistics.Size = New System.Drawing.Size(400, 56)
        Me.gbIndexIntervalStatistics.TabIndex = 3
        Me.gbIndexIntervalStatistics.TabStop = False
        Me.gbIndexIntervalStatistics.Text = "Index Interval"
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label35.Location = New System.Drawing.Point(200, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(48, 24)
        Me.Label35.TabIndex = 74
        Me.Label35.Text = "End: "
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudEndStatistics
        '
        Me.nudEndStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudEndStatistics.Location = New System.Drawing.Point(256, 24)
        Me.nudEndStatistics.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudEndStatistics.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEndStatistics.Name = "nudEndStatistics"
        Me.nudEndStatistics.Size = New System.Drawing.Size(128, 22)
        Me.nudEndStatistics.TabIndex = 1
        Me.nudEndStatistics.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label37.Location = New System.Drawing.Point(8, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(48, 24)
        Me.Label37.TabIndex = 70
        Me.Label37.Text = "Start: "
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudStartStatistics
        '
        Me.nudStartStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudStartStatistics.Location = New System.Drawing.Point(64, 24)
        Me.nudStartStatistics.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudStartStatistics.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartStatistics.Name = "nudStartStatistics"
        Me.nudStartStatistics.Size = New System.Drawing.Size(128, 22)
        Me.nudStartStatistics.TabIndex = 0
        Me.nudStartStatistics.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optTimeIntervalStatistics
        '
        Me.optTimeIntervalStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optTimeIntervalStatistics.Location = New System.Drawing.Point(200, 48)
        Me.optTimeIntervalStatistics.Name = "optTimeIntervalStatistics"
        Me.optTimeIntervalStatistics.Size = New System.Drawing.Size(168, 24)
        Me.optTimeIntervalStatistics.TabIndex = 1
        Me.optTimeIntervalStatistics.TabStop = True
        Me.optTimeIntervalStatistics.Text = "Show by Time Interval"
        '
        'optIndexIntervalStatistics
        '
        Me.optIndexIntervalStatistics.Checked = True
        Me.optIndexIntervalStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optIndexIntervalStatistics.Location = New System.Drawing.Point(200, 24)
        Me.optIndexIntervalStatistics.Name = "optIndexIntervalStatistics"
        Me.optIndexIntervalStatistics.Size = New System.Drawing.Size(168, 24)
        Me.optIndexIntervalStatistics.TabIndex = 0
        Me.optIndexIntervalStatistics.TabStop = True
        Me.optIndexIntervalStatistics.Text = "Show by Index Interval"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lvStatistics)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(1032, 272)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Last 10 Resolved Statistics"
        '
        'lvStatistics
        '
        Me.lvStatistics.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lvStatistics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvStatistics.FullRowSelect = True
        Me.lvStatistics.GridLines = True
        Me.lvStatistics.Location = New System.Drawing.Point(8, 20)
        Me.lvStatistics.MultiSelect = False
        Me.lvStatistics.Name = "lvStatistics"
        Me.lvStatistics.Size = New System.Drawing.Size(1016, 244)
        Me.lvStatistics.TabIndex = 0
        Me.lvStatistics.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = ""
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = INDEX_HEADER
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 49
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = TIMESTAMP_HEADER
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 162
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = TIMESTAMP_OFFSET_HEADER
        Me.ColumnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader20.Width = 49
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = TIMESTAMP_OFFSET_HEADER
        Me.ColumnHeader21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader21.Width = 49
        '
        'frmTradingSystem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1078, 835)
        Me.Controls.Add(Me.tcTradingSystem)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblDataConnection)
        Me.Controls.Add(Me.llWeb)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmTradingSystem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TradingSystem"
        Me.tcTradingSystem.ResumeLayout(False)
        Me.tpTradingSystem.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.tpTrades.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.gbShownRelations.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.nudEndTrades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartTrades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.gbRelations.ResumeLayout(False)
        Me.tpStatistics.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.gbTimeIntervalStatistics.ResumeLayout(False)
        Me.gbIndexIntervalStatistics.ResumeLayout(False)
        CType(Me.nudEndStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
