''' <summary>
''' Dialog that edits a custom study request in place: its controls start from the request, and
''' OK writes them back into it. CustomStudyRequest, and LineTime for the date ranges, must be set
''' before the form loads. The sessions filter stays as the caller set it.
''' </summary>
Public Class frmCustomStudyRequestSettings

    ' Defaults of the Int/Int and Date/Int ranges: 0 is the current bar, -10 the bar 10 back.
    Private Const DEF_RANGE_START As Integer = 0
    Private Const DEF_RANGE_END As Integer = -10
    Private m_CustomStudyRequest As QUAREVIACustomStudyRequest
    Private m_LineTime As DateTime

    Public Sub New()
        InitializeComponent()
    End Sub

    WriteOnly Property CustomStudyRequest() As QUAREVIACustomStudyRequest
        Set(ByVal value As QUAREVIACustomStudyRequest)
            m_CustomStudyRequest = value
        End Set
    End Property

    ''' <summary>
    ''' Anchor of the default date range.
    ''' </summary>
    WriteOnly Property LineTime() As DateTime
        Set(ByVal value As DateTime)
            m_LineTime = value
        End Set
    End Property

    Private Sub frmCustomStudyRequestSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cmbHistoricalPeriod.Items.AddRange(New Object() {eHistoricalPeriod.eHP_Intraday, eHistoricalPeriod.eHP_Daily, eHistoricalPeriod.eHP_Weekly, _
                eHistoricalPeriod.eHP_Monthly, eHistoricalPeriod.eHP_Quarterly, eHistoricalPeriod.eHP_SemiAnnual, eHistoricalPeriod.eHP_Yearly})
            cmbContinuationType.Items.AddRange(New Object() {eTimeSeriesContinuationType.eTSCT_None, eTimeSeriesContinuationType.eTSCT_MaxOpenInterest, _
                eTimeSeriesContinuationType.eTSCT_MaxVolume, eTimeSeriesContinuationType.eTSCT_BackAdj, eTimeSeriesContinuationType.eTSCT_ForwardAdj, _
                eTimeSeriesContinuationType.eTSCT_NonstopBackAdj, eTimeSeriesContinuationType.eTSCT_NonstopForwardAdj})
            cmbSubscriptionLevel.Items.AddRange(New Object() {eTimeSeriesSubscriptionLevel.eTSSL_RealTime, eTimeSeriesSubscriptionLevel.eTSSL_None, _
                eTimeSeriesSubscriptionLevel.tsslUpdateSnapshotsPerRecalcPeriod})

            With m_CustomStudyRequest
                txtBaseExpression.Text = .BaseExpression
                nudIntradayPeriod.Value = .IntradayPeriod
                cmbHistoricalPeriod.SelectedItem = .HistoricalPeriod
                chkIncludeEnd.Checked = .IncludeEnd
                chkUpdatesEnabled.Checked = .UpdatesEnabled
                cmbContinuationType.SelectedItem = .Continuation
                chkEqualizeCloses.Checked = .EqualizeCloses
                nudDaysBeforeExpiration.Value = .DaysBeforeExpiration
                chkSFDailyFromIntraday.Checked = (.SessionFlags And eSessionFlag.eSF_DailyFromIntraday) = eSessionFlag.eSF_DailyFromIntraday
                cmbSubscriptionLevel.SelectedItem = .SubscriptionLevel
                nudRecalcPeriod.Value = .RecalcPeriod

                ' Row i is parameter definition i; each row keeps its value in Tag until OK.
                For Each parameterDefinition As QUAREVIAParameterDefinition In .Definition.ParameterDefinitions
                    lvParameters.Items.Add(ParameterItem(parameterDefinition, .Parameter(parameterDefinition.Name)))
                Next
            End With

            RequestTypeChanged()
        Catch ex As Exception
            ShowError("frmCustomStudyRequestSettings", "frmCustomStudyRequestSettings_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control into the request. Cancel (the button's DialogResult) leaves it as it was.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            With m_CustomStudyRequest
                .BaseExpression = txtBaseExpression.Text
                If optIntInt.Checked Then
                    .RangeStart = Convert.ToInt32(nudStartRange.Value)
                    .RangeEnd = Convert.ToInt32(nudEndRange.Value)
                ElseIf optDateInt.Checked Then
                    .RangeStart = dtpStartRange.Value
                    .RangeEnd = Convert.ToInt32(nudEndRange.Value)
                Else
                    .RangeStart = dtpStartRange.Value
                    .RangeEnd = dtpEndRange.Value
                End If
                .IncludeEnd = chkIncludeEnd.Checked

                ' An intraday choice is made by setting IntradayPeriod.
                If CInt(cmbHistoricalPeriod.SelectedItem) = eHistoricalPeriod.eHP_Intraday Then
                    .IntradayPeriod = Convert.ToInt32(nudIntradayPeriod.Value)
                Else
                    .HistoricalPeriod = cmbHistoricalPeriod.SelectedItem
                End If

                .UpdatesEnabled = chkUpdatesEnabled.Checked
                .Continuation = cmbContinuationType.SelectedItem
                .EqualizeCloses = chkEqualizeCloses.Checked
                .DaysBeforeExpiration = Convert.ToInt32(nudDaysBeforeExpiration.Value)
                .SessionFlags = If(chkSFDailyFromIntraday.Checked, eSessionFlag.eSF_DailyFromIntraday, 0)
                .SubscriptionLevel = cmbSubscriptionLevel.SelectedItem
                .RecalcPeriod = Convert.ToInt32(nudRecalcPeriod.Value)

                For Each item As ListViewItem In lvParameters.Items
                    .Parameter(item.Text) = item.Tag
                Next
            End With
            DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowError("frmCustomStudyRequestSettings", "btnOK_Click", ex)
        End Try
    End Sub

    Private Sub RequestType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIntInt.CheckedChanged, optDateInt.CheckedChanged, optDateDate.CheckedChanged
        Try
            RequestTypeChanged()
        Catch ex As Exception
            ShowError("frmCustomStudyRequestSettings", "RequestType_CheckedChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the range controls of the checked range type with their defaults: the start one day
    ''' before LineTime and the end at LineTime for dates. Include End counts for Date/Date only.
    ''' </summary>
    Private Sub RequestTypeChanged()
        nudStartRange.Visible = optIntInt.Checked
        dtpStartRange.Visible = Not optIntInt.Checked
        nudEndRange.Visible = Not optDateDate.Checked
        dtpEndRange.Visible = optDateDate.Checked
        nudStartRange.Value = DEF_RANGE_START
        nudEndRange.Value = DEF_RANGE_END
        If Not optIntInt.Checked Then
            dtpStartRange.Value = DateAdd(DateInterval.Day, -1, m_LineTime)
            dtpEndRange.Value = m_LineTime
        End If
        chkIncludeEnd.Enabled = optDateDate.Checked
    End Sub

    Private Sub cmbHistoricalPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHistoricalPeriod.SelectedIndexChanged
        nudIntradayPeriod.Enabled = CInt(cmbHistoricalPeriod.SelectedItem) = eHistoricalPeriod.eHP_Intraday
    End Sub

    ''' <summary>
    ''' None, MaxOpenInterest and MaxVolume take neither option; back and forward adjusted take
    ''' Equalize Closes; the nonstop types take both.
    ''' </summary>
    Private Sub cmbContinuationType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContinuationType.SelectedIndexChanged
        Dim continuationType As eTimeSeriesContinuationType = cmbContinuationType.SelectedItem
        chkEqualizeCloses.Enabled = Not (continuationType = eTimeSeriesContinuationType.eTSCT_None OrElse continuationType = eTimeSeriesContinuationType.eTSCT_MaxOpenInterest _
            OrElse continuationType = eTimeSeriesContinuationType.eTSCT_MaxVolume)
        nudDaysBeforeExpiration.Enabled = continuationType = eTimeSeriesContinuationType.eTSCT_NonstopBackAdj OrElse continuationType = eTimeSeriesContinuationType.eTSCT_NonstopForwardAdj
    End Sub

    Private Sub cmbSubscriptionLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSubscriptionLevel.SelectedIndexChanged
        nudRecalcPeriod.Enabled = CInt(cmbSubscriptionLevel.SelectedItem) = eTimeSeriesSubscriptionLevel.tsslUpdateSnapshotsPerRecalcPeriod
        lblRecalcPeriod.Enabled = nudRecalcPeriod.Enabled
    End Sub

    ''' <summary>
    ''' Gives the selected parameter the typed value, converted to the parameter's type.
    ''' </summary>
    Private Sub btnChangeValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeValue.Click
        Try
            If lvParameters.SelectedIndices.Count = 0 OrElse txtParameterValue.Text.Trim().Length = 0 Then
                Return
            End If
            Dim index As Integer = lvParameters.SelectedIndices(0)
            Dim parameterDefinition As QUAREVIAParameterDefinition = m_CustomStudyRequest.Definition.ParameterDefinitions(index)
            Dim value As Object
            Try
                If parameterDefinition.Type = eUserFormulaParameterType.eUFPT_Double Then
                    value = CDbl(txtParameterValue.Text)
                Else
                    value = CInt(txtParameterValue.Text)
                End If
            Catch
                MessageBox.Show("Incorrect type of value!", "Conversion error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End Try
            lvParameters.Items(index) = ParameterItem(parameterDefinition, value)
            txtParameterValue.Text = ""
        Catch ex As Exception
            ShowError("frmCustomStudyRequestSettings", "btnChangeValue_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A parameter row: name, type, default value, comment and the current value, kept in Tag.
    ''' </summary>
    Private Function ParameterItem(ByVal parameterDefinition As QUAREVIAParameterDefinition, ByVal value As Object) As ListViewItem
        With parameterDefinition
            ParameterItem = New ListViewItem(New String() {.Name, .Type.ToString(), .DefaultValue.ToString(), .Comment, value.ToString()})
        End With
        ParameterItem.Tag = value
    End Function
End Class
