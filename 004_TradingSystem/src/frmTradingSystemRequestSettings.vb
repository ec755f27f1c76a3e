' Edits a QUAREVIATradingSystemRequest in a modal settings dialog. The caller must set
' TradingSystemRequest and LineTime before the form loads, because the Load handler and
' RequestTypeChanged read both. Load fills the combo boxes, copies the request's current settings
' into the controls, lists its parameter definitions, checks every statistic and then lays out the
' range controls for the selected request type. The change handlers only enable, disable or show
' controls, except btnChangeValue_Click, which writes parameter values to the request at once.
' btnOK_Click copies every other control value back to the request and closes with
' DialogResult.OK.
Imports QUAREVIA
Public Class frmTradingSystemRequestSettings

#Region "Private - Constants"

	''' <summary>
	''' Defaults for the integer range, applied by RequestTypeChanged when the integer-integer
	''' request type is selected: a start of 0 and an end of -10.
	''' </summary>
	Private Const DEF_RANGE_START As Integer = 0
	Private Const DEF_RANGE_END As Integer = -10

#End Region

#Region "Private - Data Members"

	''' <summary>
	''' Request edited in place: btnOK_Click and btnChangeValue_Click both write straight into this
	''' object, so the caller sees the changes through its own reference.
	''' </summary>
	Private m_TradingSystemRequest As QUAREVIATradingSystemRequest
    ''' <summary>
    ''' Reference time for the date ranges; RequestTypeChanged sets the start date one day before
    ''' it, and in date-date mode sets the end date equal to it.
    ''' </summary>
    Private m_LineTime As Date

#End Region

