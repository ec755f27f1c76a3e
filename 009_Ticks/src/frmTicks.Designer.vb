Partial Class frmTicks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblDataConnection As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTicks As System.Windows.Forms.ComboBox
    Friend WithEvents lblRPSymbol As System.Windows.Forms.Label
    Friend WithEvents lblRPType As System.Windows.Forms.Label
    Friend WithEvents lblRPRangeEnd As System.Windows.Forms.Label
    Friend WithEvents lblRPRangeStart As System.Windows.Forms.Label
    Friend WithEvents lblRPSessionsFilter As System.Windows.Forms.Label
    Friend WithEvents lblOEnd As System.Windows.Forms.Label
    Friend WithEvents lblOStart As System.Windows.Forms.Label
    Friend WithEvents EmptyColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvTicks As System.Windows.Forms.ListView
    Friend WithEvents Index As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timestamp As System.Windows.Forms.ColumnHeader
    Friend WithEvents Price As System.Windows.Forms.ColumnHeader
    Friend WithEvents Volume As System.Windows.Forms.ColumnHeader
    Friend WithEvents PriceType As System.Windows.Forms.ColumnHeader
    Friend WithEvents CorrectionType As System.Windows.Forms.ColumnHeader
    Friend WithEvents SalesConditionLabel As System.Windows.Forms.ColumnHeader
    Friend WithEvents SalesConditionCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContributorId As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContributorIdCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents MarketState As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtTagName As System.Windows.Forms.TextBox
    Friend WithEvents txtTagValue As System.Windows.Forms.TextBox
    Friend WithEvents btnRequest As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbIndexInterval As System.Windows.Forms.GroupBox
    Friend WithEvents gbTimeInterval As System.Windows.Forms.GroupBox
    Friend WithEvents dtpStartRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents optTimeInterval As System.Windows.Forms.RadioButton
    Friend WithEvents optIndexInterval As System.Windows.Forms.RadioButton
    Friend WithEvents lvShownTicks As System.Windows.Forms.ListView
    Friend WithEvents nudEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpEndRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lblRPTicksFilter As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDataConnection = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.llWeb = New System.Windows.Forms.LinkLabel()
        Me.cmbTicks = New System.Windows.Forms.ComboBox()
        Me.btnRequest = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblRPRangeEnd = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblRPSessionsFilter = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblRPRangeStart = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblRPType = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblRPSymbol = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTagValue = New System.Windows.Forms.TextBox()
        Me.txtTagName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblOEnd = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblOStart = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lvTicks = New System.Windows.Forms.ListView()
        Me.EmptyColumn = New System.Windows.Forms.ColumnHeader()
        Me.Index = New System.Windows.Forms.ColumnHeader()
        Me.Timestamp = New System.Windows.Forms.ColumnHeader()
        Me.Price = New System.Windows.Forms.ColumnHeader()
        Me.Volume = New System.Windows.Forms.ColumnHeader()
        Me.PriceType = New System.Windows.Forms.ColumnHeader()
        Me.CorrectionType = New System.Windows.Forms.ColumnHeader()
        Me.SalesConditionLabel = New System.Windows.Forms.ColumnHeader()
        Me.SalesConditionCode = New System.Windows.Forms.ColumnHeader()
        Me.ContributorId = New System.Windows.Forms.ColumnHeader()
        Me.ContributorIdCode = New System.Windows.Forms.ColumnHeader()
        Me.MarketState = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.gbTimeInterval = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpEndRange = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpStartRange = New System.Windows.Forms.DateTimePicker()
        Me.gbIndexInterval = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudEnd = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudStart = New System.Windows.Forms.NumericUpDown()
        Me.optTimeInterval = New System.Windows.Forms.RadioButton()
        Me.optIndexInterval = New System.Windows.Forms.RadioButton()
        Me.lvShownTicks = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblRPTicksFilter = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbTimeInterval.SuspendLayout()
        Me.gbIndexInterval.SuspendLayout()
        CType(Me.nudEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDataConnection
        '
        Me.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataConnection.Location = New System.Drawing.Point(8, 8)
        Me.lblDataConnection.Name = "lblDataConnection"
        Me.lblDataConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblDataConnection.TabIndex = 24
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
        Me.llWeb.TabIndex = 25
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx"
        Me.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTicks
        '
        Me.cmbTicks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTicks.Location = New System.Drawing.Point(24, 56)
        Me.cmbTicks.Name = "cmbTicks"
        Me.cmbTicks.Size = New System.Drawing.Size(488, 24)
        Me.cmbTicks.TabIndex = 0
        '
        'btnRequest
        '
        Me.btnRequest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRequest.Location = New System.Drawing.Point(24, 88)
        Me.btnRequest.Name = "btnRequest"
        Me.btnRequest.Size = New System.Drawing.Size(104, 40)
        Me.btnRequest.TabIndex = 1
        Me.btnRequest.Text = "Request"
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(144, 88)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(104, 40)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "Remove"
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Enabled = False
        Me.btnRemoveAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRemoveAll.Location = New System.Drawing.Point(264, 88)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(104, 40)
        Me.btnRemoveAll.TabIndex = 3
        Me.btnRemoveAll.Text = "Remove All"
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRPTicksFilter)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lblRPRangeEnd)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblRPSessionsFilter)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblRPRangeStart)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblRPType)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblRPSymbol)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(536, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 152)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Request Parameters"
        '
        'lblRPRangeEnd
        '
        Me.lblRPRangeEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPRangeEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPRangeEnd.Location = New System.Drawing.Point(360, 88)
        Me.lblRPRangeEnd.Name = "lblRPRangeEnd"
        Me.lblRPRangeEnd.Size = New System.Drawing.Size(128, 24)
        Me.lblRPRangeEnd.TabIndex = 41
        Me.lblRPRangeEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(264, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 24)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Range End :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPSessionsFilter
        '
        Me.lblRPSessionsFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPSessionsFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPSessionsFilter.Location = New System.Drawing.Point(128, 120)
        Me.lblRPSessionsFilter.Name = "lblRPSessionsFilter"
        Me.lblRPSessionsFilter.Size = New System.Drawing.Size(120, 24)
        Me.lblRPSessionsFilter.TabIndex = 39
        Me.lblRPSessionsFilter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 24)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Sessions Filter :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPRangeStart
        '
        Me.lblRPRangeStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPRangeStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPRangeStart.Location = New System.Drawing.Point(128, 88)
        Me.lblRPRangeStart.Name = "lblRPRangeStart"
        Me.lblRPRangeStart.Size = New System.Drawing.Size(120, 24)
        Me.lblRPRangeStart.TabIndex = 37
        Me.lblRPRangeStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 24)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Range Start :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPType
        '
        Me.lblRPType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPType.Location = New System.Drawing.Point(128, 56)
        Me.lblRPType.Name = "lblRPType"
        Me.lblRPType.Size = New System.Drawing.Size(120, 24)
        Me.lblRPType.TabIndex = 35
        Me.lblRPType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(64, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 24)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Type :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPSymbol
        '
        Me.lblRPSymbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPSymbol.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPSymbol.Location = New System.Drawing.Point(128, 24)
        Me.lblRPSymbol.Name = "lblRPSymbol"
        Me.lblRPSymbol.Size = New System.Drawing.Size(120, 24)
        Me.lblRPSymbol.TabIndex = 33
        Me.lblRPSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Symbol :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(-96, 208)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1272, 1)
        Me.PictureBox2.TabIndex = 33
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(-96, 288)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(1272, 3)
        Me.PictureBox3.TabIndex = 34
        Me.PictureBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtTagValue)
        Me.GroupBox2.Controls.Add(Me.txtTagName)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 217)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(504, 59)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tags"
        '
        'txtTagValue
        '
        Me.txtTagValue.Location = New System.Drawing.Point(352, 24)
        Me.txtTagValue.Name = "txtTagValue"
        Me.txtTagValue.Size = New System.Drawing.Size(144, 25)
        Me.txtTagValue.TabIndex = 1
        Me.txtTagValue.Text = ""
        '
        'txtTagName
        '
        Me.txtTagName.Location = New System.Drawing.Point(72, 24)
        Me.txtTagName.Name = "txtTagName"
        Me.txtTagName.Size = New System.Drawing.Size(144, 25)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblOEnd)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.lblOStart)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(536, 216)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(504, 59)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output Parameters"
        '
        'lblOEnd
        '
        Me.lblOEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblOEnd.Location = New System.Drawing.Point(360, 24)
        Me.lblOEnd.Name = "lblOEnd"
        Me.lblOEnd.Size = New System.Drawing.Size(128, 24)
        Me.lblOEnd.TabIndex = 41
        Me.lblOEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(280, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 24)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "End :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOStart
        '
        Me.lblOStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblOStart.Location = New System.Drawing.Point(128, 24)
        Me.lblOStart.Name = "lblOStart"
        Me.lblOStart.Size = New System.Drawing.Size(120, 24)
        Me.lblOStart.TabIndex = 37
        Me.lblOStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(40, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 24)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Start :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lvTicks)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 296)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1032, 224)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Last 100 Ticks"
        '
        'lvTicks
        '
        Me.lvTicks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.EmptyColumn, Me.Index, Me.Timestamp, Me.Price, Me.Volume, Me.PriceType, Me.CorrectionType, Me.SalesConditionLabel, Me.SalesConditionCode, Me.ContributorId, Me.ContributorIdCode, Me.MarketState})
        Me.lvTicks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvTicks.FullRowSelect = True
        Me.lvTicks.GridLines = True
        Me.lvTicks.Location = New System.Drawing.Point(8, 24)
        Me.lvTicks.MultiSelect = False
        Me.lvTicks.Name = "lvTicks"
        Me.lvTicks.Size = New System.Drawing.Size(1016, 192)
        Me.lvTicks.TabIndex = 0
        Me.lvTicks.View = System.Windows.Forms.View.Details
        '
        'EmptyColumn
        '
        Me.EmptyColumn.Text = ""
        Me.EmptyColumn.Width = 0
        '
        'Index
        '
        Me.Index.Text = "Index"
        Me.Index.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Index.Width = 49
        '
        'Timestamp
        '
        Me.Timestamp.Text = "Timestamp"
        Me.Timestamp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Timestamp.Width = 162
        '
        'Price
        '
        Me.Price.Text = "Price"
        Me.Price.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Price.Width = 63
        '
        'Volume
        '
        Me.Volume.Text = "Volume"
        Me.Volume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Volume.Width = 56
        '
        'PriceType
        '
        Me.PriceType.Text = "Type"
        Me.PriceType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PriceType.Width = 62
        '
        'CorrectionType
        '
        Me.CorrectionType.Text = "CorrectionType"
        Me.CorrectionType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CorrectionType.Width = 101
        '
        'SalesConditionLabel
        '
        Me.SalesConditionLabel.Text = "SalesConditionLabel"
        Me.SalesConditionLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SalesConditionLabel.Width = 130
        '
        'SalesConditionCode
        '
        Me.SalesConditionCode.Text = "SalesConditionCode"
        Me.SalesConditionCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SalesConditionCode.Width = 129
        '
        'ContributorId
        '
        Me.ContributorId.Text = "ContributorId"
        Me.ContributorId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ContributorId.Width = 86
        '
        'ContributorIdCode
        '
        Me.ContributorIdCode.Text = "ContributorIdCode"
        Me.ContributorIdCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ContributorIdCode.Width = 118
        '
        'MarketState
        '
        Me.MarketState.Text = "MarketState"
        Me.MarketState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarketState.Width = 87
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnShow)
        Me.GroupBox5.Controls.Add(Me.gbTimeInterval)
        Me.GroupBox5.Controls.Add(Me.gbIndexInterval)
        Me.GroupBox5.Controls.Add(Me.optTimeInterval)
        Me.GroupBox5.Controls.Add(Me.optIndexInterval)
        Me.GroupBox5.Controls.Add(Me.lvShownTicks)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(8, 528)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1032, 288)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ticks Filtered by Index or Time Interval"
        '
        'btnShow
        '
        Me.btnShow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnShow.Location = New System.Drawing.Point(760, 48)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(96, 24)
        Me.btnShow.TabIndex = 4
        Me.btnShow.Text = "Show"
        '
        'gbTimeInterval
        '
        Me.gbTimeInterval.Controls.Add(Me.Label7)
        Me.gbTimeInterval.Controls.Add(Me.dtpEndRange)
        Me.gbTimeInterval.Controls.Add(Me.Label5)
        Me.gbTimeInterval.Controls.Add(Me.dtpStartRange)
        Me.gbTimeInterval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbTimeInterval.Location = New System.Drawing.Point(352, 16)
        Me.gbTimeInterval.Name = "gbTimeInterval"
        Me.gbTimeInterval.Size = New System.Drawing.Size(400, 56)
        Me.gbTimeInterval.TabIndex = 2
        Me.gbTimeInterval.TabStop = False
        Me.gbTimeInterval.Text = "Time Interval"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(200, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 24)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "End: "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpEndRange
        '
        Me.dtpEndRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpEndRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpEndRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndRange.Location = New System.Drawing.Point(256, 24)
        Me.dtpEndRange.Name = "dtpEndRange"
        Me.dtpEndRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpEndRange.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 24)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "Start: "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpStartRange
        '
        Me.dtpStartRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpStartRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpStartRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartRange.Location = New System.Drawing.Point(64, 24)
        Me.dtpStartRange.Name = "dtpStartRange"
        Me.dtpStartRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpStartRange.TabIndex = 0
        '
        'gbIndexInterval
        '
        Me.gbIndexInterval.Controls.Add(Me.Label3)
        Me.gbIndexInterval.Controls.Add(Me.nudEnd)
        Me.gbIndexInterval.Controls.Add(Me.Label2)
        Me.gbIndexInterval.Controls.Add(Me.nudStart)
        Me.gbIndexInterval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbIndexInterval.Location = New System.Drawing.Point(352, 16)
        Me.gbIndexInterval.Name = "gbIndexInterval"
        Me.gbIndexInterval.Size = New System.Drawing.Size(400, 56)
        Me.gbIndexInterval.TabIndex = 3
        Me.gbIndexInterval.TabStop = False
        Me.gbIndexInterval.Text = "Index Interval"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(200, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 24)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "End: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudEnd
        '
        Me.nudEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudEnd.Location = New System.Drawing.Point(256, 24)
        Me.nudEnd.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEnd.Name = "nudEnd"
        Me.nudEnd.Size = New System.Drawing.Size(128, 22)
        Me.nudEnd.TabIndex = 1
        Me.nudEnd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Start: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudStart
        '
        Me.nudStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudStart.Location = New System.Drawing.Point(64, 24)
        Me.nudStart.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStart.Name = "nudStart"
        Me.nudStart.Size = New System.Drawing.Size(128, 22)
        Me.nudStart.TabIndex = 0
        Me.nudStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optTimeInterval
        '
        Me.optTimeInterval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optTimeInterval.Location = New System.Drawing.Point(200, 48)
        Me.optTimeInterval.Name = "optTimeInterval"
        Me.optTimeInterval.Size = New System.Drawing.Size(168, 24)
        Me.optTimeInterval.TabIndex = 1
        Me.optTimeInterval.TabStop = True
        Me.optTimeInterval.Text = "Show by Time Interval"
        '
        'optIndexInterval
        '
        Me.optIndexInterval.Checked = True
        Me.optIndexInterval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optIndexInterval.Location = New System.Drawing.Point(200, 24)
        Me.optIndexInterval.Name = "optIndexInterval"
        Me.optIndexInterval.Size = New System.Drawing.Size(168, 24)
        Me.optIndexInterval.TabIndex = 0
        Me.optIndexInterval.TabStop = True
        Me.optIndexInterval.Text = "Show by Index Interval"
        '
        'lvShownTicks
        '
        Me.lvShownTicks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvShownTicks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvShownTicks.FullRowSelect = True
        Me.lvShownTicks.GridLines = True
        Me.lvShownTicks.Location = New System.Drawing.Point(8, 80)
        Me.lvShownTicks.MultiSelect = False
        Me.lvShownTicks.Name = "lvShownTicks"
        Me.lvShownTicks.Size = New System.Drawing.Size(1016, 200)
        Me.lvShownTicks.TabIndex = 5
        Me.lvShownTicks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Index"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 49
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Timestamp"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 162
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Price"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 63
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Volume"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 56
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Type"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 62
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "CorrectionType"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 101
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "SalesConditionLabel"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 130
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "SalesConditionCode"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 129
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ContributorId"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 86
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ContributorIdCode"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 118
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "MarketState"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 87
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblStatus)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox6.Location = New System.Drawing.Point(376, 80)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox6.TabIndex = 45
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Status"
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(24, 136)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(488, 64)
        Me.lblError.TabIndex = 46
        '
        'lblRPTicksFilter
        '
        Me.lblRPTicksFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRPTicksFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRPTicksFilter.Location = New System.Drawing.Point(360, 120)
        Me.lblRPTicksFilter.Name = "lblRPTicksFilter"
        Me.lblRPTicksFilter.Size = New System.Drawing.Size(120, 24)
        Me.lblRPTicksFilter.TabIndex = 43
        Me.lblRPTicksFilter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(264, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 24)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Ticks Filter :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmTicks
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1048, 824)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnRemoveAll)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnRequest)
        Me.Controls.Add(Me.cmbTicks)
        Me.Controls.Add(Me.lblDataConnection)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.llWeb)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmTicks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ticks"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.gbTimeInterval.ResumeLayout(False)
        Me.gbIndexInterval.ResumeLayout(False)
        CType(Me.nudEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
