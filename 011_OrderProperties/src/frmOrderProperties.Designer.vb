<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDataConnection As System.Windows.Forms.Label
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblGWConnection As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnQuery As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbInstrument As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSide As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents gbOrders As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lvOrders As System.Windows.Forms.ListView
    Friend WithEvents Side_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents Symbol_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents Type_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents PlaceTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents OrderNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents EmptyColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Value As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Leg As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Sizee As System.Windows.Forms.ColumnHeader
    Friend WithEvents Name_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFills As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvProperties As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSelectSide As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents txtSelectInstrumentName As System.Windows.Forms.TextBox
    Friend WithEvents cmbSelectType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelectStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents columnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents groupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lvTransactions As System.Windows.Forms.ListView
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents btnGWLogOnOff As System.Windows.Forms.Button
    Friend WithEvents chbIncludeTransactions As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDataConnection = New System.Windows.Forms.Label
        Me.llWeb = New System.Windows.Forms.LinkLabel
        Me.lblGWConnection = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbAccounts = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbSelectType = New System.Windows.Forms.ComboBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.cmbSelectSide = New System.Windows.Forms.ComboBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cmbSelectStatus = New System.Windows.Forms.ComboBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.txtSelectInstrumentName = New System.Windows.Forms.TextBox
        Me.btnFilter = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.dpDate = New System.Windows.Forms.DateTimePicker
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cmbSide = New System.Windows.Forms.ComboBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmbStatus = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmbInstrument = New System.Windows.Forms.ComboBox
        Me.btnQuery = New System.Windows.Forms.Button
        Me.gbOrders = New System.Windows.Forms.GroupBox
        Me.lvOrders = New System.Windows.Forms.ListView
        Me.EmptyColumn = New System.Windows.Forms.ColumnHeader
        Me.Sizee = New System.Windows.Forms.ColumnHeader
        Me.Side_ = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.Symbol_ = New System.Windows.Forms.ColumnHeader
        Me.Type_ = New System.Windows.Forms.ColumnHeader
        Me.PlaceTime = New System.Windows.Forms.ColumnHeader
        Me.OrderNumber = New System.Windows.Forms.ColumnHeader
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lvProperties = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Name_ = New System.Windows.Forms.ColumnHeader
        Me.Value = New System.Windows.Forms.ColumnHeader
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.lvFills = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Leg = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.groupBox14 = New System.Windows.Forms.GroupBox
        Me.lvTransactions = New System.Windows.Forms.ListView
        Me.lblUsername = New System.Windows.Forms.Label
        Me.btnGWLogOnOff = New System.Windows.Forms.Button
        Me.chbIncludeTransactions = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbOrders.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.groupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDataConnection
        '
        Me.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataConnection.Location = New System.Drawing.Point(40, 8)
        Me.lblDataConnection.Name = "lblDataConnection"
        Me.lblDataConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblDataConnection.TabIndex = 17
        Me.lblDataConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llWeb
        '
        Me.llWeb.BackColor = System.Drawing.SystemColors.Control
        Me.llWeb.LinkArea = New System.Windows.Forms.LinkArea(18, 40)
        Me.llWeb.Location = New System.Drawing.Point(816, 8)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(336, 16)
        Me.llWeb.TabIndex = 22
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx"
        Me.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGWConnection
        '
        Me.lblGWConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGWConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblGWConnection.Location = New System.Drawing.Point(312, 8)
        Me.lblGWConnection.Name = "lblGWConnection"
        Me.lblGWConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblGWConnection.TabIndex = 48
        Me.lblGWConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbAccounts)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1176, 56)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Accounts"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbAccounts.Location = New System.Drawing.Point(8, 24)
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Size = New System.Drawing.Size(1160, 24)
        Me.cmbAccounts.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 296)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(816, 240)
        Me.GroupBox4.TabIndex = 45
        Me.GroupBox4.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbIncludeTransactions)
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox11)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.GroupBox13)
        Me.GroupBox1.Controls.Add(Me.btnFilter)
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.btnQuery)
        Me.GroupBox1.Controls.Add(Me.gbOrders)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1176, 344)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "QueryOrders"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(8, 288)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(160, 32)
        Me.btnCancel.TabIndex = 70
        Me.btnCancel.Text = "Cancel Query"
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(88, 320)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(80, 16)
        Me.lblStatus.TabIndex = 63
        Me.lblStatus.Text = "Request Status:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 320)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Request Status:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbSelectType)
        Me.GroupBox3.Location = New System.Drawing.Point(1008, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Type"
        '
        'cmbSelectType
        '
        Me.cmbSelectType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelectType.Location = New System.Drawing.Point(8, 16)
        Me.cmbSelectType.Name = "cmbSelectType"
        Me.cmbSelectType.Size = New System.Drawing.Size(144, 24)
        Me.cmbSelectType.TabIndex = 1
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cmbSelectSide)
        Me.GroupBox11.Location = New System.Drawing.Point(1008, 128)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox11.TabIndex = 67
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Side"
        '
        'cmbSelectSide
        '
        Me.cmbSelectSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelectSide.Location = New System.Drawing.Point(8, 16)
        Me.cmbSelectSide.Name = "cmbSelectSide"
        Me.cmbSelectSide.Size = New System.Drawing.Size(144, 24)
        Me.cmbSelectSide.TabIndex = 0
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cmbSelectStatus)
        Me.GroupBox12.Location = New System.Drawing.Point(1008, 72)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox12.TabIndex = 66
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Status"
        '
        'cmbSelectStatus
        '
        Me.cmbSelectStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelectStatus.Location = New System.Drawing.Point(8, 16)
        Me.cmbSelectStatus.Name = "cmbSelectStatus"
        Me.cmbSelectStatus.Size = New System.Drawing.Size(144, 24)
        Me.cmbSelectStatus.TabIndex = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtSelectInstrumentName)
        Me.GroupBox13.Location = New System.Drawing.Point(1008, 16)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox13.TabIndex = 65
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Instrument Name"
        '
        'txtSelectInstrumentName
        '
        Me.txtSelectInstrumentName.Location = New System.Drawing.Point(8, 18)
        Me.txtSelectInstrumentName.Name = "txtSelectInstrumentName"
        Me.txtSelectInstrumentName.Size = New System.Drawing.Size(144, 22)
        Me.txtSelectInstrumentName.TabIndex = 0
        Me.txtSelectInstrumentName.Text = ""
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(1008, 256)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(160, 32)
        Me.btnFilter.TabIndex = 64
        Me.btnFilter.Text = "Filter"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.dpDate)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox9.TabIndex = 62
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Date"
        '
        'dpDate
        '
        Me.dpDate.CustomFormat = "dd/MM/yyyy"
        Me.dpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDate.Location = New System.Drawing.Point(8, 18)
        Me.dpDate.Name = "dpDate"
        Me.dpDate.Size = New System.Drawing.Size(144, 22)
        Me.dpDate.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbSide)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox8.TabIndex = 61
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Side"
        '
        'cmbSide
        '
        Me.cmbSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSide.Location = New System.Drawing.Point(8, 16)
        Me.cmbSide.Name = "cmbSide"
        Me.cmbSide.Size = New System.Drawing.Size(144, 24)
        Me.cmbSide.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmbStatus)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox7.TabIndex = 60
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Status"
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(8, 16)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(144, 24)
        Me.cmbStatus.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbInstrument)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox6.TabIndex = 59
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Instrument"
        '
        'cmbInstrument
        '
        Me.cmbInstrument.Location = New System.Drawing.Point(8, 16)
        Me.cmbInstrument.Name = "cmbInstrument"
        Me.cmbInstrument.Size = New System.Drawing.Size(144, 24)
        Me.cmbInstrument.TabIndex = 0
        '
        'btnQuery
        '
        Me.btnQuery.Location = New System.Drawing.Point(8, 248)
        Me.btnQuery.Name = "btnQuery"
        Me.btnQuery.Size = New System.Drawing.Size(160, 32)
        Me.btnQuery.TabIndex = 57
        Me.btnQuery.Text = "Query Orders >>>"
        '
        'gbOrders
        '
        Me.gbOrders.Controls.Add(Me.lvOrders)
        Me.gbOrders.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbOrders.Location = New System.Drawing.Point(176, 16)
        Me.gbOrders.Name = "gbOrders"
        Me.gbOrders.Size = New System.Drawing.Size(824, 320)
        Me.gbOrders.TabIndex = 55
        Me.gbOrders.TabStop = False
        '
        'lvOrders
        '
        Me.lvOrders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.EmptyColumn, Me.Sizee, Me.Side_, Me.ColumnHeader15, Me.Symbol_, Me.Type_, Me.PlaceTime, Me.OrderNumber})
        Me.lvOrders.FullRowSelect = True
        Me.lvOrders.GridLines = True
        Me.lvOrders.Location = New System.Drawing.Point(8, 16)
        Me.lvOrders.MultiSelect = False
        Me.lvOrders.Name = "lvOrders"
        Me.lvOrders.Size = New System.Drawing.Size(808, 296)
        Me.lvOrders.TabIndex = 65
        Me.lvOrders.View = System.Windows.Forms.View.Details
        '
        'EmptyColumn
        '
        Me.EmptyColumn.Text = ""
        Me.EmptyColumn.Width = 0
        '
        'Sizee
        '
        Me.Sizee.Text = "Size"
        Me.Sizee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sizee.Width = 92
        '
        'Side_
        '
        Me.Side_.Text = "Side"
        Me.Side_.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Side_.Width = 96
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Status"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 107
        '
        'Symbol_
        '
        Me.Symbol_.Text = "Symbol"
        Me.Symbol_.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Symbol_.Width = 121
        '
        'Type_
        '
        Me.Type_.Text = "Type"
        Me.Type_.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Type_.Width = 100
        '
        'PlaceTime
        '
        Me.PlaceTime.Text = "Place Time"
        Me.PlaceTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PlaceTime.Width = 168
        '
        'OrderNumber
        '
        Me.OrderNumber.Text = "Order #"
        Me.OrderNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OrderNumber.Width = 99
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(0, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1208, 8)
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lvProperties)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(8, 448)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 312)
        Me.GroupBox5.TabIndex = 60
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Selected Order's Properties"
        '
        'lvProperties
        '
        Me.lvProperties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.Name_, Me.Value})
        Me.lvProperties.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvProperties.FullRowSelect = True
        Me.lvProperties.GridLines = True
        Me.lvProperties.Location = New System.Drawing.Point(8, 16)
        Me.lvProperties.MultiSelect = False
        Me.lvProperties.Name = "lvProperties"
        Me.lvProperties.Size = New System.Drawing.Size(280, 288)
        Me.lvProperties.TabIndex = 65
        Me.lvProperties.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'Name_
        '
        Me.Name_.Text = "Name"
        Me.Name_.Width = 93
        '
        'Value
        '
        Me.Value.Text = "Value"
        Me.Value.Width = 164
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lvFills)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(312, 592)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(872, 168)
        Me.GroupBox10.TabIndex = 61
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Selected Order's Fills"
        '
        'lvFills
        '
        Me.lvFills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.Leg, Me.ColumnHeader14, Me.ColumnHeader4, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader13, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lvFills.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvFills.FullRowSelect = True
        Me.lvFills.GridLines = True
        Me.lvFills.HideSelection = False
        Me.lvFills.Location = New System.Drawing.Point(8, 16)
        Me.lvFills.MultiSelect = False
        Me.lvFills.Name = "lvFills"
        Me.lvFills.Size = New System.Drawing.Size(856, 144)
        Me.lvFills.TabIndex = 65
        Me.lvFills.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 0
        '
        'Leg
        '
        Me.Leg.Text = "Leg"
        Me.Leg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Leg.Width = 37
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Aggressive"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 69
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Currency"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 59
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DisplayPrice"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "GWTradeID"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 72
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "InstrumentName"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 91
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Price"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 55
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Quantity"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 52
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "RefFillID"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 55
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Side"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 42
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Status"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 48
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "ServerTimestamp"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 101
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Timestamp"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 95
        '
        'columnHeader16
        '
        Me.columnHeader16.Text = ""
        Me.columnHeader16.Width = 0
        '
        'columnHeader17
        '
        Me.columnHeader17.Text = "Timestamp"
        Me.columnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader17.Width = 120
        '
        'columnHeader18
        '
        Me.columnHeader18.Text = "Transaction ID"
        Me.columnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader18.Width = 85
        '
        'columnHeader19
        '
        Me.columnHeader19.Text = "Status"
        Me.columnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader19.Width = 95
        '
        'columnHeader20
        '
        Me.columnHeader20.Text = "Fill ID"
        Me.columnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader20.Width = 85
        '
        'columnHeader21
        '
        Me.columnHeader21.Text = "Reject Reason"
        Me.columnHeader21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader21.Width = 150
        '
        'columnHeader22
        '
        Me.columnHeader22.Text = "Property Name"
        Me.columnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader22.Width = 100
        '
        'columnHeader23
        '
        Me.columnHeader23.Text = "Old Value"
        Me.columnHeader23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader23.Width = 100
        '
        'columnHeader24
        '
        Me.columnHeader24.Text = "New Value"
        Me.columnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader24.Width = 100
        '
        'groupBox14
        '
        Me.groupBox14.Controls.Add(Me.lvTransactions)
        Me.groupBox14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.groupBox14.Location = New System.Drawing.Point(312, 448)
        Me.groupBox14.Name = "groupBox14"
        Me.groupBox14.Size = New System.Drawing.Size(872, 136)
        Me.groupBox14.TabIndex = 63
        Me.groupBox14.TabStop = False
        Me.groupBox14.Text = "Selected Order's Transactions"
        '
        'lvTransactions
        '
        Me.lvTransactions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader16, Me.columnHeader17, Me.columnHeader18, Me.columnHeader19, Me.columnHeader20, Me.columnHeader21, Me.columnHeader22, Me.columnHeader23, Me.columnHeader24})
        Me.lvTransactions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvTransactions.FullRowSelect = True
        Me.lvTransactions.GridLines = True
        Me.lvTransactions.HideSelection = False
        Me.lvTransactions.Location = New System.Drawing.Point(8, 16)
        Me.lvTransactions.MultiSelect = False
        Me.lvTransactions.Name = "lvTransactions"
        Me.lvTransactions.Size = New System.Drawing.Size(856, 112)
        Me.lvTransactions.TabIndex = 65
        Me.lvTransactions.View = System.Windows.Forms.View.Details
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(648, 8)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(128, 23)
        Me.lblUsername.TabIndex = 66
        Me.lblUsername.Text = "label2"
        '
        'btnGWLogOnOff
        '
        Me.btnGWLogOnOff.Location = New System.Drawing.Point(560, 4)
        Me.btnGWLogOnOff.Name = "btnGWLogOnOff"
        Me.btnGWLogOnOff.TabIndex = 65
        Me.btnGWLogOnOff.Text = "Log In"
        '
        'chbIncludeTransactions
        '
        Me.chbIncludeTransactions.Checked = True
        Me.chbIncludeTransactions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbIncludeTransactions.Location = New System.Drawing.Point(16, 216)
        Me.chbIncludeTransactions.Name = "chbIncludeTransactions"
        Me.chbIncludeTransactions.TabIndex = 71
        Me.chbIncludeTransactions.Text = "Transactions"
        '
        'frmOrderProperties
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1186, 767)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.btnGWLogOnOff)
        Me.Controls.Add(Me.groupBox14)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblGWConnection)
        Me.Controls.Add(Me.lblDataConnection)
        Me.Controls.Add(Me.llWeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmOrderProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Properties"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.gbOrders.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.groupBox14.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
