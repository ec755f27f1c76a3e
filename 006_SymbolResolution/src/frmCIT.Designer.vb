Partial Class frmCIT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllOptions As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCallOptions As System.Windows.Forms.CheckBox
    Friend WithEvents chkPutOptions As System.Windows.Forms.CheckBox
    Friend WithEvents chkFutures As System.Windows.Forms.CheckBox
    Friend WithEvents chkStocks As System.Windows.Forms.CheckBox
    Friend WithEvents chkTreasuries As System.Windows.Forms.CheckBox
    Friend WithEvents chkTradable As System.Windows.Forms.CheckBox
    Friend WithEvents btnGetResolution As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkOther As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkTradable = New System.Windows.Forms.CheckBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.chkTreasuries = New System.Windows.Forms.CheckBox
        Me.chkStocks = New System.Windows.Forms.CheckBox
        Me.chkFutures = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkPutOptions = New System.Windows.Forms.CheckBox
        Me.chkCallOptions = New System.Windows.Forms.CheckBox
        Me.chkAllOptions = New System.Windows.Forms.CheckBox
        Me.btnGetResolution = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTradable)
        Me.GroupBox1.Controls.Add(Me.chkAll)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 248)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkTradable
        '
        Me.chkTradable.Location = New System.Drawing.Point(192, 216)
        Me.chkTradable.Name = "chkTradable"
        Me.chkTradable.Size = New System.Drawing.Size(96, 24)
        Me.chkTradable.TabIndex = 7
        Me.chkTradable.Text = "Only Tradable"
        '
        'chkAll
        '
        Me.chkAll.Location = New System.Drawing.Point(8, 16)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.TabIndex = 1
        Me.chkAll.Text = "All"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkOther)
        Me.GroupBox2.Controls.Add(Me.chkTreasuries)
        Me.GroupBox2.Controls.Add(Me.chkStocks)
        Me.GroupBox2.Controls.Add(Me.chkFutures)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.chkAllOptions)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 200)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'chkOther
        '
        Me.chkOther.Location = New System.Drawing.Point(8, 168)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(160, 24)
        Me.chkOther.TabIndex = 7
        Me.chkOther.Text = "Other"
        '
        'chkTreasuries
        '
        Me.chkTreasuries.Location = New System.Drawing.Point(8, 144)
        Me.chkTreasuries.Name = "chkTreasuries"
        Me.chkTreasuries.Size = New System.Drawing.Size(160, 24)
        Me.chkTreasuries.TabIndex = 6
        Me.chkTreasuries.Text = "Treasuries"
        '
        'chkStocks
        '
        Me.chkStocks.Location = New System.Drawing.Point(8, 120)
        Me.chkStocks.Name = "chkStocks"
        Me.chkStocks.Size = New System.Drawing.Size(160, 24)
        Me.chkStocks.TabIndex = 5
        Me.chkStocks.Text = "Stocks"
        '
        'chkFutures
        '
        Me.chkFutures.Location = New System.Drawing.Point(8, 96)
        Me.chkFutures.Name = "chkFutures"
        Me.chkFutures.Size = New System.Drawing.Size(160, 24)
        Me.chkFutures.TabIndex = 4
        Me.chkFutures.Text = "Futures/Futures strategies"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkPutOptions)
        Me.GroupBox3.Controls.Add(Me.chkCallOptions)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(104, 64)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'chkPutOptions
        '
        Me.chkPutOptions.Location = New System.Drawing.Point(8, 32)
        Me.chkPutOptions.Name = "chkPutOptions"
        Me.chkPutOptions.Size = New System.Drawing.Size(88, 24)
        Me.chkPutOptions.TabIndex = 4
        Me.chkPutOptions.Text = "Put Options"
        '
        'chkCallOptions
        '
        Me.chkCallOptions.Location = New System.Drawing.Point(8, 8)
        Me.chkCallOptions.Name = "chkCallOptions"
        Me.chkCallOptions.Size = New System.Drawing.Size(88, 24)
        Me.chkCallOptions.TabIndex = 3
        Me.chkCallOptions.Text = "Call Options"
        '
        'chkAllOptions
        '
        Me.chkAllOptions.Location = New System.Drawing.Point(8, 8)
        Me.chkAllOptions.Name = "chkAllOptions"
        Me.chkAllOptions.TabIndex = 2
        Me.chkAllOptions.Text = "All Options"
        '
        'btnGetResolution
        '
        Me.btnGetResolution.Location = New System.Drawing.Point(104, 264)
        Me.btnGetResolution.Name = "btnGetResolution"
        Me.btnGetResolution.Size = New System.Drawing.Size(96, 24)
        Me.btnGetResolution.TabIndex = 1
        Me.btnGetResolution.Text = "Get Resolution"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(208, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmCIT
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(312, 295)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnGetResolution)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCIT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instrument Types"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
