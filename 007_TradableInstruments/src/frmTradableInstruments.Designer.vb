<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTradableInstruments
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.lblDataConnection = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.llWeb = New System.Windows.Forms.LinkLabel
        Me.lblGWConnection = New System.Windows.Forms.Label
        Me.lstAccounts = New System.Windows.Forms.CheckedListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstCommodities = New System.Windows.Forms.ListBox
        Me.btnUnSelectAll = New System.Windows.Forms.Button
        Me.btnGetCommodities = New System.Windows.Forms.Button
        Me.btnRemoveAll = New System.Windows.Forms.Button
        Me.btnRemoveSymbol = New System.Windows.Forms.Button
        Me.btnGetResolution = New System.Windows.Forms.Button
        Me.lstFullNames = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.chkTreasuries = New System.Windows.Forms.CheckBox
        Me.chkFutures = New System.Windows.Forms.CheckBox
        Me.chkCallOptions = New System.Windows.Forms.CheckBox
        Me.chkPutOptions = New System.Windows.Forms.CheckBox
        Me.cbTradablesOnly = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectAll.Enabled = False
        Me.btnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(24, 528)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(96, 25)
        Me.btnSelectAll.TabIndex = 18
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'lblDataConnection
        '
        Me.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataConnection.Location = New System.Drawing.Point(312, 8)
        Me.lblDataConnection.Name = "lblDataConnection"
        Me.lblDataConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblDataConnection.TabIndex = 17
        Me.lblDataConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(0, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1272, 4)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 21)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Accounts"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llWeb
        '
        Me.llWeb.BackColor = System.Drawing.SystemColors.Control
        Me.llWeb.LinkArea = New System.Windows.Forms.LinkArea(0, 28)
        Me.llWeb.Location = New System.Drawing.Point(568, 8)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(216, 16)
        Me.llWeb.TabIndex = 22
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "QUAREVIA API Documentation Online"
        Me.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGWConnection
        '
        Me.lblGWConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGWConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblGWConnection.Location = New System.Drawing.Point(16, 8)
        Me.lblGWConnection.Name = "lblGWConnection"
        Me.lblGWConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblGWConnection.TabIndex = 28
        Me.lblGWConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstAccounts
        '
        Me.lstAccounts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAccounts.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstAccounts.Location = New System.Drawing.Point(16, 80)
        Me.lstAccounts.Name = "lstAccounts"
        Me.lstAccounts.Size = New System.Drawing.Size(216, 437)
        Me.lstAccounts.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(256, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 21)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Tradable Symbols"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstCommodities
        '
        Me.lstCommodities.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCommodities.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstCommodities.ItemHeight = 14
        Me.lstCommodities.Location = New System.Drawing.Point(248, 80)
        Me.lstCommodities.Name = "lstCommodities"
        Me.lstCommodities.Size = New System.Drawing.Size(152, 436)
        Me.lstCommodities.TabIndex = 31
        '
        'btnUnSelectAll
        '
        Me.btnUnSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnSelectAll.Enabled = False
        Me.btnUnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnSelectAll.Location = New System.Drawing.Point(128, 528)
        Me.btnUnSelectAll.Name = "btnUnSelectAll"
        Me.btnUnSelectAll.Size = New System.Drawing.Size(96, 25)
        Me.btnUnSelectAll.TabIndex = 32
        Me.btnUnSelectAll.Text = "UnSelect All"
        Me.btnUnSelectAll.UseVisualStyleBackColor = False
        '
        'btnGetCommodities
        '
        Me.btnGetCommodities.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetCommodities.Enabled = False
        Me.btnGetCommodities.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetCommodities.Location = New System.Drawing.Point(128, 48)
        Me.btnGetCommodities.Name = "btnGetCommodities"
        Me.btnGetCommodities.Size = New System.Drawing.Size(104, 25)
        Me.btnGetCommodities.TabIndex = 33
        Me.btnGetCommodities.Text = "Get Symbols"
        Me.btnGetCommodities.UseVisualStyleBackColor = False
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveAll.Enabled = False
        Me.btnRemoveAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveAll.Location = New System.Drawing.Point(680, 528)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(96, 25)
        Me.btnRemoveAll.TabIndex = 36
        Me.btnRemoveAll.Text = "Remove All"
        Me.btnRemoveAll.UseVisualStyleBackColor = False
        '
        'btnRemoveSymbol
        '
        Me.btnRemoveSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveSymbol.Enabled = False
        Me.btnRemoveSymbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveSymbol.Location = New System.Drawing.Point(568, 528)
        Me.btnRemoveSymbol.Name = "btnRemoveSymbol"
        Me.btnRemoveSymbol.Size = New System.Drawing.Size(104, 25)
        Me.btnRemoveSymbol.TabIndex = 35
        Me.btnRemoveSymbol.Text = "Remove Symbol"
        Me.btnRemoveSymbol.UseVisualStyleBackColor = False
        '
        'btnGetResolution
        '
        Me.btnGetResolution.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetResolution.Enabled = False
        Me.btnGetResolution.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetResolution.Location = New System.Drawing.Point(424, 164)
        Me.btnGetResolution.Name = "btnGetResolution"
        Me.btnGetResolution.Size = New System.Drawing.Size(112, 25)
        Me.btnGetResolution.TabIndex = 34
        Me.btnGetResolution.Text = "Get Fullnames"
        Me.btnGetResolution.UseVisualStyleBackColor = False
        '
        'lstFullNames
        '
        Me.lstFullNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFullNames.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstFullNames.ItemHeight = 14
        Me.lstFullNames.Location = New System.Drawing.Point(560, 80)
        Me.lstFullNames.Name = "lstFullNames"
        Me.lstFullNames.Size = New System.Drawing.Size(224, 436)
        Me.lstFullNames.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(560, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 21)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Symbol Resolution"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSymbol
        '
        Me.txtSymbol.Enabled = False
        Me.txtSymbol.Location = New System.Drawing.Point(416, 104)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(128, 20)
        Me.txtSymbol.TabIndex = 39
        Me.txtSymbol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(416, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 21)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Symbol :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAll
        '
        Me.chkAll.Location = New System.Drawing.Point(8, -5)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(39, 24)
        Me.chkAll.TabIndex = 42
        Me.chkAll.Text = "All"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkOther)
        Me.GroupBox2.Controls.Add(Me.chkAll)
        Me.GroupBox2.Controls.Add(Me.chkTreasuries)
        Me.GroupBox2.Controls.Add(Me.chkFutures)
        Me.GroupBox2.Controls.Add(Me.chkCallOptions)
        Me.GroupBox2.Controls.Add(Me.chkPutOptions)
        Me.GroupBox2.Location = New System.Drawing.Point(416, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(128, 144)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        '
        'chkOther
        '
        Me.chkOther.Location = New System.Drawing.Point(16, 112)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(96, 24)
        Me.chkOther.TabIndex = 7
        Me.chkOther.Text = "Other"
        '
        'chkTreasuries
        '
        Me.chkTreasuries.Location = New System.Drawing.Point(16, 88)
        Me.chkTreasuries.Name = "chkTreasuries"
        Me.chkTreasuries.Size = New System.Drawing.Size(96, 24)
        Me.chkTreasuries.TabIndex = 6
        Me.chkTreasuries.Text = "Fixed Income"
        '
        'chkFutures
        '
        Me.chkFutures.Location = New System.Drawing.Point(16, 16)
        Me.chkFutures.Name = "chkFutures"
        Me.chkFutures.Size = New System.Drawing.Size(96, 24)
        Me.chkFutures.TabIndex = 4
        Me.chkFutures.Text = "Futures"
        '
        'chkCallOptions
        '
        Me.chkCallOptions.Location = New System.Drawing.Point(16, 64)
        Me.chkCallOptions.Name = "chkCallOptions"
        Me.chkCallOptions.Size = New System.Drawing.Size(96, 24)
        Me.chkCallOptions.TabIndex = 3
        Me.chkCallOptions.Text = "Call Options"
        '
        'chkPutOptions
        '
        Me.chkPutOptions.Location = New System.Drawing.Point(16, 40)
        Me.chkPutOptions.Name = "chkPutOptions"
        Me.chkPutOptions.Size = New System.Drawing.Size(96, 24)
        Me.chkPutOptions.TabIndex = 4
        Me.chkPutOptions.Text = "Put Options"
        '
        'cbTradablesOnly
        '
        Me.cbTradablesOnly.Checked = True
        Me.cbTradablesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTradablesOnly.Location = New System.Drawing.Point(424, 137)
        Me.cbTradablesOnly.Name = "cbTradablesOnly"
        Me.cbTradablesOnly.Size = New System.Drawing.Size(112, 16)
        Me.cbTradablesOnly.TabIndex = 45
        Me.cbTradablesOnly.Text = "Only Tradables"
        '
        'frmTradableInstruments
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(802, 565)
        Me.Controls.Add(Me.cbTradablesOnly)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtSymbol)
        Me.Controls.Add(Me.lblDataConnection)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lstFullNames)
        Me.Controls.Add(Me.btnRemoveAll)
        Me.Controls.Add(Me.btnRemoveSymbol)
        Me.Controls.Add(Me.btnGetResolution)
        Me.Controls.Add(Me.btnGetCommodities)
        Me.Controls.Add(Me.btnUnSelectAll)
        Me.Controls.Add(Me.lstCommodities)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstAccounts)
        Me.Controls.Add(Me.lblGWConnection)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.llWeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmTradableInstruments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VB Tradable Symbols"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents lblDataConnection As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblGWConnection As System.Windows.Forms.Label
    Friend WithEvents lstAccounts As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstCommodities As System.Windows.Forms.ListBox
    Friend WithEvents btnUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnGetCommodities As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSymbol As System.Windows.Forms.Button
    Friend WithEvents btnGetResolution As System.Windows.Forms.Button
    Friend WithEvents lstFullNames As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkTreasuries As System.Windows.Forms.CheckBox
    Friend WithEvents chkFutures As System.Windows.Forms.CheckBox
    Friend WithEvents chkCallOptions As System.Windows.Forms.CheckBox
    Friend WithEvents cbTradablesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkPutOptions As System.Windows.Forms.CheckBox
End Class
