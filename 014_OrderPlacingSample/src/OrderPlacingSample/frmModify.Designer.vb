Namespace OrderPlacingSample.OrderPlacingSample
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModify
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
    Friend WithEvents grbOrderProperties As System.Windows.Forms.GroupBox
    Friend WithEvents nudQuantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents vsbStopPrice As System.Windows.Forms.VScrollBar
    Friend WithEvents txtStopPrice As System.Windows.Forms.TextBox
    Friend WithEvents vsbLimitPrice As System.Windows.Forms.VScrollBar
    Friend WithEvents txtLimitPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblLimitPrice As System.Windows.Forms.Label
    Friend WithEvents lblStopPrice As System.Windows.Forms.Label
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grbOrderProperties = New System.Windows.Forms.GroupBox
        Me.nudQuantity = New System.Windows.Forms.NumericUpDown
        Me.vsbStopPrice = New System.Windows.Forms.VScrollBar
        Me.txtStopPrice = New System.Windows.Forms.TextBox
        Me.vsbLimitPrice = New System.Windows.Forms.VScrollBar
        Me.txtLimitPrice = New System.Windows.Forms.TextBox
        Me.lblLimitPrice = New System.Windows.Forms.Label
        Me.lblStopPrice = New System.Windows.Forms.Label
        Me.lblQuantity = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grbOrderProperties.SuspendLayout()
        CType(Me.nudQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbOrderProperties
        '
        Me.grbOrderProperties.Controls.Add(Me.nudQuantity)
        Me.grbOrderProperties.Controls.Add(Me.vsbStopPrice)
        Me.grbOrderProperties.Controls.Add(Me.txtStopPrice)
        Me.grbOrderProperties.Controls.Add(Me.vsbLimitPrice)
        Me.grbOrderProperties.Controls.Add(Me.txtLimitPrice)
        Me.grbOrderProperties.Controls.Add(Me.lblLimitPrice)
        Me.grbOrderProperties.Controls.Add(Me.lblStopPrice)
        Me.grbOrderProperties.Controls.Add(Me.lblQuantity)
        Me.grbOrderProperties.Location = New System.Drawing.Point(8, 7)
        Me.grbOrderProperties.Name = "grbOrderProperties"
        Me.grbOrderProperties.Size = New System.Drawing.Size(240, 120)
        Me.grbOrderProperties.TabIndex = 46
        Me.grbOrderProperties.TabStop = False
        Me.grbOrderProperties.Text = "Order Properties"
        '
        'nudQuantity
        '
        Me.nudQuantity.Location = New System.Drawing.Point(16, 88)
        Me.nudQuantity.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudQuantity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQuantity.Name = "nudQuantity"
        Me.nudQuantity.ReadOnly = True
        Me.nudQuantity.Size = New System.Drawing.Size(104, 20)
        Me.nudQuantity.TabIndex = 17
        Me.nudQuantity.ThousandsSeparator = True
        Me.nudQuantity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'vsbStopPrice
        '
        Me.vsbStopPrice.Location = New System.Drawing.Point(216, 41)
        Me.vsbStopPrice.Maximum = 100000000
        Me.vsbStopPrice.Minimum = -100000000
        Me.vsbStopPrice.Name = "vsbStopPrice"
        Me.vsbStopPrice.Size = New System.Drawing.Size(16, 18)
        Me.vsbStopPrice.TabIndex = 41
        '
        'txtStopPrice
        '
        Me.txtStopPrice.Location = New System.Drawing.Point(128, 40)
        Me.txtStopPrice.Name = "txtStopPrice"
        Me.txtStopPrice.ReadOnly = True
        Me.txtStopPrice.Size = New System.Drawing.Size(104, 20)
        Me.txtStopPrice.TabIndex = 40
        Me.txtStopPrice.Text = "N/A"
        '
        'vsbLimitPrice
        '
        Me.vsbLimitPrice.LargeChange = 1
        Me.vsbLimitPrice.Location = New System.Drawing.Point(104, 41)
        Me.vsbLimitPrice.Maximum = 100000000
        Me.vsbLimitPrice.Minimum = -10000000
        Me.vsbLimitPrice.Name = "vsbLimitPrice"
        Me.vsbLimitPrice.Size = New System.Drawing.Size(16, 18)
        Me.vsbLimitPrice.TabIndex = 42
        '
        'txtLimitPrice
        '
        Me.txtLimitPrice.Location = New System.Drawing.Point(16, 40)
        Me.txtLimitPrice.Name = "txtLimitPrice"
        Me.txtLimitPrice.ReadOnly = True
        Me.txtLimitPrice.Size = New System.Drawing.Size(104, 20)
        Me.txtLimitPrice.TabIndex = 39
        Me.txtLimitPrice.Text = "N/A"
        '
        'lblLimitPrice
        '
        Me.lblLimitPrice.Location = New System.Drawing.Point(16, 24)
        Me.lblLimitPrice.Name = "lblLimitPrice"
        Me.lblLimitPrice.Size = New System.Drawing.Size(88, 16)
        Me.lblLimitPrice.TabIndex = 38
        Me.lblLimitPrice.Text = "Limit Price"
        '
        'lblStopPrice
        '
        Me.lblStopPrice.Location = New System.Drawing.Point(128, 24)
        Me.lblStopPrice.Name = "lblStopPrice"
        Me.lblStopPrice.Size = New System.Drawing.Size(88, 16)
        Me.lblStopPrice.TabIndex = 37
        Me.lblStopPrice.Text = "Stop Price"
        '
        'lblQuantity
        '
        Me.lblQuantity.Location = New System.Drawing.Point(16, 72)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(88, 16)
        Me.lblQuantity.TabIndex = 37
        Me.lblQuantity.Text = "Quantity"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(96, 135)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 44
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(176, 135)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 45
        Me.btnCancel.Text = "Cancel"
        '
        'frmModify
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(256, 165)
        Me.Controls.Add(Me.grbOrderProperties)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModify"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modify Order"
        Me.grbOrderProperties.ResumeLayout(False)
        CType(Me.nudQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
