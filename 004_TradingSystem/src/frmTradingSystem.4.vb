Imports QUAREVIA

Partial Public Class frmTradingSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The trading system whose results the form shows. DumpFilterInfoStatistics copes with Nothing
    ''' here; every other routine reads it directly, and a Nothing value ends up in that routine's
    ''' catch and error dialog.
    ''' </summary>
    Private m_CurTradingSystem As QUAREVIATradingSystem

    ''' <summary>
    ''' These names become the text of cells that is then overwritten. Only SIGNAL, PRICE, QUANTITY
    ''' and STOP_LIMIT_PRICE are also used as real column titles, and only for exit columns.
    ''' </summary>
    Private Const INDEX_HEADER As String = "Index"
    Private Const TIMESTAMP_HEADER As String = "Timestamp"
    Private Const TIMESTAMP_OFFSET_HEADER As String = "Offset"
    Private Const ISACTIVE_HEADER As String = "IsActive"
    Private Const SIGNAL_HEADER As String = "Signal"
    Private Const PRICE_HEADER As String = "Price"
    Private Const QUANTITY_HEADER As String = "Quantity"
    Private Const STOP_LIMIT_PRICE_HEADER As String = "StopLimitPrice"

    ''' <summary>
    ''' Limits how many rows a full reload shows. A partial update uses its own count and is not
    ''' limited by this.
    ''' </summary>
    Private Const MAX_NUMBER_OF_RECORDS As Integer = 10

    Private Sub DumpHeadersTrades(ByVal lv As ListView)
        Try
            ' Every call appends the whole column set, so it depends on ClearHeadersTrades
            ' removing the earlier columns. Otherwise each reselection would add columns again.
            Me.ClearHeadersTrades(lv)

            lv.Columns.Add(ISACTIVE_HEADER, 120, HorizontalAlignment.Center)
            ' The entry titles are literal text rather than the constants plus " - Entry".
            ' Renaming a constant changes the exit titles but not these.
            lv.Columns.Add("Signal - Entry", 120, HorizontalAlignment.Center)
            lv.Columns.Add("Price - Entry", 120, HorizontalAlignment.Center)
            lv.Columns.Add("Quantity - Entry", 120, HorizontalAlignment.Center)
            lv.Columns.Add("StopLimitPrice - Entry", 120, HorizontalAlignment.Center)

            Dim suffixExit As String

            ' With no trade selected, only the five entry columns are built, and ItemByName is
            ' never called with an empty name.
            Select Case Me.cmbTradesNames.Text
                Case ""
                    Exit Sub
                Case Else
                    ' The lookup uses the combo's text, so that text must exactly match a trade
                    ' definition name.
                    Dim curTradeDefinition As QUAREVIATradingSystemTradeDefinition = CType(Me.m_CurTradingSystem, ICQGTradingSystem).Definition.TradeDefinitions.ItemByName(Me.cmbTradesNames.Text)

                    Dim idxExit As Integer
                    ' Each exit adds four columns. With two exits the list has 5 + 2 × 4 = 13
                    ' columns. With no exits the loop does not run and only the entry columns
                    ' remain.
                    For idxExit = 0 To curTradeDefinition.Exits.Count - 1
                        suffixExit = " - Exit (" & curTradeDefinition.Exits.Item(idxExit).Name & ")"

                        lv.Columns.Add(SIGNAL_HEADER & suffixExit, 120, HorizontalAlignment.Center)
                        lv.Columns.Add(PRICE_HEADER & suffixExit, 120, HorizontalAlignment.Center)
                        lv.Columns.Add(QUANTITY_HEADER & suffixExit, 120, HorizontalAlignment.Center)
                        lv.Columns.Add(STOP_LIMIT_PRICE_HEADER & suffixExit, 120, HorizontalAlignment.Center)

                    Next idxExit
            End Select

        Catch ex As Exception
            modErrorHandler.ShowError(Me.Name, "DumpHeadersTrades", ex)
        End Try
    End Sub

    Private Sub DumpRecordsStatistics(ByVal addedStatisticsCount As Integer)
        ' Failures are reported here and not passed on to the caller. Because the rows are cleared
        ' first, an error part-way through can leave the list empty or partly filled.
        Try
            Me.ClearRecords(lvStatistics)

            Dim statsCollection As QUAREVIATradingSystemStatisticsCollection = CType(Me.m_CurTradingSystem, ICQGTradingSystem).Statistics

            ' An empty collection leaves the list cleared and goes no further.
            If (statsCollection.Count = 0) Then
                Return
            End If

            ' The added count equals the total only on a full load. In that case the view is
            ' limited to the newest 10 rows. Otherwise exactly the newly added rows are shown.
            If (addedStatisticsCount = statsCollection.Count) Then
                ' IIf returns Object and evaluates both arms, so the result must be cast back to
                ' Integer. Example: 25 of 25 becomes 10, and 4 of 4 stays 4.
                addedStatisticsCount = CType(IIf((addedStatisticsCount >= MAX_NUMBER_OF_RECORDS), MAX_NUMBER_OF_RECORDS, statsCollection.Count), Integer)
            End If

            ' Example: Count 25 with 10 to show gives idxStart 15. Count 25 with 3 added gives 22.
            Dim idxStart As Integer = statsCollection.Count - addedStatisticsCount
            Dim idx As Integer

            ' Walks from the newest row backwards, so the newest row lands at list position 0. The
            ' shown index is 1-based, so rows 24..15 appear as 25..16. UpdateRecordStatistics
            ' depends on this order.
            For idx = statsCollection.Count - 1 To idxStart Step -1
                Me.DumpRecordStatistics(lvStatistics, statsCollection(idx), idx + 1)
            Next idx
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpRecordsStatistics", ex)
        End Try
    End Sub

    Private Sub DumpRecordsTrades(ByVal addedTradesCount As Integer)
        Try
            Me.ClearRecords(lvTrades)

            Dim tradesCollection As QUAREVIATradingSystemTradesRows = CType(Me.m_CurTradingSystem, ICQGTradingSystem).TradesRows

            If (tradesCollection.Count = 0) Then
                Return
            End If

            ' Same limit as for statistics: a full load of trades shows at most the newest 10
            ' rows, and a partial update shows exactly the rows added.
            If (addedTradesCount = tradesCollection.Count) Then
                addedTradesCount = CType(IIf((addedTradesCount >= MAX_NUMBER_OF_RECORDS), MAX_NUMBER_OF_RECORDS, tradesCollection.Count), Integer)
            End If

            Dim idxStart As Integer = tradesCollection.Count - addedTradesCount
            Dim idx As Integer

            ' Newest trade first, with a 1-based index, matching the statistics list.
            For idx = tradesCollection.Count - 1 To idxStart Step -1
                Me.DumpRecordTrades(lvTrades, tradesCollection(idx), idx + 1)
            Next idx

            ' Runs only after the rows are in lvTrades. When there are no trades, the early return
            ' skips it, so lvTradesRelations is not refreshed then.
            Me.DumpTradeItemRelations(lvTrades, lvTradesRelations, cmbTradeItems)
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpRecordsTrades", ex)
        End Try
    End Sub

    Private Sub DumpFilterInfoStatistics()
        Try
            ' AndAlso keeps Status and Statistics from being read when no system is set. The date
            ' range is taken from data only when the request succeeded and returned at least one
            ' row.
            If (Not Me.m_CurTradingSystem Is Nothing AndAlso Me.m_CurTradingSystem.Status = eRequestStatus.rsSuccess AndAlso Me.m_CurTradingSystem.Statistics.Count > 0) Then
                ' The range runs from the timestamp of the first row in the collection to the
                ' timestamp of the last row.
                dtpStartRangeStatistics.Value = Me.m_CurTradingSystem.Statistics(0).Timestamp
                dtpEndRangeStatistics.Value = Me.m_CurTradingSystem.Statistics(Me.m_CurTradingSystem.Statistics.Count - 1).Timestamp
            Else
                ' With nothing to show, both ends are set to the current time, giving an
                ' empty-width range.
                dtpStartRangeStatistics.Value = Now
                dtpEndRangeStatistics.Value = Now
            End If

            ' The record range resets to 1..10. The 10 is a literal, so changing
            ' MAX_NUMBER_OF_RECORDS does not change this default. NumericUpDown throws when a
            ' value is outside its Minimum/Maximum, and the catch reports it.
            nudStartStatistics.Value = 1
            nudEndStatistics.Value = 10
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpFilterInfoStatistics", ex)
        End Try
    End Sub

    Private Sub DumpFilterInfoTrades()
        Try
            ' Same 1..10 reset as for statistics. It depends on the controls' ranges allowing both
            ' values.
            nudStartTrades.Value = 1
            nudEndTrades.Value = 10
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpFilterInfoTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one statistics row. The cell layout must stay identical to the one in
    ''' UpdateRecordStatistics, because that method replaces rows built here.
    ''' </summary>
    Private Sub DumpRecordStatistics(ByVal lv As ListView, ByVal tsStatistics As QUAREVIATradingSystemStatistics, ByVal recordIndex As Long)
        Try
            ' The row is in the list before its cells are filled. If a later step throws, a partly
            ' filled row stays visible. The item's own text is the first column and is left blank.
            Dim lvItem As ListViewItem = lv.Items.Add(New ListViewItem)

            ' SubItems.Add creates a cell holding the header name, and the assignment immediately
            ' replaces it with the value.
            lvItem.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString
            lvItem.SubItems.Add(TIMESTAMP_HEADER).Text = Me.GetValueAsString(tsStatistics.Timestamp, 1)
            lvItem.SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = Me.GetValueAsString(tsStatistics.TimestampOffset, 0)

            ' The request decides which statistics exist. A statistic that is not included adds no
            ' cell, so every later value moves one column to the left.
            Dim tsRequest As QUAREVIATradingSystemRequest = Me.m_CurTradingSystem.Request

            ' The order of these checks fixes the column order. Cells line up with the headers
            ' only while the headers follow this same order and the same inclusion tests.
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTradedContracts) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTradedContracts.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTradedContracts), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNClosedTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNClosedTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNClosedTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNClosedLongTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNClosedLongTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNClosedLongTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNClosedShortTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNClosedShortTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNClosedShortTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNLongEntries) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNLongEntries.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNLongEntries), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNShortEntries) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNShortEntries.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNShortEntries), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTotalLongTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTotalLongTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTotalLongTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTotalShortTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTotalShortTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTotalShortTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssOpenPosition) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssOpenPosition.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssOpenPosition), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMarketPosition) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMarketPosition.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMarketPosition), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPositionProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPositionProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPositionProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssSettlementProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssSettlementProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssSettlementProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedLongProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedLongProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedLongProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedShortProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedShortProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedShortProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalLongProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalLongProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalLongProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalShortProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalShortProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalShortProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssProfitability) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssProfitability.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssProfitability), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLongProfitability) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLongProfitability.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLongProfitability), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssShortProfitability) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssShortProfitability.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssShortProfitability), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAverageProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAverageProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAverageProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxDrawdown) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxDrawdown.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxDrawdown), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssProfitFactor) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssProfitFactor.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssProfitFactor), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAverageDrawdown) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAverageDrawdown.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAverageDrawdown), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTradableBars) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTradableBars.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTradableBars), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMinMargin) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMinMargin.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMinMargin), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxMargin) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxMargin.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxMargin), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAverageMargin) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAverageMargin.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAverageMargin), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssSharpeRatio) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssSharpeRatio.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssSharpeRatio), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssOpenTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssOpenTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssOpenTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTradeRecordID) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTradeRecordID.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTradeRecordID), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPortfolioValue) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPortfolioValue.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPortfolioValue), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLiquidPortfolioValue) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLiquidPortfolioValue.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLiquidPortfolioValue), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalPortfolioValue) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalPortfolioValue.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalPortfolioValue), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTransactionId) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTransactionId.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTransactionId), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTransactionTimestamp) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTransactionTimestamp.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTransactionTimestamp), 0)
        Catch ex As Exception
            modErrorHandler.ShowError(Me.Name, "DumpRecordStatistics", ex)
        End Try
    End Sub

    Private Sub DumpRecordTrades(ByVal lv As ListView, ByVal tsTradesRow As QUAREVIATradingSystemTradesRow, ByVal recordIndex As Long)
        Try
            ' The row is built for the trade currently selected in the combo. That is the same
            ' selection DumpHeadersTrades uses for the exit columns, so rows and headers match
            ' only while both are built with the same selection.
            Dim lvItem As ListViewItem = Me.CreateListViewItem(tsTradesRow, cmbTradesNames.Text, recordIndex)

            lv.Items.Add(lvItem)
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpRecordTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds one statistics row and swaps it in at that row's on-screen position. tsUpdateInfo
    ''' is not read.
    ''' </summary>
    Private Sub UpdateRecordStatistics(ByVal lv As ListView, ByVal tsStatistics As QUAREVIATradingSystemStatistics, ByVal tsUpdateInfo As QUAREVIA.ICQGTradingSystemUpdateInfo, ByVal recordIndex As Integer)
        Try
            ' The item is built unattached, so a failure while filling cells leaves the old row in
            ' place.
            Dim lvItem As New ListViewItem

            lvItem.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString
            lvItem.SubItems.Add(TIMESTAMP_HEADER).Text = Me.GetValueAsString(tsStatistics.Timestamp, 1)
            lvItem.SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = Me.GetValueAsString(tsStatistics.TimestampOffset, 0)

            Dim tsRequest As QUAREVIATradingSystemRequest = Me.m_CurTradingSystem.Request

            ' The cells must follow the order and inclusion tests in DumpRecordStatistics, or the
            ' updated row's cells would no longer match the row's columns.
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTradedContracts) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTradedContracts.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTradedContracts), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNClosedTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNClosedTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNClosedTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNClosedLongTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNClosedLongTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNClosedLongTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNClosedShortTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNClosedShortTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNClosedShortTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNLongEntries) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNLongEntries.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNLongEntries), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNShortEntries) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNShortEntries.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNShortEntries), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTotalLongTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTotalLongTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTotalLongTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTotalShortTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTotalShortTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTotalShortTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssOpenPosition) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssOpenPosition.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssOpenPosition), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMarketPosition) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMarketPosition.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMarketPosition), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPositionProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPositionProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPositionProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssSettlementProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssSettlementProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssSettlementProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedLongProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedLongProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedLongProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedShortProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedShortProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedShortProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalLongProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalLongProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalLongProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalShortProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalShortProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalShortProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssProfitability) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssProfitability.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssProfitability), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLongProfitability) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLongProfitability.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLongProfitability), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssShortProfitability) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssShortProfitability.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssShortProfitability), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAverageProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAverageProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAverageProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxDrawdown) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxDrawdown.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxDrawdown), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssProfitFactor) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssProfitFactor.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssProfitFactor), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAverageDrawdown) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAverageDrawdown.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAverageDrawdown), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNTradableBars) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNTradableBars.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNTradableBars), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMinMargin) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMinMargin.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMinMargin), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxMargin) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxMargin.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxMargin), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAverageMargin) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAverageMargin.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAverageMargin), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssSharpeRatio) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssSharpeRatio.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssSharpeRatio), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssOpenTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssOpenTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssOpenTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssClosedTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssClosedTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssClosedTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTradeRecordID) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTradeRecordID.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTradeRecordID), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPortfolioValue) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPortfolioValue.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPortfolioValue), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLiquidPortfolioValue) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLiquidPortfolioValue.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLiquidPortfolioValue), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTotalPortfolioValue) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTotalPortfolioValue.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTotalPortfolioValue), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTransactionId) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTransactionId.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTransactionId), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssTransactionTimestamp) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssTransactionTimestamp.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssTransactionTimestamp), 0)

            ' The list runs newest first with 1-based indexes, so the row for recordIndex sits at
            ' Count - recordIndex. Example: Count 25, recordIndex 25 gives position 0, and
            ' recordIndex 24 gives position 1. A row that is not on screen gives a position past
            ' the end. The indexer then throws, and the catch reports it.
            lv.Items.Item(CType(Me.m_CurTradingSystem.Statistics.Count - recordIndex, Integer)) = lvItem
        Catch ex As Exception
            modErrorHandler.ShowError(Me.Name, "UpdateRecordStatistics", ex)
        End Try
    End Sub
End Class
