Partial Class frmTicksRequestSettings
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optCurrentNotify As System.Windows.Forms.RadioButton
    Friend WithEvents optSinceTimeNotify As System.Windows.Forms.RadioButton
    Friend WithEvents optSinceTime As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeRange As System.Windows.Forms.RadioButton
    Friend WithEvents dtpEndRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSessionsFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTicksFilter As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optCurrentNotify = New System.Windows.Forms.RadioButton
        Me.optSinceTimeNotify = New System.Windows.Forms.RadioButton
        Me.optSinceTime = New System.Windows.Forms.RadioButton
        Me.optTimeRange = New System.Windows.Forms.RadioButton
        Me.dtpEndRange = New System.Windows.Forms.DateTimePicker
        Me.dtpStartRange = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSessionsFilter = New System.Windows.Forms.NumericUpDown
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbTicksFilter = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtSessionsFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Symbol :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.dtpEndRange)
        Me.GroupBox1.Controls.Add(Me.dtpStartRange)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 144)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ticks Request Range"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optCurrentNotify)
        Me.GroupBox3.Controls.Add(Me.optSinceTimeNotify)
        Me.GroupBox3.Controls.Add(Me.optSinceTime)
        Me.GroupBox3.Controls.Add(Me.optTimeRange)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(200, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 128)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Request Type"
        '
        'optCurrentNotify
        '
        Me.optCurrentNotify.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optCurrentNotify.Location = New System.Drawing.Point(8, 96)
        Me.optCurrentNotify.Name = "optCurrentNotify"
        Me.optCurrentNotify.Size = New System.Drawing.Size(128, 24)
        Me.optCurrentNotify.TabIndex = 3
        Me.optCurrentNotify.Text = "Current Notify"
        '
        'optSinceTimeNotify
        '
        Me.optSinceTimeNotify.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optSinceTimeNotify.Location = New System.Drawing.Point(8, 72)
        Me.optSinceTimeNotify.Name = "optSinceTimeNotify"
        Me.optSinceTimeNotify.Size = New System.Drawing.Size(128, 24)
        Me.optSinceTimeNotify.TabIndex = 2
        Me.optSinceTimeNotify.Text = "Since Time Notify"
        '
        'optSinceTime
        '
        Me.optSinceTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optSinceTime.Location = New System.Drawing.Point(8, 48)
        Me.optSinceTime.Name = "optSinceTime"
        Me.optSinceTime.Size = New System.Drawing.Size(128, 24)
        Me.optSinceTime.TabIndex = 1
        Me.optSinceTime.Text = "Since Time"
        '
        'optTimeRange
        '
        Me.optTimeRange.Checked = True
        Me.optTimeRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optTimeRange.Location = New System.Drawing.Point(8, 24)
        Me.optTimeRange.Name = "optTimeRange"
        Me.optTimeRange.Size = New System.Drawing.Size(128, 24)
        Me.optTimeRange.TabIndex = 0
        Me.optTimeRange.TabStop = True
        Me.optTimeRange.Text = "Time Range"
        '
        'dtpEndRange
        '
        Me.dtpEndRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpEndRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpEndRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndRange.Location = New System.Drawing.Point(48, 96)
        Me.dtpEndRange.Name = "dtpEndRange"
        Me.dtpEndRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpEndRange.TabIndex = 1
        '
        'dtpStartRange
        '
        Me.dtpStartRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpStartRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpStartRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartRange.Location = New System.Drawing.Point(48, 40)
        Me.dtpStartRange.Name = "dtpStartRange"
        Me.dtpStartRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpStartRange.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "End"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Start"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSessionsFilter)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 56)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sessions Filter"
        '
        'txtSessionsFilter
        '
        Me.txtSessionsFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtSessionsFilter.Location = New System.Drawing.Point(8, 24)
        Me.txtSessionsFilter.Name = "txtSessionsFilter"
        Me.txtSessionsFilter.Size = New System.Drawing.Size(352, 22)
        Me.txtSessionsFilter.TabIndex = 0
        '
        'txtSymbol
        '
        Me.txtSymbol.AutoSize = False
        Me.txtSymbol.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtSymbol.Location = New System.Drawing.Point(80, 8)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(296, 20)
        Me.txtSymbol.TabIndex = 0
        Me.txtSymbol.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(224, 340)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(304, 340)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbTicksFilter)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 264)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(364, 56)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ticks Filter"
        '
        'cmbTicksFilter
        '
        Me.cmbTicksFilter.Location = New System.Drawing.Point(8, 24)
        Me.cmbTicksFilter.Name = "cmbTicksFilter"
        Me.cmbTicksFilter.Size = New System.Drawing.Size(348, 24)
        Me.cmbTicksFilter.TabIndex = 0
        '
        'frmTicksRequestSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(384, 375)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtSymbol)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTicksRequestSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ticks Request Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.txtSessionsFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