#Region "Private - Event Handlers"

	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' If any assignment throws, ShowError reports it, DialogResult is not set to OK and the
		' form stays open, though fields assigned before the failure keep their new values.
		Try

			With m_TradingSystemRequest
                .BaseExpression = Me.txtBaseExpression.Text
                ' Only the range inputs that match the selected request type are read, so the
                ' hidden controls' values are ignored.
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
                Dim period As eHistoricalPeriod = cmbHistoricalPeriod.SelectedItem
                ' When intraday is picked only IntradayPeriod is assigned; HistoricalPeriod is
                ' left as it was on the request.
                If period = eHistoricalPeriod.hpIntraday Then
                    .IntradayPeriod = Convert.ToInt32(nudIntradayPeriod.Value)
                Else
                    .HistoricalPeriod = period
                End If
                .Continuation = CType(cmbContinuationType.SelectedItem, eTimeSeriesContinuationType)
                .EqualizeCloses = chkEqualizeCloses.Checked
                .DaysBeforeExpiration = Convert.ToInt32(nudDaysBeforeExpiration.Value)
                If chkSessionsCustomFilter.Checked Then
                    .SessionsFilter = txtSessionsFilter.Text
                Else
                    .SessionsFilter = Convert.ToInt32(nudSessionsFilter.Value)
                End If
                ' SessionFlags is replaced as a whole, so any flag bits other than
                ' sfDailyFromIntraday that were set on the request are cleared here.
                If chkSFDailyFromIntraday.Checked Then
                    .SessionFlags = eSessionFlag.sfDailyFromIntraday
                Else
                    .SessionFlags = 0
                End If
                .SubscriptionLevel = CType(cmbSubscriptionLevel.SelectedItem, eTimeSeriesSubscriptionLevel)
                .RecalcPeriod = Convert.ToInt32(nudRecalcPeriod.Value)
                ' The statistic set is rebuilt from scratch: clear everything, then include only
                ' the items still checked in the list.
                .ExcludeAllStatistics()
                For Each Statistic As eTradingSystemStatistic In Me.chlstStatistics.CheckedItems
                    .IncludeStatistic(Statistic)
                Next
            End With
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "btnOK_Click", ex)
        End Try
    End Sub

	''' <summary>
	''' Only closes the form; parameter values already applied through btnChangeValue_Click stay on
	''' the request.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

		Me.Close()

	End Sub

	Private Sub frmRequest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try

            ' The combo boxes must be filled before SelectedItem is set from the request, since
            ' setting SelectedItem only works for a value already in the list.
            InitContinuationType()
            InitHistoricalPeriod()
            InitSubscriptionLevel()

			With m_TradingSystemRequest
                nudIntradayPeriod.Value = .IntradayPeriod
                ' Setting SelectedItem here raises the matching SelectedIndexChanged handlers,
                ' which enable or disable the dependent controls to fit the loaded values.
                cmbHistoricalPeriod.SelectedItem = .HistoricalPeriod
                chkIncludeEnd.Checked = .IncludeEnd
                nudSessionsFilter.Value = .SessionsFilter
                cmbContinuationType.SelectedItem = .Continuation
                chkEqualizeCloses.Checked = .EqualizeCloses
                nudDaysBeforeExpiration.Value = .DaysBeforeExpiration
                ' Bit test: the box is checked only when the sfDailyFromIntraday bit is set,
                ' whatever other bits SessionFlags holds.
                chkSFDailyFromIntraday.Checked = ((.SessionFlags And eSessionFlag.sfDailyFromIntraday) = eSessionFlag.sfDailyFromIntraday)
                cmbSubscriptionLevel.SelectedItem = .SubscriptionLevel
                nudRecalcPeriod.Value = .RecalcPeriod

                With Me.lvParameters.Columns
                    .Add("Name", 115, HorizontalAlignment.Center)
                    .Add("Type", 75, HorizontalAlignment.Center)
                    .Add("Default Value", 90, HorizontalAlignment.Center)
                    .Add("Comment", 140, HorizontalAlignment.Center)
                    .Add("Current Value", 85, HorizontalAlignment.Center)
                End With

                Dim ParameterDefinitions As QUAREVIAParameterDefinitions = .Definition.ParameterDefinitions
                Dim ParameterDefinition As QUAREVIAParameterDefinition
                Dim I As Integer

                ' Rows are added in definition order, so a row's index equals its definition's
                ' index; btnChangeValue_Click relies on this to find the definition for a selected
                ' row.
                For I = 0 To ParameterDefinitions.Count - 1
                    ParameterDefinition = ParameterDefinitions.Item(I)
                    With Me.lvParameters.Items.Add(New ListViewItem())
                        .SubItems.Add("Name").Text = ParameterDefinition.Name
                        .SubItems.Add("Type").Text = ParameterDefinition.Type.ToString
                        .SubItems.Add("Default Value").Text = ParameterDefinition.DefaultValue.ToString
                        .SubItems.Add("Comment").Text = ParameterDefinition.Comment
                        ' The Current Value column starts out showing the default value, not any
                        ' value already set on the request.
                        .SubItems.Add("Current Value").Text = ParameterDefinition.DefaultValue.ToString
                    End With
                Next
            End With

            ' Every statistic is added checked, so unless the user unchecks some, OK includes them
            ' all.
            With Me.chlstStatistics.Items
                .Add(eTradingSystemStatistic.tssAvgLoss, True)
                .Add(eTradingSystemStatistic.tssAvgWin, True)
                .Add(eTradingSystemStatistic.tssAvgTrade, True)

                .Add(eTradingSystemStatistic.tssNumberOfLoses, True)
                .Add(eTradingSystemStatistic.tssNumberOfTrades, True)
                .Add(eTradingSystemStatistic.tssNumberOfWins, True)

                .Add(eTradingSystemStatistic.tssConsecLosesNum, True)
                .Add(eTradingSystemStatistic.tssConsecWinsNum, True)

                .Add(eTradingSystemStatistic.tssMaximumLose, True)
                .Add(eTradingSystemStatistic.tssMaximumWin, True)
                .Add(eTradingSystemStatistic.tssLargestLoserTrade, True)
                .Add(eTradingSystemStatistic.tssLargestWinnerTrade, True)

                .Add(eTradingSystemStatistic.tssAvgBarsInWinners, True)
                .Add(eTradingSystemStatistic.tssAvgBarsInLosers, True)
                .Add(eTradingSystemStatistic.tssAvgNumOfBars, True)

                .Add(eTradingSystemStatistic.tssAdjProfit, True)
                .Add(eTradingSystemStatistic.tssAdjProfitRiskFreeRate, True)
                .Add(eTradingSystemStatistic.tssAdjSrotinoRatio, True)
                .Add(eTradingSystemStatistic.tssAdjSharpeRatio, True)

                .Add(eTradingSystemStatistic.tssProfitFactor, True)
                .Add(eTradingSystemStatistic.tssNetProfit, True)
                .Add(eTradingSystemStatistic.tssROAPercent, True)

                .Add(eTradingSystemStatistic.tssTscForLongs, True)
                .Add(eTradingSystemStatistic.tssTscForShorts, True)
                .Add(eTradingSystemStatistic.tssMaxDrawdown, True)
                .Add(eTradingSystemStatistic.tssPercentProfitable, True)
            End With

            ' Runs last so the range controls match whichever request-type option is checked on
            ' load, and it overwrites their values with defaults derived from LineTime.
            Me.RequestTypeChanged()

		Catch ex As Exception
			ShowError("frmTradingSystemRequestSettings", "frmRequest_Load", ex)
		End Try
    End Sub

#End Region

#Region "Public - Properties"

	''' <summary>
	''' Write-only; must be assigned before the form is shown, otherwise Load fails on the missing
	''' request and reports it through ShowError.
	''' </summary>
	Public WriteOnly Property TradingSystemRequest() As QUAREVIATradingSystemRequest
		Set(ByVal Value As QUAREVIATradingSystemRequest)
			m_TradingSystemRequest = Value
		End Set
	End Property

    ''' <summary>
    ''' Write-only; if never set it stays at the default Date, and the date ranges are computed from
    ''' that.
    ''' </summary>
    Public WriteOnly Property LineTime() As Date
        Set(ByVal Value As Date)
            m_LineTime = Value
        End Set
    End Property

#End Region

#Region "Private - Event Handlers"

	''' <summary>
	''' Shows exactly one of the two sessions-filter inputs, matching which one btnOK_Click reads.
	''' </summary>
	Private Sub chkSessionsCustomFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSessionsCustomFilter.CheckedChanged
		Try
			Me.txtSessionsFilter.Visible = Me.chkSessionsCustomFilter.Checked
			Me.nudSessionsFilter.Visible = Not Me.chkSessionsCustomFilter.Checked
		Catch ex As Exception
			ShowError("frmTradingSystemRequestSettings", "chkSessionsCustomFilter_CheckedChanged", ex)
		End Try
	End Sub

	''' <summary>
	''' Shared by all three request-type options; it also fires for the option being unchecked, so
	''' RequestTypeChanged may run twice for one click, with the same result each time.
	''' </summary>
	Private Sub RequestType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optIntInt.CheckedChanged, optDateInt.CheckedChanged, optDateDate.CheckedChanged
		Try
			Me.RequestTypeChanged()
		Catch ex As Exception
			ShowError("frmTradingSystemRequestSettings", "RequestType_CheckedChanged", ex)
		End Try
	End Sub

