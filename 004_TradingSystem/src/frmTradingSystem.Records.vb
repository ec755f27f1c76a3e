' Fills the form's statistics and trades list views from the trading system held in
' m_CurTradingSystem, and formats every cell through GetValueAsString. DumpHeadersTrades lays out
' the entry columns plus four columns per exit of the trade named in cmbTradesNames.
' CreateListViewItem builds trade rows in that same cell order, both for the full dump and for
' single-row updates. DumpRecordsStatistics and DumpRecordsTrades list only the newly added
' records, newest first. UpdateRecordStatistics and UpdateRecordTrades overwrite one listed row at
' position Count minus the record index, which only matches that newest-first order. The
' DumpFilterInfo methods reset the filter controls.
Imports QUAREVIA

Partial Public Class frmTradingSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The trading system every method here reads. Only DumpFilterInfoStatistics tests it for
    ''' Nothing, so the other methods need it set before they run; with Nothing they end in their
    ''' Catch blocks and ShowError.
    ''' </summary>
    Private m_CurTradingSystem As QUAREVIATradingSystem

    ''' <summary>
    ''' The definitions of the last TradingSystemDefinitionsResolved, that the definition, parameter,
    ''' trade and exit combos look their items up in by name.
    ''' </summary>
    Private m_CurTradingSystemDefs As QUAREVIATradingSystemDefinitions

    ''' <summary>
    ''' These header names are passed to SubItems.Add only as each cell's first text, which every
    ''' caller overwrites at once with the value. ISACTIVE_HEADER and the four per-exit names also
    ''' label the columns in DumpHeadersTrades.
    ''' </summary>
    Private Const INDEX_HEADER As String = "Index"
    Private Const TIMESTAMP_HEADER As String = "Timestamp"
    Private Const TIMESTAMP_OFFSET_HEADER As String = "Offset"
    Private Const ISACTIVE_HEADER As String = "IsActive"
    Private Const SIGNAL_HEADER As String = "Signal"
    Private Const PRICE_HEADER As String = "Price"
    Private Const QUANTITY_HEADER As String = "Quantity"
    Private Const STOP_LIMIT_PRICE_HEADER As String = "StopLimitPrice"
    Private Const SIGNALED_HEADER As String = "Signaled"
    Private Const RELATED_ITEM_NAME_HEADER As String = "Related Item"

    ''' <summary>
    ''' Joins a trade name and an exit name (and a parameter name and its value). Trade names must
    ''' not hold it, or an exit item can't be told from the trade's entry item.
    ''' </summary>
    Private Const NAME_SPLITTER As String = " - "

    ''' <summary>
    ''' Caps the rows listed when a dump's added count equals the whole collection, as on a first
    ''' load. Partial adds are listed in full whatever their size; for example, 30 added out of 50
    ''' lists 30 rows.
    ''' </summary>
    Private Const MAX_NUMBER_OF_RECORDS As Integer = 10

    ''' <summary>
    ''' Rebuilds the trades columns: IsActive and the entry's four columns always, then four more
    ''' for each exit of the selected trade. Rows built by CreateListViewItem must use the same
    ''' trade name, or the cell and column counts differ.
    ''' </summary>
    Private Sub DumpHeadersTrades(ByVal lv As ListView)
        Try
            Me.ClearHeadersTrades(lv)

            lv.Columns.Add(ISACTIVE_HEADER, 120, HorizontalAlignment.Center)
            lv.Columns.Add("Signal - Entry", 120, HorizontalAlignment.Center)
            lv.Columns.Add("Price - Entry", 120, HorizontalAlignment.Center)
            lv.Columns.Add("Quantity - Entry", 120, HorizontalAlignment.Center)
            lv.Columns.Add("StopLimitPrice - Entry", 120, HorizontalAlignment.Center)

            Dim suffixExit As String

            ' An empty selection leaves only the IsActive and entry columns. The Exit Sub inside
            ' Try skips the exit loop without raising an error.
            Select Case Me.cmbTradesNames.Text
                Case ""
                    Exit Sub
                Case Else
                    ' The definition is reached through the ICQGTradingSystem interface. The combo
                    ' text must name a trade definition, because that definition's Exits drive the
                    ' loop below.
                    Dim curTradeDefinition As QUAREVIATradingSystemTradeDefinition = CType(Me.m_CurTradingSystem, ICQGTradingSystem).Definition.TradeDefinitions.ItemByName(Me.cmbTradesNames.Text)

                    Dim idxExit As Integer
                    ' Exits are walked by index in definition order, the same order
                    ' CreateListViewItem follows, so each group of four columns lines up with that
                    ' exit's cells.
                    For idxExit = 0 To curTradeDefinition.Exits.Count - 1
                        ' For an exit named Stop, the suffix is " - Exit (Stop)", which gives
                        ' headers such as "Price - Exit (Stop)".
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

    ''' <summary>
    ''' Lists the newest addedStatisticsCount statistics records in lvStatistics, with the newest at
    ''' the top, each labelled with its 1-based record number.
    ''' </summary>
    Private Sub DumpRecordsStatistics(ByVal addedStatisticsCount As Integer)
        Try
            Me.ClearRecords(lvStatistics)

            Dim statsCollection As QUAREVIATradingSystemStatisticsCollection = CType(Me.m_CurTradingSystem, ICQGTradingSystem).Statistics

            ' An empty collection returns before any row is built.
            If (statsCollection.Count = 0) Then
                Return
            End If

            ' When every record is new, at most MAX_NUMBER_OF_RECORDS rows are listed. With 25
            ' records and 25 added, the count becomes 10; with 6 and 6, it stays 6. IIf evaluates
            ' both branches, which does no harm here since both are plain values.
            If (addedStatisticsCount = statsCollection.Count) Then
                addedStatisticsCount = CType(IIf((addedStatisticsCount >= MAX_NUMBER_OF_RECORDS), MAX_NUMBER_OF_RECORDS, statsCollection.Count), Integer)
            End If

            ' idxStart is the oldest record to list. With 25 records and 10 to show, it is 15, so
            ' idx runs from 24 down to 15 and the rows read 25 down to 16.
            Dim idxStart As Integer = statsCollection.Count - addedStatisticsCount
            Dim idx As Integer

            ' Walking downward puts the newest record in row 0, the layout UpdateRecordStatistics
            ' relies on when it computes Count minus the record index.
            For idx = statsCollection.Count - 1 To idxStart Step -1
                Me.DumpRecordStatistics(lvStatistics, statsCollection(idx), idx + 1)
            Next idx
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpRecordsStatistics", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like DumpRecordsStatistics, but for the trades rows of the selected trade, and then
    ''' refreshes the trade relations view.
    ''' </summary>
    Private Sub DumpRecordsTrades(ByVal addedTradesCount As Integer)
        Try
            Me.ClearRecords(lvTrades)

            Dim tradesCollection As QUAREVIATradingSystemTradesRows = CType(Me.m_CurTradingSystem, ICQGTradingSystem).TradesRows

            If (tradesCollection.Count = 0) Then
                Return
            End If

            ' The same cap applies: with 3 rows and 3 added, all 3 are listed; with 40 and 40,
            ' only rows 40 down to 31.
            If (addedTradesCount = tradesCollection.Count) Then
                addedTradesCount = CType(IIf((addedTradesCount >= MAX_NUMBER_OF_RECORDS), MAX_NUMBER_OF_RECORDS, tradesCollection.Count), Integer)
            End If

            Dim idxStart As Integer = tradesCollection.Count - addedTradesCount
            Dim idx As Integer

            For idx = tradesCollection.Count - 1 To idxStart Step -1
                Me.DumpRecordTrades(lvTrades, tradesCollection(idx), idx + 1)
            Next idx

            ' Runs only after the rows are listed, and only when at least one trades row exists,
            ' since the empty case returned above. It receives the trades list, the relations list
            ' and the trade items combo.
            Me.DumpTradeItemRelations(lvTrades, lvTradesRelations, cmbTradeItems)
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpRecordsTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the statistics date range to span the first and last records' timestamps. It uses Now
    ''' for both ends when there is no successful result with records. AndAlso keeps Status and
    ''' Statistics from being read on Nothing.
    ''' </summary>
    Private Sub DumpFilterInfoStatistics()
        Try
            If (Not Me.m_CurTradingSystem Is Nothing AndAlso Me.m_CurTradingSystem.Status = eRequestStatus.rsSuccess AndAlso Me.m_CurTradingSystem.Statistics.Count > 0) Then
                dtpStartRangeStatistics.Value = Me.m_CurTradingSystem.Statistics(0).Timestamp
                dtpEndRangeStatistics.Value = Me.m_CurTradingSystem.Statistics(Me.m_CurTradingSystem.Statistics.Count - 1).Timestamp
            Else
                dtpStartRangeStatistics.Value = Now
                dtpEndRangeStatistics.Value = Now
            End If

            ' Resets the record range to 1 through 10 in both branches. This is the same 10 as
            ' MAX_NUMBER_OF_RECORDS but written as a literal, so changing the constant leaves this
            ' range at 10.
            nudStartStatistics.Value = 1
            nudEndStatistics.Value = 10
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpFilterInfoStatistics", ex)
        End Try
    End Sub

    Private Sub DumpFilterInfoTrades()
        Try
            ' Resets the trades record range to 1 through 10, as the statistics filter does, but
            ' with no date range to set.
            nudStartTrades.Value = 1
            nudEndTrades.Value = 10
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpFilterInfoTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one statistics row. The item is added to the list first and filled afterwards;
    ''' because Add returns the added item, the cells appear in the listed row.
    ''' </summary>
    Private Sub DumpRecordStatistics(ByVal lv As ListView, ByVal tsStatistics As QUAREVIATradingSystemStatistics, ByVal recordIndex As Long)
        Try
            ' A new ListViewItem already holds one sub-item, its own empty text, so the Index cell
            ' and every cell after it start at the second column.
            Dim lvItem As ListViewItem = lv.Items.Add(New ListViewItem)

            lvItem.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString
            ' Passing 1 and 0 to the Boolean parameter converts to True and False, so only the
            ' timestamp shows seconds and milliseconds.
            lvItem.SubItems.Add(TIMESTAMP_HEADER).Text = Me.GetValueAsString(tsStatistics.Timestamp, 1)
            lvItem.SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = Me.GetValueAsString(tsStatistics.TimestampOffset, 0)

            ' Only statistics included in the request get a cell. Excluded ones are skipped rather
            ' than left blank, so each cell's column depends on the request's set, and any column
            ' layout must use this same order and test.
            Dim tsRequest As QUAREVIATradingSystemRequest = Me.m_CurTradingSystem.Request

            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNetStdev) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNetStdev.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNetStdev), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssWinAvgTP) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssWinAvgTP.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssWinAvgTP), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNet) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNet.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNet), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssSharpeRatio) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssSharpeRatio.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssSharpeRatio), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssDD) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssDD.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssDD), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPayoffRatio) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPayoffRatio.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPayoffRatio), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssProfitFactor) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssProfitFactor.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssProfitFactor), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPercentProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPercentProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPercentProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssWinAvgBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssWinAvgBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssWinAvgBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLossAvgBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLossAvgBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLossAvgBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumWins) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumWins.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumWins), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumLosses) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumLosses.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumLosses), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumBreakeven) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumBreakeven.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumBreakeven), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMAXNumberOfRecords) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMAXNumberOfRecords.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMAXNumberOfRecords), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLongestLoss) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLongestLoss.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLongestLoss), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgTrade) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgTrade.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgTrade), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxTrade) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxTrade.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxTrade), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMinTrade) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMinTrade.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMinTrade), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumUpDays) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumUpDays.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumUpDays), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumDownDays) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumDownDays.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumDownDays), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumZeroDays) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumZeroDays.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumZeroDays), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgWinDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgWinDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgWinDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgLossDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgLossDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgLossDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxDD) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxDD.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxDD), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMinDD) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMinDD.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMinDD), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNetDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNetDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNetDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssCum) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssCum.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssCum), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssCumDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssCumDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssCumDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssGrossProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssGrossProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssGrossProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssGrossLoss) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssGrossLoss.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssGrossLoss), 0)
        Catch ex As Exception
            modErrorHandler.ShowError(Me.Name, "DumpRecordStatistics", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one trades row built for the trade currently named in cmbTradesNames. That text must
    ''' be the one DumpHeadersTrades used for the columns, or the cells drift from their headers.
    ''' </summary>
    Private Sub DumpRecordTrades(ByVal lv As ListView, ByVal tsTradesRow As QUAREVIATradingSystemTradesRow, ByVal recordIndex As Long)
        Try
            Dim lvItem As ListViewItem = Me.CreateListViewItem(tsTradesRow, cmbTradesNames.Text, recordIndex)

            lv.Items.Add(lvItem)
        Catch ex As Exception
            modErrorHandler.ShowError("frmTradingSystem", "DumpRecordTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds one statistics row with the same cell order as DumpRecordStatistics, then swaps it
    ''' in whole.
    ''' </summary>
    Private Sub UpdateRecordStatistics(ByVal lv As ListView, ByVal tsStatistics As QUAREVIATradingSystemStatistics, ByVal tsUpdateInfo As QUAREVIA.ICQGTradingSystemUpdateInfo, ByVal recordIndex As Integer)
        Try
            ' The row is built off the list, so it replaces the shown row in one assignment
            ' instead of adding cells to it.
            Dim lvItem As New ListViewItem

            lvItem.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString
            lvItem.SubItems.Add(TIMESTAMP_HEADER).Text = Me.GetValueAsString(tsStatistics.Timestamp, 1)
            lvItem.SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = Me.GetValueAsString(tsStatistics.TimestampOffset, 0)

            Dim tsRequest As QUAREVIATradingSystemRequest = Me.m_CurTradingSystem.Request

            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNetStdev) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNetStdev.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNetStdev), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssWinAvgTP) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssWinAvgTP.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssWinAvgTP), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNet) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNet.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNet), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssSharpeRatio) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssSharpeRatio.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssSharpeRatio), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssDD) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssDD.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssDD), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPayoffRatio) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPayoffRatio.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPayoffRatio), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssProfitFactor) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssProfitFactor.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssProfitFactor), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssPercentProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssPercentProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssPercentProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssWinAvgBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssWinAvgBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssWinAvgBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLossAvgBar) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLossAvgBar.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLossAvgBar), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumTrades) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumTrades.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumTrades), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumWins) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumWins.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumWins), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumLosses) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumLosses.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumLosses), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumBreakeven) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumBreakeven.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumBreakeven), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMAXNumberOfRecords) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMAXNumberOfRecords.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMAXNumberOfRecords), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssLongestLoss) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssLongestLoss.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssLongestLoss), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgTrade) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgTrade.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgTrade), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxTrade) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxTrade.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxTrade), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMinTrade) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMinTrade.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMinTrade), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumUpDays) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumUpDays.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumUpDays), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumDownDays) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumDownDays.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumDownDays), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNumZeroDays) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNumZeroDays.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNumZeroDays), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgWinDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgWinDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgWinDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssAvgLossDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssAvgLossDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssAvgLossDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMaxDD) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMaxDD.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMaxDD), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssMinDD) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssMinDD.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssMinDD), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssNetDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssNetDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssNetDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssCum) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssCum.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssCum), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssCumDay) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssCumDay.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssCumDay), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssGrossProfit) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssGrossProfit.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssGrossProfit), 0)
            If (tsRequest.IsStatisticIncluded(eTradingSystemStatistic.tssGrossLoss) = True) Then lvItem.SubItems.Add(eTradingSystemStatistic.tssGrossLoss.ToString).Text = Me.GetValueAsString(tsStatistics.Value(eTradingSystemStatistic.tssGrossLoss), 0)

            ' Rows are listed newest first, so record r sits at position Count minus r; with 25
            ' records, record 25 is at 0 and record 16 at 9. recordIndex must be a listed record,
            ' and Count must be unchanged since the dump. A position beyond the listed rows
            ' throws, and the exception goes to ShowError.
            lv.Items.Item(CType(Me.m_CurTradingSystem.Statistics.Count - recordIndex, Integer)) = lvItem
        Catch ex As Exception
            modErrorHandler.ShowError(Me.Name, "UpdateRecordStatistics", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one trades row for the named trade, with cells in the order DumpHeadersTrades builds
    ''' the columns: Index, Timestamp, Offset, Signaled, IsActive, then Signal, Price, Quantity and
    ''' StopLimitPrice of the entry and of each exit in definition order.
    ''' </summary>
    Private Function CreateListViewItem(ByVal tsTradesRow As QUAREVIATradingSystemTradesRow, ByVal tradeName As String, ByVal recordIndex As Long) As ListViewItem
        Dim lvItem As New ListViewItem
        ' tradeName picks one trade out of the row; the row's other trades get no cells.
        Dim tsTrade As QUAREVIATradingSystemTrade = tsTradesRow.ItemByName(tradeName)

        lvItem.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString
        lvItem.SubItems.Add(TIMESTAMP_HEADER).Text = Me.GetValueAsString(tsTradesRow.Timestamp, 1)
        lvItem.SubItems.Add(TIMESTAMP_OFFSET_HEADER).Text = Me.GetValueAsString(tsTradesRow.TimestampOffset, 0)
        ' Signaled and IsActive come before the entry group in every row.
        lvItem.SubItems.Add(SIGNALED_HEADER).Text = Me.GetValueAsString(tsTrade.Signaled, 0)
        lvItem.SubItems.Add(ISACTIVE_HEADER).Text = Me.GetValueAsString(tsTrade.IsActive, 0)

        With tsTrade.TradeEntry
            lvItem.SubItems.Add(SIGNAL_HEADER).Text = Me.GetValueAsString(.Signal, 0)
            lvItem.SubItems.Add(PRICE_HEADER).Text = Me.GetValueAsString(.Price, 0)
            lvItem.SubItems.Add(QUANTITY_HEADER).Text = Me.GetValueAsString(.Quantity, 0)
            lvItem.SubItems.Add(STOP_LIMIT_PRICE_HEADER).Text = Me.GetValueAsString(.StopLimitPrice, 0)
        End With

        ' Exits follow the trade definition's order and are fetched from TradeExits by name. This
        ' keeps the cells lined up with the header groups even if TradeExits is ordered
        ' differently.
        For Each curTradeExitDefinition As QUAREVIATradeExitDefinition In tsTrade.Definition.Exits
            With tsTrade.TradeExits.ItemByName(curTradeExitDefinition.Name)
                lvItem.SubItems.Add(SIGNAL_HEADER).Text = Me.GetValueAsString(.Signal, 0)
                lvItem.SubItems.Add(PRICE_HEADER).Text = Me.GetValueAsString(.Price, 0)
                lvItem.SubItems.Add(QUANTITY_HEADER).Text = Me.GetValueAsString(.Quantity, 0)
                lvItem.SubItems.Add(STOP_LIMIT_PRICE_HEADER).Text = Me.GetValueAsString(.StopLimitPrice, 0)
            End With
        Next curTradeExitDefinition

        Return lvItem
    End Function

    ''' <summary>
    ''' Rebuilds one trades row and swaps it in at that row's on-screen position, as
    ''' UpdateRecordStatistics does for statistics. tsUpdateInfo is not read.
    ''' </summary>
    Private Sub UpdateRecordTrades(ByVal lv As ListView, ByVal tsTradesRow As QUAREVIATradingSystemTradesRow, ByVal tsUpdateInfo As QUAREVIA.ICQGTradingSystemUpdateInfo, ByVal recordIndex As Integer)
        Try
            ' With 40 trades rows listed as 40 down to 31, an update for record 35 replaces
            ' position 5. A record outside the listed rows gives a position past the end, and that
            ' exception goes to ShowError.
            lv.Items.Item(Me.m_CurTradingSystem.TradesRows.Count - recordIndex) = Me.CreateListViewItem(tsTradesRow, cmbTradesNames.Text, recordIndex)
        Catch ex As Exception
            modErrorHandler.ShowError(Me.Name, "UpdateRecordTrades", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A value as the form shows it: N/A for one that CEL reports invalid, a date as dd/MM/yyyy
    ''' HH:mm (with seconds and milliseconds for record timestamps), anything else as its text.
    ''' </summary>
    Private Function GetValueAsString(ByVal val As Object, Optional ByVal includeMilliseconds As Boolean = False) As String
        ' The validity check runs first, so an invalid date also prints N/A instead of a formatted
        ' date.
        If Not CEL.IsValid(val) Then Return "N/A"
        ' In a custom format, "/" and ":" are replaced by the current culture's date and time
        ' separators, so the output can use other characters than slashes and colons.
        If TypeOf val Is Date Then Return CDate(val).ToString(If(includeMilliseconds, "dd/MM/yyyy HH:mm:ss.fff", "dd/MM/yyyy HH:mm"))
        ' Numbers and Booleans use their own ToString, which for numbers follows the current
        ' culture's decimal separator.
        Return val.ToString
    End Function
End Class
