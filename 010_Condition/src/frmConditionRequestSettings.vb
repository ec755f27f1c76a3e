' Modal dialog that edits a condition request object handed in by the caller, using a line time to
' seed default date ranges. On load it fills the combo boxes with enum values, copies the
' request's settings into the controls, lists the parameters of the request's definition, and lays
' out the range controls for the checked request type. Change handlers show, hide, enable or
' disable dependent controls. OK writes the controls back into the same request and returns
' DialogResult.OK. Parameter values set with the Change button are written to the request
' immediately, so Cancel does not undo them.
Imports System.Windows.Forms
Imports QUAREVIA

Public Class frmConditionRequestSettings


    ''' <summary>
    ''' Default integer range loaded by RequestTypeChanged: the start is used in int/int mode, and
    ''' the end in both int/int and date/int modes.
    ''' </summary>
    Private Const DEF_RANGE_START = 0
    Private Const DEF_RANGE_END = -10
    ''' <summary>
    ''' Every read and write goes through this reference, so edits land on the object the caller
    ''' assigned through ConditionRequest, which must be set before Load runs.
    ''' </summary>
    Private m_ConditionRequest As QUAREVIAConditionRequest
    ''' <summary>
    ''' Anchor for the default date ranges: the start date is one day before it and the end date
    ''' equals it.
    ''' </summary>
    Private m_LineTime As DateTime

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Copies every control into the request in one pass. If any assignment throws, ShowError runs
    ''' and the form stays open, but properties assigned before the failure keep their new values.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try

            With m_ConditionRequest
                .BaseExpression = txtBaseExpression.Text

                ' The checked range type decides which controls feed RangeStart and RangeEnd, so
                ' each can receive an integer or a DateTime. If no option is checked, the range is
                ' left unchanged.
                If optIntInt.Checked Then
                    .RangeStart = Convert.ToInt32(nudStartRange.Value)
                    .RangeEnd = Convert.ToInt32(nudEndRange.Value)
                ElseIf optDateInt.Checked Then
                    .RangeStart = dtpStartRange.Value
                    .RangeEnd = Convert.ToInt32(nudEndRange.Value)
                ElseIf optDateDate.Checked Then
                    .RangeStart = dtpStartRange.Value
                    .RangeEnd = dtpEndRange.Value
                End If

                .IncludeEnd = chkIncludeEnd.Checked

                ' SelectedItem holds the enum value added by InitHistoricalPeriod. For intraday
                ' only IntradayPeriod is written and HistoricalPeriod keeps its previous value.
                Dim historicalPeriod As eHistoricalPeriod = cmbHistoricalPeriod.SelectedItem

                If historicalPeriod = eHistoricalPeriod.eHP_Intraday Then
                    .IntradayPeriod = Convert.ToInt32(nudIntradayPeriod.Value)
                Else
                    .HistoricalPeriod = historicalPeriod
                End If

                .Continuation = cmbContinuationType.SelectedItem
                .EqualizeCloses = chkEqualizeCloses.Checked
                .DaysBeforeExpiration = Convert.ToInt32(nudDaysBeforeExpiration.Value)

                .UpdatesEnabled = chkUpdatesEnabled.Checked

                ' Reads from whichever sessions filter control
                ' chkSessionsCustomFilter_CheckedChanged made visible: text when custom, otherwise
                ' the numeric box.
                If chkSessionsCustomFilter.Checked Then
                    .SessionsFilter = txtSessionsFilter.Text
                Else
                    .SessionsFilter = Convert.ToInt32(nudSessionsFilter.Value)
                End If

                ' Overwrites all session flags. Checked yields only DailyFromIntraday and
                ' unchecked yields 0, so any other bits present at load are dropped.
                If chkSFDailyFromIntraday.Checked Then
                    .SessionFlags = eSessionFlag.eSF_DailyFromIntraday
                Else
                    .SessionFlags = 0
                End If

                .SubscriptionLevel = cmbSubscriptionLevel.SelectedItem
                .RecalcPeriod = Convert.ToInt32(nudRecalcPeriod.Value)
            End With
            ' Setting DialogResult before Close lets the code that called ShowDialog tell OK apart
            ' from Cancel.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "btnOK_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching the request. A modal form closed this way reports
    ''' DialogResult.Cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The combo boxes must be filled before their SelectedItem is assigned, or the assignment
    ''' finds no matching item. Each assignment raises SelectedIndexChanged, which sets the enabled
    ''' state of dependent controls.
    ''' </summary>
    Private Sub frmRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            InitContinuationType()
            InitHistoricalPeriod()
            InitSubscriptionLevel()

            ' NumericUpDown.Value throws when the value lies outside Minimum/Maximum. The Catch
            ' then reports it, and the remaining load steps are skipped.
            nudIntradayPeriod.Value = m_ConditionRequest.IntradayPeriod
            cmbHistoricalPeriod.SelectedItem = m_ConditionRequest.HistoricalPeriod

            chkUpdatesEnabled.Checked = m_ConditionRequest.UpdatesEnabled

            chkIncludeEnd.Checked = m_ConditionRequest.IncludeEnd
            nudSessionsFilter.Value = m_ConditionRequest.SessionsFilter

            cmbContinuationType.SelectedItem = m_ConditionRequest.Continuation
            chkEqualizeCloses.Checked = m_ConditionRequest.EqualizeCloses
            nudDaysBeforeExpiration.Value = m_ConditionRequest.DaysBeforeExpiration

            ' Bit test: the box is checked only when the DailyFromIntraday bit is set, whatever
            ' other flags are present.
            chkSFDailyFromIntraday.Checked = (m_ConditionRequest.SessionFlags And eSessionFlag.eSF_DailyFromIntraday) = eSessionFlag.eSF_DailyFromIntraday

            cmbSubscriptionLevel.SelectedItem = m_ConditionRequest.SubscriptionLevel
            nudRecalcPeriod.Value = m_ConditionRequest.RecalcPeriod

            With lvParameters.Columns
                .Add("Name", 115, HorizontalAlignment.Center)
                .Add("Type", 75, HorizontalAlignment.Center)
                .Add("Default Value", 90, HorizontalAlignment.Center)
                .Add("Comment", 140, HorizontalAlignment.Center)
                .Add("Current Value", 95, HorizontalAlignment.Center)
            End With

            ' Rows are added in the same order as ParameterDefinitions. btnChangeValue_Click
            ' relies on this to map a selected row index back to its definition.
            Dim parameterDefinitions As QUAREVIAParameterDefinitions = m_ConditionRequest.Definition.ParameterDefinitions

            Dim iCount As Integer
            For iCount = 0 To parameterDefinitions.Count - 1
                Dim parameterDefinition As QUAREVIAParameterDefinition = parameterDefinitions(iCount)

                With lvParameters.Items.Add(New ListViewItem)
                    .SubItems.Add("Name").Text = parameterDefinition.Name
                    .SubItems.Add("Type").Text = parameterDefinition.Type.ToString()
                    .SubItems.Add("Default Value").Text = parameterDefinition.DefaultValue.ToString()
                    .SubItems.Add("Comment").Text = parameterDefinition.Comment
                    ' Current Value starts out showing the definition's default value.
                    .SubItems.Add("Current Value").Text = parameterDefinition.DefaultValue.ToString()
                End With
            Next iCount

            ' Runs last so the range controls match whichever option button is checked when the
            ' form opens, using m_LineTime.
            RequestTypeChanged()

        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "frmRequest_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Write-only. It must be assigned before the form is shown, because Load dereferences the
    ''' request.
    ''' </summary>
    WriteOnly Property ConditionRequest() As QUAREVIAConditionRequest
        Set(ByVal value As QUAREVIAConditionRequest)
            m_ConditionRequest = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load calls RequestTypeChanged, or the default dates are derived from
    ''' DateTime's default value.
    ''' </summary>
    WriteOnly Property LineTime() As DateTime
        Set(ByVal value As DateTime)
            m_LineTime = value
        End Set
    End Property

    Private Sub chkSessionsCustomFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSessionsCustomFilter.CheckedChanged
        Try
            ' Exactly one of the two filter inputs is visible. btnOK_Click reads the same checkbox
            ' to decide which one to use.
            txtSessionsFilter.Visible = chkSessionsCustomFilter.Checked
            nudSessionsFilter.Visible = Not chkSessionsCustomFilter.Checked
        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "chkSessionsCustomFilter_CheckedChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fires for the button being unchecked as well as the one being checked. Each run applies the
    ''' state of whichever button is checked at that moment.
    ''' </summary>
    Private Sub RequestType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optIntInt.CheckedChanged, optDateInt.CheckedChanged, _
        optDateDate.CheckedChanged
        Try
            RequestTypeChanged()
        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "RequestType_CheckedChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Items are enum values, so SelectedItem round-trips directly to and from the request's
    ''' Continuation property.
    ''' </summary>
    Private Sub InitContinuationType()
        Try

            Dim items As ComboBox.ObjectCollection = cmbContinuationType.Items
            items.Clear()
            items.Add(eTimeSeriesContinuationType.eTSCT_None)
            items.Add(eTimeSeriesContinuationType.eTSCT_MaxOpenInterest)
            items.Add(eTimeSeriesContinuationType.eTSCT_MaxVolume)
            items.Add(eTimeSeriesContinuationType.eTSCT_BackAdj)
            items.Add(eTimeSeriesContinuationType.eTSCT_ForwardAdj)
            items.Add(eTimeSeriesContinuationType.eTSCT_NonstopBackAdj)
            items.Add(eTimeSeriesContinuationType.eTSCT_NonstopForwardAdj)


        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "InitContinuationType", ex)
        End Try
    End Sub

    Private Sub InitHistoricalPeriod()
        Try

            Dim items As ComboBox.ObjectCollection = cmbHistoricalPeriod.Items
            items.Clear()
            items.Add(eHistoricalPeriod.eHP_Intraday)
            items.Add(eHistoricalPeriod.eHP_Daily)
            items.Add(eHistoricalPeriod.eHP_Weekly)
            items.Add(eHistoricalPeriod.eHP_Monthly)
            items.Add(eHistoricalPeriod.eHP_Quarterly)
            items.Add(eHistoricalPeriod.eHP_SemiAnnual)
            items.Add(eHistoricalPeriod.eHP_Yearly)

        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "InitHistoricalPeriod", ex)
        End Try
    End Sub

    Private Sub cmbHistoricalPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHistoricalPeriod.SelectedIndexChanged
        Try
            ' Intraday period is editable only for the intraday choice, mirroring the branch in
            ' btnOK_Click.
            nudIntradayPeriod.Enabled = CInt(cmbHistoricalPeriod.SelectedItem) = eHistoricalPeriod.eHP_Intraday
        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "cmbHistoricalPeriod_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cmbContinuationType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContinuationType.SelectedIndexChanged
        Try
            Dim continuationType As eTimeSeriesContinuationType = cmbContinuationType.SelectedItem

            ' None, MaxOpenInterest and MaxVolume disable both options. BackAdj and ForwardAdj
            ' enable only equalize closes. The remaining nonstop variants enable both. btnOK_Click
            ' still writes both values whether or not they are enabled.
            Select Case continuationType
                Case eTimeSeriesContinuationType.eTSCT_None, eTimeSeriesContinuationType.eTSCT_MaxOpenInterest, eTimeSeriesContinuationType.eTSCT_MaxVolume
                    chkEqualizeCloses.Enabled = False
                    nudDaysBeforeExpiration.Enabled = False
                Case eTimeSeriesContinuationType.eTSCT_BackAdj, eTimeSeriesContinuationType.eTSCT_ForwardAdj
                    chkEqualizeCloses.Enabled = True
                    nudDaysBeforeExpiration.Enabled = False
                Case Else
                    chkEqualizeCloses.Enabled = True
                    nudDaysBeforeExpiration.Enabled = True
            End Select

        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "cmbContinuationType_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one typed value to every selected parameter. A nothing-selected or blank entry does
    ''' nothing.
    ''' </summary>
    Private Sub btnChangeValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeValue.Click
        Try
            If lvParameters.SelectedIndices.Count = 0 Then
                Exit Sub
            End If
            If txtParameterValue.Text.Trim.Length = 0 Then
                Exit Sub
            End If
            Dim iIndex As Integer
            For Each iIndex In lvParameters.SelectedIndices
                Dim parameterDefinition As QUAREVIAParameterDefinition = m_ConditionRequest.Definition.ParameterDefinitions(iIndex)
                Try
                    ' Double-typed parameters get CDbl, and every other type gets CInt, which
                    ' rounds: "3.7" becomes 4. Text that does not convert, such as "abc", shows
                    ' the message and exits, leaving parameters already processed in this loop
                    ' changed and the text box unchanged.
                    If parameterDefinition.Type = eUserFormulaParameterType.eUFPT_Double Then
                        m_ConditionRequest.Parameter(parameterDefinition.Name) = CDbl(txtParameterValue.Text)
                    Else
                        m_ConditionRequest.Parameter(parameterDefinition.Name) = CInt(txtParameterValue.Text)
                    End If
                Catch
                    MessageBox.Show("Incorrect type of value!", "Conversion error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                ' Builds a fresh row carrying the typed text and puts it at the same index, so row
                ' order still matches ParameterDefinitions.
                Dim item As New ListViewItem
                item.SubItems.Add("Name").Text = parameterDefinition.Name
                item.SubItems.Add("Type").Text = parameterDefinition.Type.ToString()
                item.SubItems.Add("Default Value").Text = parameterDefinition.DefaultValue.ToString()
                item.SubItems.Add("Comment").Text = parameterDefinition.Comment
                item.SubItems.Add("Current Value").Text = txtParameterValue.Text
                lvParameters.Items.Item(iIndex) = item
            Next
            ' Cleared only when every selected parameter converted successfully.
            txtParameterValue.Text = ""
        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "btnChangeValue_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets range values on every call, discarding earlier edits.
    ''' </summary>
    Private Sub RequestTypeChanged()
        Try
            ' Int/int: start is fixed at DEF_RANGE_START and disabled, end starts at
            ' DEF_RANGE_END, and include-end is disabled.
            If optIntInt.Checked Then
                dtpStartRange.Visible = False
                dtpEndRange.Visible = False
                nudStartRange.Visible = True
                nudEndRange.Visible = True
                nudStartRange.Value = DEF_RANGE_START
                nudEndRange.Value = DEF_RANGE_END
                nudStartRange.Enabled = False
                chkIncludeEnd.Enabled = False
            ElseIf optDateInt.Checked Then
                dtpStartRange.Visible = True
                dtpEndRange.Visible = False
                nudStartRange.Visible = False
                nudEndRange.Visible = True
                dtpStartRange.Value = DateAdd(DateInterval.Day, -1, m_LineTime)
                nudEndRange.Value = DEF_RANGE_END
                dtpStartRange.Enabled = True
                chkIncludeEnd.Enabled = False
            ElseIf optDateDate.Checked Then
                dtpStartRange.Visible = True
                dtpEndRange.Visible = True
                nudStartRange.Visible = False
                nudEndRange.Visible = False
                dtpStartRange.Value = DateAdd(DateInterval.Day, -1, m_LineTime)
                dtpEndRange.Value = m_LineTime
                dtpStartRange.Enabled = True
                chkIncludeEnd.Enabled = True
            End If
        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "RequestTypeChanged", ex)
        End Try
    End Sub

    Private Sub InitSubscriptionLevel()
        Try

            Dim items As ComboBox.ObjectCollection = cmbSubscriptionLevel.Items
            items.Clear()
            items.Add(eTimeSeriesSubscriptionLevel.eTSSL_RealTime)
            items.Add(eTimeSeriesSubscriptionLevel.eTSSL_None)
            items.Add(eTimeSeriesSubscriptionLevel.eTSSL_Recalc)

        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "InitSubscriptionLevel", ex)
        End Try
    End Sub

    Private Sub cmbSubscriptionLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSubscriptionLevel.SelectedIndexChanged
        Try

            ' The recalc period and its label are enabled only for the Recalc subscription level.
            ' btnOK_Click writes RecalcPeriod regardless.
            If CInt(cmbSubscriptionLevel.SelectedItem) = eTimeSeriesSubscriptionLevel.eTSSL_Recalc Then
                lblRecalcPeriod.Enabled = True
                nudRecalcPeriod.Enabled = True
            Else
                lblRecalcPeriod.Enabled = False
                nudRecalcPeriod.Enabled = False
            End If

        Catch ex As Exception
            ShowError("frmConditionRequestSettings", "cmbSubscriptionLevel_SelectedIndexChanged", ex)
        End Try
    End Sub
End Class