#End Region

#Region "Private - Methods"
    Private Sub InitContinuationType()
        Try

            With Me.cmbContinuationType.Items
                .Clear()
                .Add(eTimeSeriesContinuationType.tsctNoContinuation)
                .Add(eTimeSeriesContinuationType.tsctStandard)
                .Add(eTimeSeriesContinuationType.tsctStandardByMonth)
                .Add(eTimeSeriesContinuationType.tsctActive)
                .Add(eTimeSeriesContinuationType.tsctActiveByMonth)
                .Add(eTimeSeriesContinuationType.tsctAdjusted)
                .Add(eTimeSeriesContinuationType.tsctAdjustedByMonth)
            End With
        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "InitContinuationType", ex)
        End Try
    End Sub

    Private Sub InitHistoricalPeriod()
        Try

            With Me.cmbHistoricalPeriod.Items
                .Clear()
                .Add(eHistoricalPeriod.hpIntraday)
                .Add(eHistoricalPeriod.hpDaily)
                .Add(eHistoricalPeriod.hpWeekly)
                .Add(eHistoricalPeriod.hpMonthly)
                .Add(eHistoricalPeriod.hpQuarterly)
                .Add(eHistoricalPeriod.hpSemiannual)
                .Add(eHistoricalPeriod.hpYearly)
            End With

        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "InitHistoricalPeriod", ex)
        End Try
    End Sub

	Private Sub cmbHistoricalPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHistoricalPeriod.SelectedIndexChanged
		Try
            ' Only the intraday period allows a bar period to be entered.
            Me.nudIntradayPeriod.Enabled = CInt(Me.cmbHistoricalPeriod.SelectedItem) = eHistoricalPeriod.hpIntraday
		Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "cmbHistoricalPeriod_SelectedIndexChanged", ex)
		End Try
	End Sub

	Private Sub cmbContinuationType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbContinuationType.SelectedIndexChanged
		Try
			Dim ContinuationType As eTimeSeriesContinuationType = CType(Me.cmbContinuationType.SelectedItem, eTimeSeriesContinuationType)
			' No continuation and the standard types disable both options; the active types enable
			' only Equalize Closes; all remaining types, the adjusted ones, enable both.
			Select Case ContinuationType
				Case eTimeSeriesContinuationType.tsctNoContinuation, eTimeSeriesContinuationType.tsctStandard, eTimeSeriesContinuationType.tsctStandardByMonth
                    Me.chkEqualizeCloses.Enabled = False
                    Me.nudDaysBeforeExpiration.Enabled = False
                Case eTimeSeriesContinuationType.tsctActive, eTimeSeriesContinuationType.tsctActiveByMonth
                    Me.chkEqualizeCloses.Enabled = True
                    Me.nudDaysBeforeExpiration.Enabled = False
                Case Else
                    Me.chkEqualizeCloses.Enabled = True
                    Me.nudDaysBeforeExpiration.Enabled = True
            End Select
		Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "cmbContinuationType_SelectedIndexChanged", ex)
		End Try
	End Sub


	Private Sub btnChangeValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeValue.Click
		Try

			' Does nothing unless at least one row is selected and a non-blank value is entered.
			If Me.lvParameters.SelectedIndices.Count = 0 Then
				Exit Sub
			End If
			If Me.txtParameterValue.Text.Trim.Length = 0 Then
				Exit Sub
			End If

			Dim ParameterDefinition As QUAREVIA.QUAREVIAParameterDefinition
			' The same typed value is applied to every selected parameter.
			For Each index As Integer In Me.lvParameters.SelectedIndices
				ParameterDefinition = m_TradingSystemRequest.Definition.ParameterDefinitions.Item(index)
				Try
					' Double parameters take CDbl and all other types take CInt, so for a
					' non-double parameter, text like "2.5" is rounded by CInt instead of being
					' rejected.
					If ParameterDefinition.Type = QUAREVIA.eUserFormulaParameterType.ufptDouble Then
                        m_TradingSystemRequest.Parameter(ParameterDefinition.Name) = CDbl(Me.txtParameterValue.Text)
                    Else
                        m_TradingSystemRequest.Parameter(ParameterDefinition.Name) = CInt(Me.txtParameterValue.Text)
                    End If
				Catch
                    ' On the first failed conversion the loop stops: rows already processed keep
                    ' their new values, while the current row and any later ones are left
                    ' unchanged.
                    MessageBox.Show("Incorrect type of value!", "Conversion error", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Exit Sub
                End Try

                ' The row is rebuilt in full rather than edited, with the current value set to the
                ' text exactly as typed.
                With New ListViewItem()
                    .SubItems.Add("Name").Text = ParameterDefinition.Name
                    .SubItems.Add("Type").Text = ParameterDefinition.Type.ToString
                    .SubItems.Add("Default Value").Text = ParameterDefinition.DefaultValue.ToString
                    .SubItems.Add("Comment").Text = ParameterDefinition.Comment
                    .SubItems.Add("Current Value").Text = Me.txtParameterValue.Text
                    Me.lvParameters.Items(index) = .Clone
                End With
            Next
            ' Cleared only after every selected row was updated without a conversion error.
            Me.txtParameterValue.Text = ""

        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "btnChangeValue_Click", ex)
        End Try
    End Sub
	''' <summary>
	''' Shows and presets the range inputs for the checked request type: integer-integer shows two
	''' number boxes fixed at 0 and -10 with the start locked; date-integer shows a start date and
	''' an end count; date-date shows two dates. Include End can be changed only in date-date mode.
	''' </summary>
	Private Sub RequestTypeChanged()
        Try

            If Me.optIntInt.Checked Then
                Me.dtpStartRange.Visible = False
                Me.dtpEndRange.Visible = False
                Me.nudStartRange.Visible = True
                Me.nudEndRange.Visible = True

                Me.nudStartRange.Value = DEF_RANGE_START
                Me.nudEndRange.Value = DEF_RANGE_END

                Me.nudStartRange.Enabled = False
                Me.chkIncludeEnd.Enabled = False
            ElseIf Me.optDateInt.Checked Then
                Me.dtpStartRange.Visible = True
                Me.dtpEndRange.Visible = False
                Me.nudStartRange.Visible = False
                Me.nudEndRange.Visible = True

                ' DateAdd moves LineTime back exactly one day, keeping the time of day; for
                ' example, noon on one day gives noon on the day before.
                Me.dtpStartRange.Value = DateAdd(DateInterval.Day, -1, m_LineTime)
                Me.nudEndRange.Value = DEF_RANGE_END

                Me.dtpStartRange.Enabled = True
                Me.chkIncludeEnd.Enabled = False
            ElseIf Me.optDateDate.Checked Then
                Me.dtpStartRange.Visible = True
                Me.dtpEndRange.Visible = True
                Me.nudStartRange.Visible = False
                Me.nudEndRange.Visible = False

                Me.dtpStartRange.Value = DateAdd(DateInterval.Day, -1, m_LineTime)
                Me.dtpEndRange.Value = m_LineTime

                Me.dtpStartRange.Enabled = True
                Me.chkIncludeEnd.Enabled = True
            End If
        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "RequestTypeChanged", ex)
        End Try
	End Sub

#End Region

    Private Sub InitSubscriptionLevel()
        Try

            With Me.cmbSubscriptionLevel.Items
                .Clear()
                .Add(eTimeSeriesSubscriptionLevel.tslEachBar)
                .Add(eTimeSeriesSubscriptionLevel.tslNone)
                .Add(eTimeSeriesSubscriptionLevel.tslEachTick)
            End With

        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "InitSubscriptionLevel", ex)
        End Try
    End Sub

    Private Sub cmbSubscriptionLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSubscriptionLevel.SelectedIndexChanged
        Try
            ' Recalc Period matters only for tick-by-tick subscriptions, so its label and input
            ' are enabled only for tslEachTick.
            If CInt(Me.cmbSubscriptionLevel.SelectedItem) = eTimeSeriesSubscriptionLevel.tslEachTick Then
                Me.lblRecalcPeriod.Enabled = True
                Me.nudRecalcPeriod.Enabled = True
            Else
                Me.lblRecalcPeriod.Enabled = False
                Me.nudRecalcPeriod.Enabled = False
            End If
        Catch ex As Exception
            ShowError("frmTradingSystemRequestSettings", "cmbSubscriptionLevel_SelectedIndexChanged", ex)
        End Try
    End Sub
End Class
