' Fills and resets this form's controls from the trading system held in m_CurTradingSystem.
' DumpAllData is the fill path: it writes the request settings and the status, and only for a
' successful request does it build the statistics and trades headers, lists and trade-name combos,
' then refreshes control states. The Clear methods undo that fill, cascading from parent controls
' to dependent ones. The header methods build four fixed leading columns that
' DumpHeadersStatistics then appends to, so the two kinds of call must run in that order. Each
' method catches its own exceptions and reports them through ShowError with the form and method
' name, so a caller goes on to its next step after a failed one.
Option Explicit On
Option Strict On

Imports QUAREVIA

Partial Public Class frmTradingSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current request's settings into the RP labels and parameter list. It only appends
    ''' to lstRPParameters and writes some labels conditionally, so ClearRequestParams must run
    ''' first or old entries and text remain.
    ''' </summary>
    Private Sub DumpRequestParams()
        Try

            Dim curTradingSystemRequest As QUAREVIATradingSystemRequest = m_CurTradingSystem.Request

            With curTradingSystemRequest
                lblRPTradingSystemDefinitionName.Text = .Definition.Name

                Dim strParamName As String
                ' Runs over indexes 0 to Count - 1, so a definition with no parameters adds
                ' nothing. Each entry is the parameter name, NAME_SPLITTER, and the value that the
                ' request looks up by that same name.
                For i As Integer = 0 To .Definition.ParameterDefinitions.Count - 1
                    strParamName = .Definition.ParameterDefinitions.Item(i).Name
                    lstRPParameters.Items.Add(strParamName & NAME_SPLITTER & .Parameter(strParamName).ToString)
                Next i

                lblRPBaseExpression.Text = .BaseExpression
                lblRPRangeStart.Text = GetValueAsString(.RangeStart, False)
                lblRPRangeEnd.Text = GetValueAsString(.RangeEnd, False)

                lblRPIntradayPeriod.Text = .IntradayPeriod.ToString

                lblRPHistoricalPeriod.Text = .HistoricalPeriod.ToString


                lblRPIncludeEnd.Text = .IncludeEnd.ToString

                ' The filter's text form is matched, not its numeric value: "0" becomes "Primary
                ' session only (0)", "31" becomes "All sessions (31)", and any other value, such
                ' as 5, is shown as plain "5".
                Dim strSessions As String = .SessionsFilter.ToString

                Select Case strSessions
                    Case "0"
                        strSessions = "Primary session only (0)"
                    Case "31"
                        strSessions = "All sessions (31)"
                End Select

                lblRPSessionsFilter.Text = strSessions

                lblRPContinuation.Text = .Continuation.ToString
                lblRPEqualizeCloses.Text = .EqualizeCloses.ToString
                lblRPDaysBeforeExpiration.Text = .DaysBeforeExpiration.ToString
                lblRPSessionFlags.Text = .SessionFlags.ToString
                lblRPSubscriptionLevel.Text = .SubscriptionLevel.ToString

                ' The recalc period is written only for a real-time subscription; for any other
                ' level the label keeps whatever it held before.
                If .SubscriptionLevel = eTimeSeriesSubscriptionLevel.tssRealTime Then
                    lblRPRecalcPeriod.Text = .RecalcPeriod.ToString
                End If

                ' The error label is written only when LastError is set; otherwise its earlier
                ' text is left in place.
                If Not (m_CurTradingSystem.LastError Is Nothing) Then
                    lblError.Text = m_CurTradingSystem.LastError.Description
                End If
            End With
        Catch ex As Exception
            ShowError("frmTradingSystem", "DumpRequestParams", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the definition panel. Each combo is emptied and deselected before its dependent
    ''' detail labels are cleared, and clearing a trade also clears its exit combo and exit details
    ''' through ClearTradesDefinitionData.
    ''' </summary>
    Private Sub ClearDefinitionData()
        Try

            lblAbbreviation.Text = ""
            lblCommission.Text = ""
            lblCommissionType.Text = ""

            cmbParameter.Items.Clear()
            cmbParameter.SelectedIndex = -1
            ClearParameterData()

            cmbTrade.Items.Clear()
            cmbTrade.SelectedIndex = -1
            ClearTradesDefinitionData()

            txtTradingSystemName.Text = ""

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearDefinitionData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the detail labels for the selected parameter; ClearDefinitionData calls it after
    ''' emptying the parameter combo.
    ''' </summary>
    Private Sub ClearParameterData()
        Try

            lblParameterComment.Text = ""
            lblParameterType.Text = ""
            lblParameterDefaultValue.Text = ""

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearParameterData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the selected trade's entry labels, then its exit combo and, through
    ''' ClearExitDefinitionData, the exit labels, so no exit detail outlives its trade.
    ''' </summary>
    Private Sub ClearTradesDefinitionData()
        Try

            lblTradeSide.Text = ""
            lblEntryOrderType.Text = ""
            lblEntryAllowEntryOnExit.Text = ""
            lblEntryAllowPyramids.Text = ""

            cmbExit.Items.Clear()
            cmbExit.SelectedIndex = -1
            ClearExitDefinitionData()

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearTradesDefinitionData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the exit detail labels; ClearTradesDefinitionData calls it after emptying the exit
    ''' combo.
    ''' </summary>
    Private Sub ClearExitDefinitionData()
        Try

            lblExitOrderType.Text = ""
            lblExitAllowExitOnEntry.Text = ""
            lblExitAllowMoreThanOnce.Text = ""

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearExitDefinitionData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every control that DumpRequestParams writes, including the parameter list it only
    ''' appends to and the recalc period and error labels it writes only conditionally.
    ''' </summary>
    Private Sub ClearRequestParams()
        Try

            lblRPTradingSystemDefinitionName.Text = ""
            lstRPParameters.Items.Clear()
            lblRPBaseExpression.Text = ""
            lblRPRangeStart.Text = ""
            lblRPRangeEnd.Text = ""
            lblRPIntradayPeriod.Text = ""
            lblRPHistoricalPeriod.Text = ""
            lblRPIncludeEnd.Text = ""
            lblRPSessionsFilter.Text = ""
            lblRPContinuation.Text = ""
            lblRPEqualizeCloses.Text = ""
            lblRPDaysBeforeExpiration.Text = ""
            lblRPSessionFlags.Text = ""
            lblRPSubscriptionLevel.Text = ""
            lblRPRecalcPeriod.Text = ""

            lblError.Text = ""

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearRequestParams", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the tag name and value boxes; ClearAllData calls it as part of a full reset.
    ''' </summary>
    Private Sub ClearTags()
        Try

            txtTagName.Text = ""
            txtTagValue.Text = ""

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearTags", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets everything DumpAllData fills. The list-view headers are rebuilt with their fixed
    ''' leading columns rather than removed, so both the full and the shown lists keep those columns
    ''' even when no statistics or trades follow.
    ''' </summary>
    Private Sub ClearAllData()
        Try

            lblStatus.Text = ""

            ClearRequestParams()
            ClearTags()

            ClearHeadersStatistics(lvStatistics)
            ClearHeadersStatistics(lvShownStatistics)
            ClearRecords(lvStatistics)
            ClearRecords(lvShownStatistics)

            ClearTradesNames()

            ClearHeadersTrades(lvTrades)
            ClearHeadersTrades(lvShownTrades)
            ClearRecords(lvTrades)
            ClearRecords(lvShownTrades)

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearAllData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both trade item combos so that the main and shown views are emptied and deselected
    ''' the same way.
    ''' </summary>
    Private Sub ClearTradesItemsNames(ByVal cmbItemNames As ComboBox)
        Try

            cmbItemNames.Items.Clear()
            cmbItemNames.SelectedIndex = -1

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearTradesItemsNames", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the trade-name combo and then both item combos, because the item names come from the
    ''' selected trade.
    ''' </summary>
    Private Sub ClearTradesNames()
        Try

            cmbTradesNames.Items.Clear()
            cmbTradesNames.SelectedIndex = -1

            ClearTradesItemsNames(cmbTradeItems)
            ClearTradesItemsNames(cmbShownTradeItems)

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearTradesNames", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all columns with the fixed leading set: a zero-width, hidden ID column at index 0,
    ''' then index, timestamp and timestamp offset. Statistic columns added by DumpHeadersStatistics
    ''' start at column index 4.
    ''' </summary>
    Private Sub ClearHeadersStatistics(ByVal lv As ListView)
        Try

            lv.Columns.Clear()

            lv.Columns.Add("ID", 0, HorizontalAlignment.Center)
            lv.Columns.Add(INDEX_HEADER, 49, HorizontalAlignment.Center)
            lv.Columns.Add(TIMESTAMP_HEADER, 162, HorizontalAlignment.Center)
            lv.Columns.Add(TIMESTAMP_OFFSET_HEADER, 49, HorizontalAlignment.Center)

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearHeadersStatistics", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same fixed leading columns as the statistics views plus a signaled column at index 4.
    ''' DumpTradeItemRelations reads the index text from sub item 1 of a selected trades row.
    ''' </summary>
    Private Sub ClearHeadersTrades(ByVal lv As ListView)
        Try

            lv.Columns.Clear()

            lv.Columns.Add("ID", 0, HorizontalAlignment.Center)
            lv.Columns.Add(INDEX_HEADER, 49, HorizontalAlignment.Center)
            lv.Columns.Add(TIMESTAMP_HEADER, 162, HorizontalAlignment.Center)
            lv.Columns.Add(TIMESTAMP_OFFSET_HEADER, 49, HorizontalAlignment.Center)
            lv.Columns.Add(SIGNALED_HEADER, 65, HorizontalAlignment.Center)

        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearHeadersTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the rows but keeps the columns, so headers built earlier stay in place.
    ''' </summary>
    Private Sub ClearRecords(ByVal lv As ListView)
        Try
            lv.Items.Clear()
        Catch ex As Exception
            ShowError("frmTradingSystem", "ClearRecords", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Request settings and status are written first, so they appear for every request status.
    ''' </summary>
    Private Sub DumpAllData()
        Try

            DumpRequestParams()

            lblStatus.Text = m_CurTradingSystem.Status.ToString

            ' Statistics and trades are filled only once the request is rsSuccess. For any other
            ' status, only the request settings and the status are shown.
            If m_CurTradingSystem.Status = eRequestStatus.rsSuccess Then

                DumpHeadersStatistics(lvStatistics)
                DumpHeadersStatistics(lvShownStatistics)
                ' The shown statistics view gets the same headers but starts with no rows; only
                ' the total statistics count is passed to DumpRecordsStatistics.
                ClearRecords(lvShownStatistics)
                DumpRecordsStatistics(m_CurTradingSystem.Statistics.Count)

                ' Trade names are filled and the first one selected before the trade headers and
                ' rows are written.
                DumpTradesNames()

                DumpHeadersTrades(lvTrades)
                DumpHeadersTrades(lvShownTrades)
                ClearRecords(lvShownTrades)
                DumpRecordsTrades(m_CurTradingSystem.TradesRows.Count)

            End If

            ' Runs for every status, after any lists have been filled.
            ChangeControlsStatuses()

        Catch ex As Exception
            ShowError("frmTradingSystem", "DumpAllData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the relations of the item picked in cmbItemNames for the trade row selected in
    ''' lvTradesRows. The relations list is emptied first, so each early exit below leaves it empty.
    ''' </summary>
    Private Sub DumpTradeItemRelations(ByVal lvTradesRows As ListView, ByVal lvRelations As ListView, ByVal cmbItemNames As ComboBox)
        Try
            lvRelations.Items.Clear()

            If lvTradesRows.SelectedIndices.Count = 0 Then Exit Sub
            ' The index column holds a 1-based row number, so its text minus 1 is the TradesRows
            ' position: a row showing "3" maps to TradesRows(2).
            Dim intIndex As Integer = CInt(lvTradesRows.SelectedItems(0).SubItems(1).Text) - 1
            Dim curTradesRow As QUAREVIATradingSystemTradesRow = m_CurTradingSystem.TradesRows(intIndex)

            If curTradesRow Is Nothing Then Exit Sub
            ' The trade within the row is picked by the name currently shown in cmbTradesNames.
            Dim curTrade As QUAREVIATradingSystemTrade = curTradesRow.ItemByName(cmbTradesNames.Text)

            If curTrade Is Nothing Then Exit Sub

            ' Item names follow DumpTradeItemsNames: an entry is the bare trade name, and an exit
            ' is the trade name, NAME_SPLITTER, then the exit name. No splitter therefore means
            ' the entry is selected.
            Dim intIDFirst As Integer = cmbItemNames.Text.IndexOf(NAME_SPLITTER)
            Dim curTradeEntry As QUAREVIATradeEntry
            Dim curTradeExit As QUAREVIATradeExit

            If intIDFirst = -1 Then
                'Item name is the Entry name
                curTradeEntry = curTrade.TradeEntry

                For Each curTradeExit In curTradeEntry.RelatedExits
                    With lvRelations.Items.Add(New ListViewItem)
                        ' Each new row starts as an empty ListViewItem, so its first column stays
                        ' blank. Each SubItems.Add returns the new sub item, and its
                        ' header-constant text is overwritten at once with the value.
                        .SubItems.Add(TIMESTAMP_HEADER).Text = GetValueAsString(curTradeExit.Trade.Timestamp, True)
                        .SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = GetValueAsString(curTradeExit.Trade.TimestampOffset, False)
                        ' The related item name is built in the same trade-name, NAME_SPLITTER,
                        ' exit-name form that the item combo uses.
                        .SubItems.Add(RELATED_ITEM_NAME_HEADER).Text = GetValueAsString(curTradeExit.Trade.Definition.Name & NAME_SPLITTER & curTradeExit.Definition.Name, False)
                    End With

                Next curTradeExit
            Else
                'Item name is the Exit name
                Dim strExitName As String = cmbItemNames.Text.Substring(intIDFirst + NAME_SPLITTER.Length)
                ' The exit name is the text after the first splitter: for trade "T" and exit "X"
                ' the combo shows T, NAME_SPLITTER, X, and this yields "X".
                curTradeExit = curTrade.TradeExits.ItemByName(strExitName)

                For Each curTradeEntry In curTradeExit.RelatedEntries
                    With lvRelations.Items.Add(New ListViewItem)
                        .SubItems.Add(TIMESTAMP_HEADER).Text = GetValueAsString(curTradeEntry.Trade.Timestamp, True)
                        .SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = GetValueAsString(curTradeEntry.Trade.TimestampOffset, False)
                        ' An entry's related name is the bare trade definition name, matching how
                        ' entries appear in the item combo.
                        .SubItems.Add(RELATED_ITEM_NAME_HEADER).Text = GetValueAsString(curTradeEntry.Trade.Definition.Name, False)
                    End With
                Next curTradeEntry
            End If

        Catch ex As Exception
            ShowError("frmTradingSystem", "DumpTradeItemRelations", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds an item combo for the trade named in cmbTradesNames. The trade name itself comes
    ''' first, standing for the entry, followed by one trade-name, NAME_SPLITTER, exit-name item per
    ''' exit definition, and the first item is selected.
    ''' </summary>
    Private Sub DumpTradeItemsNames(ByVal cmbItemNames As ComboBox)
        Try

            Dim curTradeDefinition As QUAREVIATradingSystemTradeDefinition
            Dim strTradeName As String

            cmbItemNames.Items.Clear()

            curTradeDefinition = m_CurTradingSystem.Definition.TradeDefinitions.ItemByName(cmbTradesNames.Text)
            strTradeName = curTradeDefinition.Name
            cmbItemNames.Items.Add(strTradeName)

            For Each curTradeExitDefinition As QUAREVIATradeExitDefinition In curTradeDefinition.Exits
                cmbItemNames.Items.Add(strTradeName & NAME_SPLITTER & curTradeExitDefinition.Name)
            Next curTradeExitDefinition

            If (cmbItemNames.Items.Count > 0) Then cmbItemNames.SelectedIndex = 0

        Catch ex As Exception
            ShowError("frmTradingSystem", "DumpTradeItemsNames", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists one name per trade definition in collection order and selects the first; with no
    ''' definitions the combo is left empty with nothing selected.
    ''' </summary>
    Private Sub DumpTradesNames()
        Try

            With cmbTradesNames
                .Items.Clear()

                For Each curTradingSystemTradeDefinition As QUAREVIATradingSystemTradeDefinition In m_CurTradingSystem.Definition.TradeDefinitions
                    .Items.Add(curTradingSystemTradeDefinition.Name)
                Next curTradingSystemTradeDefinition

                If (.Items.Count > 0) Then .SelectedIndex = 0
            End With

        Catch ex As Exception
            ShowError("frmTradingSystem", "DumpTradesNames", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one 120-wide column for each statistic that the request reports as included, titled
    ''' with the enum member's name. Columns follow the fixed sequence of checks below, after the
    ''' four leading columns: if only tssNet and tssDD are included, they land at column indices 4
    ''' and 5. The method only appends, so calling it twice without ClearHeadersStatistics in
    ''' between would repeat the columns.
    ''' </summary>
    Private Sub DumpHeadersStatistics(ByVal lv As ListView)
        Try

            With m_CurTradingSystem.Request
                If .IsStatisticIncluded(eTradingSystemStatistic.tssNetStdev) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNetStdev.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssWinAvgTP) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssWinAvgTP.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNet) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNet.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssSharpeRatio) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssSharpeRatio.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssDD) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssDD.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssPayoffRatio) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssPayoffRatio.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssProfitFactor) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssProfitFactor.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssPercentProfit) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssPercentProfit.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssAvgBar) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssAvgBar.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssMaxBar) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssMaxBar.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssWinAvgBar) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssWinAvgBar.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssLossAvgBar) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssLossAvgBar.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumTrades) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumTrades.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumWins) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumWins.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumLosses) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumLosses.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumBreakeven) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumBreakeven.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssMAXNumberOfRecords) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssMAXNumberOfRecords.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssLongestLoss) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssLongestLoss.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssAvgTrade) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssAvgTrade.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssMaxTrade) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssMaxTrade.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssMinTrade) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssMinTrade.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumUpDays) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumUpDays.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumDownDays) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumDownDays.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNumZeroDays) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNumZeroDays.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssAvgWinDay) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssAvgWinDay.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssAvgLossDay) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssAvgLossDay.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssMaxDD) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssMaxDD.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssMinDD) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssMinDD.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssNetDay) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssNetDay.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssCum) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssCum.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssCumDay) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssCumDay.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssGrossProfit) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssGrossProfit.ToString, 120, HorizontalAlignment.Center)
                End If

                If .IsStatisticIncluded(eTradingSystemStatistic.tssGrossLoss) Then
                    lv.Columns.Add(eTradingSystemStatistic.tssGrossLoss.ToString, 120, HorizontalAlignment.Center)
                End If
            End With

        Catch ex As Exception
            ShowError("frmTradingSystem", "DumpHeadersStatistics", ex)
        End Try
    End Sub

End Class
