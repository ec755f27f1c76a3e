<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSymbolResolution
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
        Me.txtCommodity = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectAll.Enabled = False
        Me.btnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(24, 536)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(96, 25)
        Me.btnSelectAll.TabIndex = 18
        Me.btnSelectAll.Text = "Select All"
        '
        'lblDataConnection
        '
        Me.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataConnection.Location = New System.Drawing.Point(16, 8)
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
        Me.PictureBox1.Size = New System.Drawing.Size(1272, 8)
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
        Me.Label1.Size = New System.Drawing.Size(216, 21)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Accounts"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llWeb
        '
        Me.llWeb.BackColor = System.Drawing.SystemColors.Control
        Me.llWeb.LinkArea = New System.Windows.Forms.LinkArea(18, 58)
        Me.llWeb.Location = New System.Drawing.Point(496, 8)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(408, 16)
        Me.llWeb.TabIndex = 22
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx"
        Me.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGWConnection
        '
        Me.lblGWConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGWConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblGWConnection.Location = New System.Drawing.Point(256, 8)
        Me.lblGWConnection.Name = "lblGWConnection"
        Me.lblGWConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblGWConnection.TabIndex = 28
        Me.lblGWConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstAccounts
        '
        Me.lstAccounts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAccounts.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstAccounts.Location = New System.Drawing.Point(16, 72)
        Me.lstAccounts.Name = "lstAccounts"
        Me.lstAccounts.Size = New System.Drawing.Size(216, 452)
        Me.lstAccounts.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(256, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 21)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Tradable Commodities"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstCommodities
        '
        Me.lstCommodities.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCommodities.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstCommodities.ItemHeight = 14
        Me.lstCommodities.Location = New System.Drawing.Point(256, 72)
        Me.lstCommodities.Name = "lstCommodities"
        Me.lstCommodities.Size = New System.Drawing.Size(216, 450)
        Me.lstCommodities.TabIndex = 31
        '
        'btnUnSelectAll
        '
        Me.btnUnSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnSelectAll.Enabled = False
        Me.btnUnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnSelectAll.Location = New System.Drawing.Point(128, 536)
        Me.btnUnSelectAll.Name = "btnUnSelectAll"
        Me.btnUnSelectAll.Size = New System.Drawing.Size(96, 25)
        Me.btnUnSelectAll.TabIndex = 32
        Me.btnUnSelectAll.Text = "UnSelect All"
        '
        'btnGetCommodities
        '
        Me.btnGetCommodities.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetCommodities.Enabled = False
        Me.btnGetCommodities.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetCommodities.Location = New System.Drawing.Point(40, 568)
        Me.btnGetCommodities.Name = "btnGetCommodities"
        Me.btnGetCommodities.Size = New System.Drawing.Size(168, 25)
        Me.btnGetCommodities.TabIndex = 33
        Me.btnGetCommodities.Text = "Get Commodities"
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveAll.Enabled = False
        Me.btnRemoveAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveAll.Location = New System.Drawing.Point(720, 568)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(120, 25)
        Me.btnRemoveAll.TabIndex = 36
        Me.btnRemoveAll.Text = "Remove All"
        '
        'btnRemoveSymbol
        '
        Me.btnRemoveSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveSymbol.Enabled = False
        Me.btnRemoveSymbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveSymbol.Location = New System.Drawing.Point(568, 568)
        Me.btnRemoveSymbol.Name = "btnRemoveSymbol"
        Me.btnRemoveSymbol.Size = New System.Drawing.Size(120, 25)
        Me.btnRemoveSymbol.TabIndex = 35
        Me.btnRemoveSymbol.Text = "Remove Symbol"
        '
        'btnGetResolution
        '
        Me.btnGetResolution.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetResolution.Enabled = False
        Me.btnGetResolution.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetResolution.Location = New System.Drawing.Point(280, 568)
        Me.btnGetResolution.Name = "btnGetResolution"
        Me.btnGetResolution.Size = New System.Drawing.Size(168, 25)
        Me.btnGetResolution.TabIndex = 34
        Me.btnGetResolution.Text = "Get Resolution"
        '
        'lstFullNames
        '
        Me.lstFullNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFullNames.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstFullNames.ItemHeight = 14
        Me.lstFullNames.Location = New System.Drawing.Point(496, 72)
        Me.lstFullNames.Name = "lstFullNames"
        Me.lstFullNames.Size = New System.Drawing.Size(416, 478)
        Me.lstFullNames.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(496, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(416, 21)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Symbol Resolution"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCommodity
        '
        Me.txtCommodity.Enabled = False
        Me.txtCommodity.Location = New System.Drawing.Point(328, 536)
        Me.txtCommodity.Name = "txtCommodity"
        Me.txtCommodity.Size = New System.Drawing.Size(136, 20)
        Me.txtCommodity.TabIndex = 39
        Me.txtCommodity.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(264, 536)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 21)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Symbol :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSymbolResolution
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(922, 599)
        Me.Controls.Add(Me.txtCommodity)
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
        Me.Name = "frmSymbolResolution"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Symbol Resolution"
        Me.ResumeLayout(False)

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
    Friend WithEvents txtCommodity As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
