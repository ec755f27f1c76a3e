Partial Class frmConditionRequestSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents dtpEndRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents nudSessionsFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents optDateDate As System.Windows.Forms.RadioButton
    Friend WithEvents optDateInt As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeEnd As System.Windows.Forms.CheckBox
    Friend WithEvents chkEqualizeCloses As System.Windows.Forms.CheckBox
    Friend WithEvents nudDaysBeforeExpiration As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbContinuationType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHistoricalPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents nudIntradayPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkUpdatesEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSFDailyFromIntraday As System.Windows.Forms.CheckBox
    Friend WithEvents chkSessionsCustomFilter As System.Windows.Forms.CheckBox
    Friend WithEvents optIntInt As System.Windows.Forms.RadioButton
    Friend WithEvents nudStartRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudEndRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSessionsFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBaseExpression As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangeValue As System.Windows.Forms.Button
    Friend WithEvents txtParameterValue As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvParameters As System.Windows.Forms.ListView
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSubscriptionLevel As System.Windows.Forms.ComboBox
    Friend WithEvents nudRecalcPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRecalcPeriod As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudEndRange = New System.Windows.Forms.NumericUpDown
        Me.nudStartRange = New System.Windows.Forms.NumericUpDown
        Me.chkIncludeEnd = New System.Windows.Forms.CheckBox
        Me.optDateDate = New System.Windows.Forms.RadioButton
        Me.optDateInt = New System.Windows.Forms.RadioButton
        Me.optIntInt = New System.Windows.Forms.RadioButton
        Me.dtpEndRange = New System.Windows.Forms.DateTimePicker
        Me.dtpStartRange = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbHistoricalPeriod = New System.Windows.Forms.ComboBox
        Me.nudIntradayPeriod = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSessionsFilter = New System.Windows.Forms.TextBox
        Me.chkSessionsCustomFilter = New System.Windows.Forms.CheckBox
        Me.nudSessionsFilter = New System.Windows.Forms.NumericUpDown
        Me.txtBaseExpression = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbContinuationType = New System.Windows.Forms.ComboBox
        Me.nudDaysBeforeExpiration = New System.Windows.Forms.NumericUpDown
        Me.chkEqualizeCloses = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkUpdatesEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkSFDailyFromIntraday = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lvParameters = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.txtParameterValue = New System.Windows.Forms.TextBox
        Me.btnChangeValue = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cmbSubscriptionLevel = New System.Windows.Forms.ComboBox
        Me.nudRecalcPeriod = New System.Windows.Forms.NumericUpDown
        Me.lblRecalcPeriod = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudEndRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudIntradayPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudSessionsFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudDaysBeforeExpiration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudRecalcPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Base Expression :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudEndRange)
        Me.GroupBox1.Controls.Add(Me.nudStartRange)
        Me.GroupBox1.Controls.Add(Me.chkIncludeEnd)
        Me.GroupBox1.Controls.Add(Me.optDateDate)
        Me.GroupBox1.Controls.Add(Me.optDateInt)
        Me.GroupBox1.Controls.Add(Me.optIntInt)
        Me.GroupBox1.Controls.Add(Me.dtpEndRange)
        Me.GroupBox1.Controls.Add(Me.dtpStartRange)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 120)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Condition Request Range"
        '
        'nudEndRange
        '
        Me.nudEndRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudEndRange.Location = New System.Drawing.Point(48, 64)
        Me.nudEndRange.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudEndRange.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudEndRange.Name = "nudEndRange"
        Me.nudEndRange.Size = New System.Drawing.Size(128, 22)
        Me.nudEndRange.TabIndex = 1
        '
        'nudStartRange
        '
        Me.nudStartRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudStartRange.Location = New System.Drawing.Point(48, 32)
        Me.nudStartRange.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudStartRange.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudStartRange.Name = "nudStartRange"
        Me.nudStartRange.Size = New System.Drawing.Size(128, 22)
        Me.nudStartRange.TabIndex = 0
        '
        'chkIncludeEnd
        '
        Me.chkIncludeEnd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncludeEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkIncludeEnd.Location = New System.Drawing.Point(72, 96)
        Me.chkIncludeEnd.Name = "chkIncludeEnd"
        Me.chkIncludeEnd.Size = New System.Drawing.Size(104, 16)
        Me.chkIncludeEnd.TabIndex = 2
        Me.chkIncludeEnd.Text = "Include End"
        '
        'optDateDate
        '
        Me.optDateDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optDateDate.Location = New System.Drawing.Point(184, 68)
        Me.optDateDate.Name = "optDateDate"
        Me.optDateDate.Size = New System.Drawing.Size(128, 24)
        Me.optDateDate.TabIndex = 5
        Me.optDateDate.Text = "Date/Date"
        '
        'optDateInt
        '
        Me.optDateInt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optDateInt.Location = New System.Drawing.Point(184, 48)
        Me.optDateInt.Name = "optDateInt"
        Me.optDateInt.Size = New System.Drawing.Size(128, 24)
        Me.optDateInt.TabIndex = 4
        Me.optDateInt.Text = "Date/Int"
        '
        'optIntInt
        '
        Me.optIntInt.Checked = True
        Me.optIntInt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.optIntInt.Location = New System.Drawing.Point(184, 28)
        Me.optIntInt.Name = "optIntInt"
        Me.optIntInt.Size = New System.Drawing.Size(128, 24)
        Me.optIntInt.TabIndex = 3
        Me.optIntInt.TabStop = True
        Me.optIntInt.Text = "Int/Int"
        '
        'dtpEndRange
        '
        Me.dtpEndRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpEndRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpEndRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndRange.Location = New System.Drawing.Point(48, 64)
        Me.dtpEndRange.Name = "dtpEndRange"
        Me.dtpEndRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpEndRange.TabIndex = 1
        '
        'dtpStartRange
        '
        Me.dtpStartRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpStartRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dtpStartRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartRange.Location = New System.Drawing.Point(48, 32)
        Me.dtpStartRange.Name = "dtpStartRange"
        Me.dtpStartRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpStartRange.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "End"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Start"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbHistoricalPeriod)
        Me.GroupBox3.Controls.Add(Me.nudIntradayPeriod)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(336, 156)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 92)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Period"
        '
        'cmbHistoricalPeriod
        '
        Me.cmbHistoricalPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHistoricalPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbHistoricalPeriod.Location = New System.Drawing.Point(80, 24)
        Me.cmbHistoricalPeriod.Name = "cmbHistoricalPeriod"
        Me.cmbHistoricalPeriod.Size = New System.Drawing.Size(128, 24)
        Me.cmbHistoricalPeriod.TabIndex = 0
        '
        'nudIntradayPeriod
        '
        Me.nudIntradayPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudIntradayPeriod.Location = New System.Drawing.Point(80, 56)
        Me.nudIntradayPeriod.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudIntradayPeriod.Name = "nudIntradayPeriod"
        Me.nudIntradayPeriod.Size = New System.Drawing.Size(128, 22)
        Me.nudIntradayPeriod.TabIndex = 1
        Me.nudIntradayPeriod.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 24)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Intraday"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Historical"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSessionsFilter)
        Me.GroupBox2.Controls.Add(Me.chkSessionsCustomFilter)
        Me.GroupBox2.Controls.Add(Me.nudSessionsFilter)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 408)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 56)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sessions Filter"
        '
        'txtSessionsFilter
        '
        Me.txtSessionsFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtSessionsFilter.Location = New System.Drawing.Point(8, 24)
        Me.txtSessionsFilter.Name = "txtSessionsFilter"
        Me.txtSessionsFilter.Size = New System.Drawing.Size(224, 22)
        Me.txtSessionsFilter.TabIndex = 0
        Me.txtSessionsFilter.Text = ""
        Me.txtSessionsFilter.Visible = False
        '
        'chkSessionsCustomFilter
        '
        Me.chkSessionsCustomFilter.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chkSessionsCustomFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkSessionsCustomFilter.Location = New System.Drawing.Point(244, 28)
        Me.chkSessionsCustomFilter.Name = "chkSessionsCustomFilter"
        Me.chkSessionsCustomFilter.Size = New System.Drawing.Size(72, 16)
        Me.chkSessionsCustomFilter.TabIndex = 1
        Me.chkSessionsCustomFilter.Text = "Custom"
        '
        'nudSessionsFilter
        '
        Me.nudSessionsFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudSessionsFilter.Location = New System.Drawing.Point(8, 24)
        Me.nudSessionsFilter.Name = "nudSessionsFilter"
        Me.nudSessionsFilter.Size = New System.Drawing.Size(224, 22)
        Me.nudSessionsFilter.TabIndex = 0
        '
        'txtBaseExpression
        '
        Me.txtBaseExpression.AutoSize = False
        Me.txtBaseExpression.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtBaseExpression.Location = New System.Drawing.Point(140, 8)
        Me.txtBaseExpression.Name = "txtBaseExpression"
        Me.txtBaseExpression.Size = New System.Drawing.Size(416, 20)
        Me.txtBaseExpression.TabIndex = 0
        Me.txtBaseExpression.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(404, 472)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(484, 472)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.cmbContinuationType)
        Me.GroupBox4.Controls.Add(Me.nudDaysBeforeExpiration)
        Me.GroupBox4.Controls.Add(Me.chkEqualizeCloses)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 276)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(320, 128)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Continuation"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 24)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Equalize Closes"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbContinuationType
        '
        Me.cmbContinuationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContinuationType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbContinuationType.Location = New System.Drawing.Point(160, 24)
        Me.cmbContinuationType.Name = "cmbContinuationType"
        Me.cmbContinuationType.Size = New System.Drawing.Size(152, 24)
        Me.cmbContinuationType.TabIndex = 0
        '
        'nudDaysBeforeExpiration
        '
        Me.nudDaysBeforeExpiration.Enabled = False
        Me.nudDaysBeforeExpiration.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudDaysBeforeExpiration.Location = New System.Drawing.Point(160, 88)
        Me.nudDaysBeforeExpiration.Name = "nudDaysBeforeExpiration"
        Me.nudDaysBeforeExpiration.Size = New System.Drawing.Size(152, 22)
        Me.nudDaysBeforeExpiration.TabIndex = 2
        '
        'chkEqualizeCloses
        '
        Me.chkEqualizeCloses.Enabled = False
        Me.chkEqualizeCloses.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkEqualizeCloses.Location = New System.Drawing.Point(160, 60)
        Me.chkEqualizeCloses.Name = "chkEqualizeCloses"
        Me.chkEqualizeCloses.Size = New System.Drawing.Size(16, 16)
        Me.chkEqualizeCloses.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Days Before Expiration"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 24)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Continuation Type"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkUpdatesEnabled)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(336, 348)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(220, 56)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Updates"
        '
        'chkUpdatesEnabled
        '
        Me.chkUpdatesEnabled.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chkUpdatesEnabled.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkUpdatesEnabled.Location = New System.Drawing.Point(24, 26)
        Me.chkUpdatesEnabled.Name = "chkUpdatesEnabled"
        Me.chkUpdatesEnabled.Size = New System.Drawing.Size(184, 18)
        Me.chkUpdatesEnabled.TabIndex = 0
        Me.chkUpdatesEnabled.Text = "Updates Enabled"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkSFDailyFromIntraday)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(336, 408)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(220, 56)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Session Flags"
        '
        'chkSFDailyFromIntraday
        '
        Me.chkSFDailyFromIntraday.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chkSFDailyFromIntraday.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkSFDailyFromIntraday.Location = New System.Drawing.Point(24, 24)
        Me.chkSFDailyFromIntraday.Name = "chkSFDailyFromIntraday"
        Me.chkSFDailyFromIntraday.Size = New System.Drawing.Size(184, 20)
        Me.chkSFDailyFromIntraday.TabIndex = 0
        Me.chkSFDailyFromIntraday.Text = "Daily From Intraday"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lvParameters)
        Me.GroupBox7.Controls.Add(Me.txtParameterValue)
        Me.GroupBox7.Controls.Add(Me.btnChangeValue)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(548, 120)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Parameters"
        '
        'lvParameters
        '
        Me.lvParameters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvParameters.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lvParameters.FullRowSelect = True
        Me.lvParameters.GridLines = True
        Me.lvParameters.Location = New System.Drawing.Point(8, 16)
        Me.lvParameters.MultiSelect = False
        Me.lvParameters.Name = "lvParameters"
        Me.lvParameters.Size = New System.Drawing.Size(528, 64)
        Me.lvParameters.TabIndex = 1
        Me.lvParameters.TabStop = False
        Me.lvParameters.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'txtParameterValue
        '
        Me.txtParameterValue.Location = New System.Drawing.Point(312, 88)
        Me.txtParameterValue.Name = "txtParameterValue"
        Me.txtParameterValue.Size = New System.Drawing.Size(120, 22)
        Me.txtParameterValue.TabIndex = 0
        Me.txtParameterValue.Text = ""
        '
        'btnChangeValue
        '
        Me.btnChangeValue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnChangeValue.Location = New System.Drawing.Point(440, 88)
        Me.btnChangeValue.Name = "btnChangeValue"
        Me.btnChangeValue.Size = New System.Drawing.Size(104, 24)
        Me.btnChangeValue.TabIndex = 2
        Me.btnChangeValue.Text = "Change Value"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbSubscriptionLevel)
        Me.GroupBox8.Controls.Add(Me.nudRecalcPeriod)
        Me.GroupBox8.Controls.Add(Me.lblRecalcPeriod)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(336, 252)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(220, 92)
        Me.GroupBox8.TabIndex = 10
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Subscription"
        '
        'cmbSubscriptionLevel
        '
        Me.cmbSubscriptionLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubscriptionLevel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbSubscriptionLevel.Location = New System.Drawing.Point(56, 24)
        Me.cmbSubscriptionLevel.Name = "cmbSubscriptionLevel"
        Me.cmbSubscriptionLevel.Size = New System.Drawing.Size(152, 24)
        Me.cmbSubscriptionLevel.TabIndex = 0
        '
        'nudRecalcPeriod
        '
        Me.nudRecalcPeriod.Enabled = False
        Me.nudRecalcPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nudRecalcPeriod.Location = New System.Drawing.Point(104, 56)
        Me.nudRecalcPeriod.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRecalcPeriod.Name = "nudRecalcPeriod"
        Me.nudRecalcPeriod.Size = New System.Drawing.Size(104, 22)
        Me.nudRecalcPeriod.TabIndex = 1
        Me.nudRecalcPeriod.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblRecalcPeriod
        '
        Me.lblRecalcPeriod.Enabled = False
        Me.lblRecalcPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRecalcPeriod.Location = New System.Drawing.Point(8, 56)
        Me.lblRecalcPeriod.Name = "lblRecalcPeriod"
        Me.lblRecalcPeriod.Size = New System.Drawing.Size(88, 24)
        Me.lblRecalcPeriod.TabIndex = 11
        Me.lblRecalcPeriod.Text = "Recalc Period"
        Me.lblRecalcPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 24)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Level"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmConditionRequestSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(562, 500)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtBaseExpression)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConditionRequestSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Condition Request Settings"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudEndRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.nudIntradayPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudSessionsFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nudDaysBeforeExpiration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.nudRecalcPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
