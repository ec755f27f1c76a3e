' Exercises the trading-system form: loading definitions, requesting systems through the settings
' dialog, and reading statistics, trades and trade relations against the engine's own collections.
' Each test gets a fresh form, waits for the request button, and is closed and disposed by
' Dispose. Every test that requests a system calls LoadDefinitions first; Request then waits for
' the status it is told to expect. Rows are read with Cells: the first cell is the leading column,
' which the tests expect to be empty, and the second is the 1-based record index.
Imports System.Reflection
Imports QUAREVIA
Imports TradingSystem

Public Class TradingSystemTests
    Implements IDisposable

    Private ReadOnly m_Form As frmTradingSystem = Start(Of frmTradingSystem)()

    Public Sub New()
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnRequest").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>
    ''' Gives tests the engine behind the form, so they can read its collections and raise its
    ''' events directly.
    ''' </summary>
    Private Function Engine() As CQGCELClass
        Return EngineOf(m_Form)
    End Function

    Private Function Text(name As String) As String
        Return Ctl(Of Control)(m_Form, name).Text
    End Function

    Private Sub LoadDefinitions()
        Click(m_Form, "btnReqTradingSystemDefinitions")
        ' The definitions combo is waited on until it has at least one item, so later selections
        ' and requests can rely on it.
        Assert.True(PumpUntil(Function() Ctl(Of ComboBox)(m_Form, "cmbDefinition").Items.Count > 0))
    End Sub

    ''' <summary>Requests a system on the symbol, bars 0 to -40, through the settings dialog; setup changes it before OK.</summary>
    Private Sub Request(symbol As String, Optional setup As Action(Of Form) = Nothing, Optional status As String = "rsSuccess")
        ' The combo count before the dialog proves afterwards that exactly one system was added,
        ' whether the request then succeeds or fails.
        Dim count As Integer = Ctl(Of ComboBox)(m_Form, "cmbTradingSystem").Items.Count
        AnswerDialogs(Sub() Click(m_Form, "btnRequest"),
                      Function(f)
                          Ctl(Of TextBox)(f, "txtBaseExpression").Text = symbol
                          ' With a start of 0, an end of -40 gives 41 bars, which is why a default
                          ' request yields 41 statistics records.
                          Ctl(Of NumericUpDown)(f, "nudEndRange").Value = -40
                          ' setup runs after the defaults, so it can override the end range, as
                          ' the Notifications and Show tests do.
                          If setup IsNot Nothing Then setup(f)
                          Click(f, "btnOK")
                          Return True
                      End Function)
        Assert.Equal(count + 1, Ctl(Of ComboBox)(m_Form, "cmbTradingSystem").Items.Count)
        ' The current status is passed as the failure message, so a timeout reports what the form
        ' actually showed.
        Assert.True(PumpUntil(Function() Text("lblStatus") = status), Text("lblStatus"))
    End Sub

    Private Shared Sub Level(f As Form, level As eTimeSeriesSubscriptionLevel)
        Ctl(Of ComboBox)(f, "cmbSubscriptionLevel").SelectedItem = level
    End Sub

    Private Shared Sub PressEnter(box As TextBox)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Function Cells(lv As String, row As Integer) As String()
        Return Ctl(Of ListView)(m_Form, lv).Items(row).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub Start_ShowsDataUpAndEnablesRequests()
        Assert.Equal("DATA Connection is UP", Text("lblDataConnection"))
        Assert.True(Ctl(Of Button)(m_Form, "btnReqTradingSystemDefinitions").Enabled)
        Assert.False(Ctl(Of Button)(m_Form, "btnRemove").Enabled)
    End Sub

    <Fact>
    Public Sub Definitions_ShowTheirParametersTradesAndExits()
        LoadDefinitions()
        Assert.Equal("MA Crossover", Text("cmbDefinition"))
        Assert.Equal({"MACROSS", "2.5", "Per contract", "MA Crossover"}, {Text("lblAbbreviation"), Text("lblCommission"), Text("lblCommissionType"), Text("txtTradingSystemName")})
        Assert.Equal({"Fast", "ufptInteger", "3", "Bars of the fast moving average"}, {Text("cmbParameter"), Text("lblParameterType"), Text("lblParameterDefaultValue"), Text("lblParameterComment")})
        Assert.Equal({"Long", "tsBuy", "otMarket", "False", "False"}, {Text("cmbTrade"), Text("lblTradeSide"), Text("lblEntryOrderType"), Text("lblEntryAllowEntryOnExit"), Text("lblEntryAllowPyramids")})
        Assert.Equal({"Target", "Stop", "Reverse"}, Ctl(Of ComboBox)(m_Form, "cmbExit").Items.Cast(Of String)())
        Assert.Equal("otLimit", Text("lblExitOrderType"))
        Ctl(Of ComboBox)(m_Form, "cmbTrade").SelectedIndex = 1
        Ctl(Of ComboBox)(m_Form, "cmbExit").SelectedIndex = 1
        Assert.Equal({"tsSell", "otStopLimit", "True", "otStopLimit"}, {Text("lblTradeSide"), Text("lblEntryOrderType"), Text("lblEntryAllowEntryOnExit"), Text("lblExitOrderType")})
        Ctl(Of ComboBox)(m_Form, "cmbParameter").SelectedIndex = 2
        Assert.Equal({eUserFormulaParameterType.ufptDouble.ToString, "12"}, {Text("lblParameterType"), Text("lblParameterDefaultValue")})
        Ctl(Of ComboBox)(m_Form, "cmbDefinition").SelectedIndex = 1
        Assert.Equal({"TREND", "Rider", "True", "Turn"}, {Text("lblAbbreviation"), Text("cmbTrade"), Text("lblEntryAllowPyramids"), Text("cmbExit")})
    End Sub

    <Fact>
    Public Sub Request_ShowsItsSettingsAndTheEnginesLastRecords()
        LoadDefinitions()
        Request("EP", Sub(f)
                          Level(f, eTimeSeriesSubscriptionLevel.tslNone)
                          Dim parameters As ListView = Ctl(Of ListView)(f, "lvParameters")
                          parameters.Items(0).Selected = True
                          ' Sets the first parameter, Fast, to 2; the request panel later lists it
                          ' as "Fast - 2".
                          Ctl(Of TextBox)(f, "txtParameterValue").Text = "2"
                          Click(f, "btnChangeValue")
                          Assert.Equal("2", parameters.Items(0).SubItems(5).Text)
                          Dim included As CheckedListBox = Ctl(Of CheckedListBox)(f, "chlstStatistics")
                          included.SetItemChecked(included.Items.IndexOf(eTradingSystemStatistic.tssAvgTrade), False)
                      End Sub)
        Assert.Equal({"MA Crossover", "EP", "0", "-40", "All sessions (31)", eTimeSeriesSubscriptionLevel.tslNone.ToString}, {Text("lblRPTradingSystemDefinitionName"), Text("lblRPBaseExpression"), Text("lblRPRangeStart"), Text("lblRPRangeEnd"), Text("lblRPSessionsFilter"), Text("lblRPSubscriptionLevel")})
        Assert.Equal("Fast - 2", Ctl(Of ListBox)(m_Form, "lstRPParameters").Items(0))
        Dim system As QUAREVIATradingSystem = Engine().AllTradingSystems(0)
        ' 41 records, one per bar from 0 to -40.
        Assert.Equal(41, system.Statistics.Count)
        ' Newest first: the statistics the request kept, under their own titles, as the engine computed them.
        Dim statistics As ListView = Ctl(Of ListView)(m_Form, "lvStatistics")
        ' Only 10 of the 41 records are shown.
        Assert.Equal(10, statistics.Items.Count)
        Assert.Equal({"Index", "Timestamp", "Offset", "tssProfitFactor"}, statistics.Columns.Cast(Of ColumnHeader)().Skip(1).Select(Function(c) c.Text))
        Dim last As QUAREVIATradingSystemStatistics = system.Statistics(40)
        ' Row 0 is record 40, so its index reads "41" and its offset "0"; values the engine marks
        ' invalid appear as "N/A" through GetValue.
        Assert.Equal({"", "41", last.Timestamp.ToString("dd/MM/yyyy HH:mm:ss.fff"), "0", GetValue(last.Value(eTradingSystemStatistic.tssProfitFactor))}, Cells("lvStatistics", 0))
        ' Trades: the first trade's entry and its three exits, four cells each.
        Dim trades As ListView = Ctl(Of ListView)(m_Form, "lvTrades")
        Assert.Equal("Long", Text("cmbTradesNames"))
        Assert.Equal(10, trades.Items.Count)
        Assert.Equal(22, trades.Columns.Count)
        Dim trade As QUAREVIATradingSystemTrade = system.TradesRows(40).ItemByName("Long")
        ' Cells 4 to 7 hold the entry part of the row: signaled, active, entry signal and entry
        ' price.
        Assert.Equal({trade.Signaled.ToString, trade.IsActive.ToString, trade.TradeEntry.Signal.ToString, GetValue(trade.TradeEntry.Price)}, Cells("lvTrades", 0).Skip(4).Take(4))
        ' The item combo lists the trade and then each of its exits as "trade - exit".
        Assert.Equal({"Long", "Long - Target", "Long - Stop", "Long - Reverse"}, Ctl(Of ComboBox)(m_Form, "cmbTradeItems").Items.Cast(Of String)())
    End Sub

    Private Shared Function GetValue(value As Object) As String
        ' Equals on the boxed value matches by type, so a Double can only equal InvalidDouble and
        ' an Integer only InvalidInt; either one shows as "N/A", as the form shows it.
        Return If(value.Equals(CQGCELClass.InvalidDouble) OrElse value.Equals(CQGCELClass.InvalidInt), "N/A", value.ToString())
    End Function

    <Fact>
    Public Sub Request_CancelSendsNothingAndAnUnknownSymbolShowsTheError()
        LoadDefinitions()
        AnswerDialogs(Sub() Click(m_Form, "btnRequest"),
                      Function(f)
                          Click(f, "btnCancel")
                          Return True
                      End Function)
        ' Cancel leaves the engine with no systems at all.
        Assert.Equal(0, Engine().AllTradingSystems.Count)
        ' The unknown symbol still adds a combo entry, but its status ends as "rsFailed".
        Request("NOSUCH", status:="rsFailed")
        Assert.Equal("Incorrect symbol: NOSUCH", Text("lblError"))
        Assert.Equal(0, Ctl(Of ListView)(m_Form, "lvStatistics").Items.Count)
        ' With no records there is nothing to show, so the show button stays disabled.
        Assert.False(Ctl(Of Button)(m_Form, "btnShowStatistics").Enabled)
    End Sub

    <Fact>
    Public Sub Notifications_RedrawTheLastRecords()
        LoadDefinitions()
        Request("EP", Sub(f) Ctl(Of NumericUpDown)(f, "nudEndRange").Value = -80)
        ' The late bars' records are inserted one a tick, each insert redrawn, up to the 81 bars of the range.
        Dim count As Integer = Engine().AllTradingSystems(0).Statistics.Count
        ' Fewer than 80 records at first, so the wait below must see an insert: with 60 records,
        ' for example, the top index has to become "61".
        Assert.True(count < 80)
        Assert.True(PumpUntil(Function() Cells("lvStatistics", 0)(1) = CStr(count + 1)))
        ' Both lists must then reach index 81, the last bar, which is allowed a longer wait of
        ' 20000.
        Assert.True(PumpUntil(Function() Cells("lvTrades", 0)(1) = "81" AndAlso Cells("lvStatistics", 0)(1) = "81", 20000))
        ' Each bar: every tick updates the forming bar's row in place.
        Dim statistics As ListView = Ctl(Of ListView)(m_Form, "lvStatistics")
        Dim trades As ListView = Ctl(Of ListView)(m_Form, "lvTrades")
        Dim firstStatistics As ListViewItem = statistics.Items(0), firstTrades As ListViewItem = trades.Items(0)
        ' IsNot compares references: the top rows must be replaced by new ListViewItems while the
        ' index stays "81".
        Assert.True(PumpUntil(Function() statistics.Items(0) IsNot firstStatistics AndAlso trades.Items(0) IsNot firstTrades))
        Assert.Equal("81", Cells("lvTrades", 0)(1))
        ' Each tick: every tick adds a record of the forming bar, with the next offset.
        Request("EP", Sub(f) Level(f, eTimeSeriesSubscriptionLevel.tslEachTick))
        ' This second system keeps the default end of -40, so its last bar is record 41; the first
        ' tick adds record 42 at offset 1, with 41 just below it in the statistics.
        Assert.True(PumpUntil(Function() Cells("lvTrades", 0)(1) = "42" AndAlso Cells("lvStatistics", 0)(1) = "42", 20000))
        Assert.Equal("1", Cells("lvTrades", 0)(3))
        Assert.Equal("41", Cells("lvStatistics", 1)(1))
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Show_ListsTheChosenRecordsAndARowsRelations()
        LoadDefinitions()
        ' 200 bars: the day's prices cross more than once in them.
        Request("EP", Sub(f)
                          Level(f, eTimeSeriesSubscriptionLevel.tslNone)
                          Ctl(Of NumericUpDown)(f, "nudEndRange").Value = -199
                      End Sub)
        Dim system As QUAREVIATradingSystem = Engine().AllTradingSystems(0)
        Dim tabs As TabControl = Ctl(Of TabControl)(m_Form, "tcTradingSystem")
        tabs.SelectedTab = Ctl(Of TabPage)(m_Form, "tpStatistics")
        ' The index range 3 to 5 is listed in ascending order, unlike the newest-first live views.
        Ctl(Of NumericUpDown)(m_Form, "nudStartStatistics").Value = 3
        Ctl(Of NumericUpDown)(m_Form, "nudEndStatistics").Value = 5
        Click(m_Form, "btnShowStatistics")
        Assert.Equal({"3", "4", "5"}, Ctl(Of ListView)(m_Form, "lvShownStatistics").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        Ctl(Of RadioButton)(m_Form, "optTimeIntervalStatistics").Checked = True
        Assert.True(Ctl(Of GroupBox)(m_Form, "gbTimeIntervalStatistics").Visible)
        Assert.False(Ctl(Of GroupBox)(m_Form, "gbIndexIntervalStatistics").Visible)
        ' Times of records 10 and 11 (0-based) bring back their 1-based indices 11 and 12, both
        ' ends included.
        Ctl(Of DateTimePicker)(m_Form, "dtpStartRangeStatistics").Value = system.Statistics(10).Timestamp
        Ctl(Of DateTimePicker)(m_Form, "dtpEndRangeStatistics").Value = system.Statistics(11).Timestamp
        Click(m_Form, "btnShowStatistics")
        Assert.Equal({"11", "12"}, Ctl(Of ListView)(m_Form, "lvShownStatistics").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        ' Trades 1 to 200 of the trade (Long or Short) whose entry an exit closed last; the relations
        ' of that row.
        Dim trade As String = Nothing, index As Integer = -1
        ' Later rows overwrite earlier ones, and Short overwrites Long on the same row, so the
        ' last matching pair is the one kept.
        For i As Integer = 0 To 199
            For Each name As String In {"Long", "Short"}
                If system.TradesRows(i).ItemByName(name).TradeEntry.RelatedExits.Count > 0 Then trade = name : index = i
            Next
        Next
        Assert.NotNull(trade)
        tabs.SelectedTab = Ctl(Of TabPage)(m_Form, "tpTrades")
        Ctl(Of ComboBox)(m_Form, "cmbTradesNames").SelectedItem = trade
        Ctl(Of NumericUpDown)(m_Form, "nudEndTrades").Value = 200
        Click(m_Form, "btnShowTrades")
        Dim shown As ListView = Ctl(Of ListView)(m_Form, "lvShownTrades")
        ' All 200 rows are shown in index order, so shown row index is that record.
        Assert.Equal(200, shown.Items.Count)
        Dim exit1 As QUAREVIATradeExit = system.TradesRows(index).ItemByName(trade).TradeEntry.RelatedExits(0)
        shown.Items(index).Selected = True
        ' The entry's relation row names the exit's timestamp, offset 0 and "trade - exit".
        Assert.Equal({"", exit1.Trade.Timestamp.ToString("dd/MM/yyyy HH:mm:ss.fff"), "0", trade & " - " & exit1.Definition.Name}, Cells("lvShownTradesRelations", 0))
        ' The exit's item lists the entry back.
        Dim exitRow As Integer = shown.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(2).Text = exit1.Trade.Timestamp.ToString("dd/MM/yyyy HH:mm:ss.fff")).Index
        ' The item combo is switched to the exit before its row is selected, so the relations
        ' belong to the exit.
        Ctl(Of ComboBox)(m_Form, "cmbShownTradeItems").SelectedItem = trade & " - " & exit1.Definition.Name
        shown.Items(exitRow).Selected = True
        Assert.Equal({"", shown.Items(index).SubItems(2).Text, "0", trade}, Cells("lvShownTradesRelations", 0))
    End Sub

    <Fact>
    Public Sub Systems_ChooseTagRemoveAndRemoveAll()
        LoadDefinitions()
        Request("EP")
        Request("CLE")
        Dim systems As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbTradingSystem")
        ' Ids are the definition's abbreviation plus a running number, and the newest request
        ' becomes the current one, so CLE is shown.
        Assert.Equal({"MACROSS-1", "MACROSS-2"}, systems.Items.Cast(Of String)())
        Assert.Equal("CLE", Text("lblRPBaseExpression"))
        systems.SelectedIndex = 0
        Assert.Equal("EP", Text("lblRPBaseExpression"))
        ' Tags: Enter in the value box stores the value, Enter in the name box reads it back.
        Dim name As TextBox = Ctl(Of TextBox)(m_Form, "txtTagName"), value As TextBox = Ctl(Of TextBox)(m_Form, "txtTagValue")
        name.Text = "ROW"
        value.Text = "7"
        PressEnter(value)
        ' Enter in the value box clears both boxes and stores the tag on the engine's system.
        Assert.Equal({"", "", "7"}, {name.Text, value.Text, CStr(Engine().AllTradingSystems.ItemById("MACROSS-1").Tag("ROW"))})
        name.Text = "ROW"
        PressEnter(name)
        Assert.Equal("7", value.Text)
        Click(m_Form, "btnRemove")
        Assert.Equal({"MACROSS-2"}, systems.Items.Cast(Of String)())
        ' After MACROSS-1 is removed, the remaining system becomes the one shown.
        Assert.Equal("CLE", Text("lblRPBaseExpression"))
        Assert.Equal(1, Engine().AllTradingSystems.Count)
        Click(m_Form, "btnRemoveAll")
        Assert.Equal(0, Engine().AllTradingSystems.Count)
        ' Remove all empties the engine and blanks the status.
        Assert.Equal("", Text("lblStatus"))
        ' Lets late notifications for the removed systems arrive; none of them may reach
        ' Unexpected.
        Pump(1200)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub DataError_ShowsTheHintForItsCode()
        Dim boxes = AnswerDialogs(Sub()
                                      ' Code 102 must give one box with "TradingSystem: ", the
                                      ' message and the restart hint.
                                      Engine().RaiseDataError(102, "Lost.")
                                      Pump(500)
                                  End Sub)
        Assert.Equal({"TradingSystem: Lost. Restart the application."}, boxes)
    End Sub

    <Fact>
    Public Sub WebLink_OpensTheProductPage()
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
    End Sub

    <Fact>
    Public Sub Close_ShutsTheEngineDown()
        Dim engine As CQGCELClass = Me.Engine()
        ' Closing alone, before Dispose, must already stop the engine.
        m_Form.Close()
        Assert.False(engine.IsStarted)
    End Sub

End Class
