Partial Class frmCustomStudyRequestSettings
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
    Friend WithEvents txtBaseExpression As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lvParameters As System.Windows.Forms.ListView
    Friend WithEvents txtParameterValue As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeValue As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudStartRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpStartRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudEndRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpEndRange As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkIncludeEnd As System.Windows.Forms.CheckBox
    Friend WithEvents optIntInt As System.Windows.Forms.RadioButton
    Friend WithEvents optDateInt As System.Windows.Forms.RadioButton
    Friend WithEvents optDateDate As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbHistoricalPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudIntradayPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbContinuationType As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkEqualizeCloses As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudDaysBeforeExpiration As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbSubscriptionLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecalcPeriod As System.Windows.Forms.Label
    Friend WithEvents nudRecalcPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUpdatesEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSFDailyFromIntraday As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBaseExpression = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lvParameters = New System.Windows.Forms.ListView
        Me.txtParameterValue = New System.Windows.Forms.TextBox
        Me.btnChangeValue = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudStartRange = New System.Windows.Forms.NumericUpDown
        Me.dtpStartRange = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudEndRange = New System.Windows.Forms.NumericUpDown
        Me.dtpEndRange = New System.Windows.Forms.DateTimePicker
        Me.chkIncludeEnd = New System.Windows.Forms.CheckBox
        Me.optIntInt = New System.Windows.Forms.RadioButton
        Me.optDateInt = New System.Windows.Forms.RadioButton
        Me.optDateDate = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbHistoricalPeriod = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudIntradayPeriod = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbContinuationType = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkEqualizeCloses = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudDaysBeforeExpiration = New System.Windows.Forms.NumericUpDown
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbSubscriptionLevel = New System.Windows.Forms.ComboBox
        Me.lblRecalcPeriod = New System.Windows.Forms.Label
        Me.nudRecalcPeriod = New System.Windows.Forms.NumericUpDown
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkUpdatesEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkSFDailyFromIntraday = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudStartRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIntradayPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDaysBeforeExpiration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRecalcPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Text = "Base Expression :"
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 24)
        Me.Label1.TabIndex = 0
        '
        'txtBaseExpression
        '
        Me.txtBaseExpression.Location = New System.Drawing.Point(140, 8)
        Me.txtBaseExpression.Name = "txtBaseExpression"
        Me.txtBaseExpression.Size = New System.Drawing.Size(416, 22)
        Me.txtBaseExpression.TabIndex = 1
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lvParameters)
        Me.GroupBox7.Controls.Add(Me.txtParameterValue)
        Me.GroupBox7.Controls.Add(Me.btnChangeValue)
        Me.GroupBox7.Text = "Parameters"
        Me.GroupBox7.Location = New System.Drawing.Point(8, 36)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(548, 120)
        Me.GroupBox7.TabIndex = 2
        '
        'lvParameters
        '
        Me.lvParameters.FullRowSelect = True
        Me.lvParameters.GridLines = True
        Me.lvParameters.MultiSelect = False
        Me.lvParameters.View = System.Windows.Forms.View.Details
        Me.lvParameters.HideSelection = False
        Me.lvParameters.Columns.Add("Name", 110, System.Windows.Forms.HorizontalAlignment.Center)
        Me.lvParameters.Columns.Add("Type", 100, System.Windows.Forms.HorizontalAlignment.Center)
        Me.lvParameters.Columns.Add("Default Value", 90, System.Windows.Forms.HorizontalAlignment.Center)
        Me.lvParameters.Columns.Add("Comment", 130, System.Windows.Forms.HorizontalAlignment.Center)
        Me.lvParameters.Columns.Add("Current Value", 90, System.Windows.Forms.HorizontalAlignment.Center)
        Me.lvParameters.Location = New System.Drawing.Point(8, 20)
        Me.lvParameters.Name = "lvParameters"
        Me.lvParameters.Size = New System.Drawing.Size(532, 60)
        Me.lvParameters.TabIndex = 0
        '
        'txtParameterValue
        '
        Me.txtParameterValue.Location = New System.Drawing.Point(312, 88)
        Me.txtParameterValue.Name = "txtParameterValue"
        Me.txtParameterValue.Size = New System.Drawing.Size(120, 22)
        Me.txtParameterValue.TabIndex = 1
        '
        'btnChangeValue
        '
        Me.btnChangeValue.Text = "Change Value"
        Me.btnChangeValue.Location = New System.Drawing.Point(440, 88)
        Me.btnChangeValue.Name = "btnChangeValue"
        Me.btnChangeValue.Size = New System.Drawing.Size(100, 24)
        Me.btnChangeValue.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nudStartRange)
        Me.GroupBox1.Controls.Add(Me.dtpStartRange)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudEndRange)
        Me.GroupBox1.Controls.Add(Me.dtpEndRange)
        Me.GroupBox1.Controls.Add(Me.chkIncludeEnd)
        Me.GroupBox1.Controls.Add(Me.optIntInt)
        Me.GroupBox1.Controls.Add(Me.optDateInt)
        Me.GroupBox1.Controls.Add(Me.optDateDate)
        Me.GroupBox1.Text = "Custom Study Request Range"
        Me.GroupBox1.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 120)
        Me.GroupBox1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Text = "Start"
        Me.Label2.Location = New System.Drawing.Point(8, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 0
        '
        'nudStartRange
        '
        Me.nudStartRange.Enabled = False
        Me.nudStartRange.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudStartRange.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudStartRange.Location = New System.Drawing.Point(48, 28)
        Me.nudStartRange.Name = "nudStartRange"
        Me.nudStartRange.Size = New System.Drawing.Size(128, 22)
        Me.nudStartRange.TabIndex = 1
        '
        'dtpStartRange
        '
        Me.dtpStartRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpStartRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartRange.Location = New System.Drawing.Point(48, 28)
        Me.dtpStartRange.Name = "dtpStartRange"
        Me.dtpStartRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpStartRange.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Text = "End"
        Me.Label3.Location = New System.Drawing.Point(8, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 3
        '
        'nudEndRange
        '
        Me.nudEndRange.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.nudEndRange.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudEndRange.Location = New System.Drawing.Point(48, 60)
        Me.nudEndRange.Name = "nudEndRange"
        Me.nudEndRange.Size = New System.Drawing.Size(128, 22)
        Me.nudEndRange.TabIndex = 4
        '
        'dtpEndRange
        '
        Me.dtpEndRange.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpEndRange.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndRange.Location = New System.Drawing.Point(48, 60)
        Me.dtpEndRange.Name = "dtpEndRange"
        Me.dtpEndRange.Size = New System.Drawing.Size(128, 22)
        Me.dtpEndRange.TabIndex = 5
        '
        'chkIncludeEnd
        '
        Me.chkIncludeEnd.Text = "Include End"
        Me.chkIncludeEnd.Location = New System.Drawing.Point(48, 92)
        Me.chkIncludeEnd.Name = "chkIncludeEnd"
        Me.chkIncludeEnd.Size = New System.Drawing.Size(128, 20)
        Me.chkIncludeEnd.TabIndex = 6
        '
        'optIntInt
        '
        Me.optIntInt.Checked = True
        Me.optIntInt.Text = "Int/Int"
        Me.optIntInt.Location = New System.Drawing.Point(192, 24)
        Me.optIntInt.Name = "optIntInt"
        Me.optIntInt.Size = New System.Drawing.Size(120, 24)
        Me.optIntInt.TabIndex = 7
        '
        'optDateInt
        '
        Me.optDateInt.Text = "Date/Int"
        Me.optDateInt.Location = New System.Drawing.Point(192, 52)
        Me.optDateInt.Name = "optDateInt"
        Me.optDateInt.Size = New System.Drawing.Size(120, 24)
        Me.optDateInt.TabIndex = 8
        '
        'optDateDate
        '
        Me.optDateDate.Text = "Date/Date"
        Me.optDateDate.Location = New System.Drawing.Point(192, 80)
        Me.optDateDate.Name = "optDateDate"
        Me.optDateDate.Size = New System.Drawing.Size(120, 24)
        Me.optDateDate.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.cmbHistoricalPeriod)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.nudIntradayPeriod)
        Me.GroupBox3.Text = "Period"
        Me.GroupBox3.Location = New System.Drawing.Point(336, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 92)
        Me.GroupBox3.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Text = "Historical"
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 24)
        Me.Label7.TabIndex = 0
        '
        'cmbHistoricalPeriod
        '
        Me.cmbHistoricalPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHistoricalPeriod.Location = New System.Drawing.Point(80, 24)
        Me.cmbHistoricalPeriod.Name = "cmbHistoricalPeriod"
        Me.cmbHistoricalPeriod.Size = New System.Drawing.Size(128, 24)
        Me.cmbHistoricalPeriod.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Text = "Intraday"
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 24)
        Me.Label6.TabIndex = 2
        '
        'nudIntradayPeriod
        '
        Me.nudIntradayPeriod.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudIntradayPeriod.Location = New System.Drawing.Point(80, 56)
        Me.nudIntradayPeriod.Name = "nudIntradayPeriod"
        Me.nudIntradayPeriod.Size = New System.Drawing.Size(128, 22)
        Me.nudIntradayPeriod.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.cmbContinuationType)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.chkEqualizeCloses)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.nudDaysBeforeExpiration)
        Me.GroupBox4.Text = "Continuation"
        Me.GroupBox4.Location = New System.Drawing.Point(8, 284)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(320, 120)
        Me.GroupBox4.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Text = "Continuation Type"
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 24)
        Me.Label5.TabIndex = 0
        '
        'cmbContinuationType
        '
        Me.cmbContinuationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContinuationType.Location = New System.Drawing.Point(160, 24)
        Me.cmbContinuationType.Name = "cmbContinuationType"
        Me.cmbContinuationType.Size = New System.Drawing.Size(152, 24)
        Me.cmbContinuationType.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Text = "Equalize Closes"
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 24)
        Me.Label8.TabIndex = 2
        '
        'chkEqualizeCloses
        '
        Me.chkEqualizeCloses.Location = New System.Drawing.Point(160, 58)
        Me.chkEqualizeCloses.Name = "chkEqualizeCloses"
        Me.chkEqualizeCloses.Size = New System.Drawing.Size(20, 20)
        Me.chkEqualizeCloses.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Text = "Days Before Expiration"
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 24)
        Me.Label4.TabIndex = 4
        '
        'nudDaysBeforeExpiration
        '
        Me.nudDaysBeforeExpiration.Location = New System.Drawing.Point(160, 88)
        Me.nudDaysBeforeExpiration.Name = "nudDaysBeforeExpiration"
        Me.nudDaysBeforeExpiration.Size = New System.Drawing.Size(152, 22)
        Me.nudDaysBeforeExpiration.TabIndex = 5
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.cmbSubscriptionLevel)
        Me.GroupBox8.Controls.Add(Me.lblRecalcPeriod)
        Me.GroupBox8.Controls.Add(Me.nudRecalcPeriod)
        Me.GroupBox8.Text = "Subscription"
        Me.GroupBox8.Location = New System.Drawing.Point(336, 256)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(220, 92)
        Me.GroupBox8.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Text = "Level"
        Me.Label10.Location = New System.Drawing.Point(8, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 24)
        Me.Label10.TabIndex = 0
        '
        'cmbSubscriptionLevel
        '
        Me.cmbSubscriptionLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubscriptionLevel.Location = New System.Drawing.Point(56, 24)
        Me.cmbSubscriptionLevel.Name = "cmbSubscriptionLevel"
        Me.cmbSubscriptionLevel.Size = New System.Drawing.Size(152, 24)
        Me.cmbSubscriptionLevel.TabIndex = 1
        '
        'lblRecalcPeriod
        '
        Me.lblRecalcPeriod.Text = "Recalc Period"
        Me.lblRecalcPeriod.Location = New System.Drawing.Point(8, 56)
        Me.lblRecalcPeriod.Name = "lblRecalcPeriod"
        Me.lblRecalcPeriod.Size = New System.Drawing.Size(96, 24)
        Me.lblRecalcPeriod.TabIndex = 2
        '
        'nudRecalcPeriod
        '
        Me.nudRecalcPeriod.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRecalcPeriod.Location = New System.Drawing.Point(104, 56)
        Me.nudRecalcPeriod.Name = "nudRecalcPeriod"
        Me.nudRecalcPeriod.Size = New System.Drawing.Size(104, 22)
        Me.nudRecalcPeriod.TabIndex = 3
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkUpdatesEnabled)
        Me.GroupBox5.Text = "Updates"
        Me.GroupBox5.Location = New System.Drawing.Point(336, 352)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(220, 52)
        Me.GroupBox5.TabIndex = 7
        '
        'chkUpdatesEnabled
        '
        Me.chkUpdatesEnabled.Text = "Updates Enabled"
        Me.chkUpdatesEnabled.Location = New System.Drawing.Point(16, 22)
        Me.chkUpdatesEnabled.Name = "chkUpdatesEnabled"
        Me.chkUpdatesEnabled.Size = New System.Drawing.Size(184, 20)
        Me.chkUpdatesEnabled.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkSFDailyFromIntraday)
        Me.GroupBox6.Text = "Session Flags"
        Me.GroupBox6.Location = New System.Drawing.Point(8, 408)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(320, 52)
        Me.GroupBox6.TabIndex = 8
        '
        'chkSFDailyFromIntraday
        '
        Me.chkSFDailyFromIntraday.Text = "Daily From Intraday"
        Me.chkSFDailyFromIntraday.Location = New System.Drawing.Point(16, 22)
        Me.chkSFDailyFromIntraday.Name = "chkSFDailyFromIntraday"
        Me.chkSFDailyFromIntraday.Size = New System.Drawing.Size(184, 20)
        Me.chkSFDailyFromIntraday.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(404, 432)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 9
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Location = New System.Drawing.Point(484, 432)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 10
        '
        'frmCustomStudyRequestSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(564, 464)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBaseExpression)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomStudyRequestSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Study Request Settings"
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nudStartRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIntradayPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDaysBeforeExpiration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRecalcPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
