' Drives the ticks form through its own controls and checks what it shows against the tick
' collection the engine holds. xUnit builds a new instance for each test, so the field initializer
' starts a fresh form, the constructor waits until requests can be made, and Dispose closes and
' disposes the form afterwards. Most tests first call Request, which fills the settings dialog and
' waits for the status to leave pending, then read labels and list rows by control name. Tick list
' rows come newest first, and their second column holds the tick's 1-based index.
Imports System.Reflection
Imports QUAREVIA
Imports Ticks

Public Class TicksTests
    Implements IDisposable

    ''' <summary>
    ''' Runs before the constructor body, so every test gets a form of its own.
    ''' </summary>
    Private ReadOnly m_Form As frmTicks = Start(Of frmTicks)()

    Public Sub New()
        ' No test body runs until the request button is enabled; if it never is, this assertion
        ' fails the test during construction.
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnRequest").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close comes first so the form's closing events run; Close_ShutsTheEngineDown shows that
        ' closing alone stops the engine.
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>Request, then the settings dialog filled as a user would and closed with OK or Cancel; the answer once it came.</summary>
    Private Function Request(symbol As String, type As String, filter As eTickFilter, Optional button As String = "btnOK") As QUAREVIATicks
        ' type names the range radio button to check, and filter is put into the filter combo as
        ' the enum value itself; button names the dialog button to click, so "btnCancel" takes the
        ' cancel path.
        AnswerDialogs(Sub() Click(m_Form, "btnRequest"),
                      Function(f)
                          Ctl(Of TextBox)(f, "txtSymbol").Text = symbol
                          Ctl(Of RadioButton)(f, type).Checked = True
                          Ctl(Of ComboBox)(f, "cmbTicksFilter").SelectedItem = filter
                          Click(f, button)
                          Return True
                      End Function)
        ' The new request is looked up by the id the ticks combo shows; after a cancel the combo
        ' is empty, the lookup gives Nothing and Cancel_SendsNothing asserts that.
        Dim ticks As QUAREVIATicks = m_Form.CEL.AllTicks.ItemById(Ctl(Of ComboBox)(m_Form, "cmbTicks").Text)
        ' Only a sent request has a status to wait on; waiting just until it leaves "rsPending"
        ' lets callers then assert either "rsSuccess" or "rsFailed".
        If ticks IsNot Nothing Then Assert.True(PumpUntil(Function() Ctl(Of Label)(m_Form, "lblStatus").Text <> "rsPending"))
        Return ticks
    End Function

    Private Function Rows(name As String) As ListView.ListViewItemCollection
        Return Ctl(Of ListView)(m_Form, name).Items
    End Function

    Private Function Text(name As String) As String
        Return Ctl(Of Control)(m_Form, name).Text
    End Function

    Private Sub PressEnter(name As String)
        ' OnKeyDown is protected on Control, so reflection calls it to run the box's KeyDown
        ' handling with Enter as typing would, with no keyboard focus needed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of TextBox)(m_Form, name), {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub Start_ShowsDataUp()
        Assert.Equal("DATA Connection is UP", Text("lblDataConnection"))
    End Sub

    <Fact>
    Public Sub Request_ShowsTheTicksOfTheSymbolRangeAndFilter()
        ' A time-range request with the trade filter: the labels must read "tsrTimeRange" and
        ' "tfTrade", and every listed row must be of type "tptTrade".
        Dim ticks As QUAREVIATicks = Request("EP", "optTimeRange", eTickFilter.tfTrade)
        Assert.Equal({ticks.Id}, Ctl(Of ComboBox)(m_Form, "cmbTicks").Items.Cast(Of String)())
        Assert.Equal("rsSuccess", Text("lblStatus"))
        Assert.Equal({"EP", "tsrTimeRange", "All sessions (31)", "tfTrade"}, {Text("lblRPSymbol"), Text("lblRPType"), Text("lblRPSessionsFilter"), Text("lblRPTicksFilter")})
        Assert.Equal(ticks.Request.RangeStart.ToString("dd/MM/yyyy HH:mm"), Text("lblRPRangeStart"))
        Assert.Equal(ticks.EndTimestamp.ToString("dd/MM/yyyy HH:mm"), Text("lblOEnd"))
        Assert.InRange(ticks.StartTimestamp, ticks.Request.RangeStart, ticks.Request.RangeEnd)
        Assert.InRange(ticks.EndTimestamp, ticks.Request.RangeStart, ticks.Request.RangeEnd)
        ' The list holds 100 rows even though the collection can be larger; its top row carries
        ' the collection's count, so the newest tick is first.
        Assert.Equal(100, Rows("lvTicks").Count)
        Assert.Equal(ticks.Count.ToString(), Rows("lvTicks")(0).SubItems(1).Text)
        Assert.All(Rows("lvTicks").Cast(Of ListViewItem)(), Sub(r) Assert.Equal("tptTrade", r.SubItems(5).Text))
        Assert.InRange(CDbl(Rows("lvTicks")(0).SubItems(3).Text), 6000, 7700)
    End Sub

    <Fact>
    Public Sub Cancel_SendsNothing()
        ' Cancel sends nothing: Request returns Nothing and the combo of requests stays empty.
        Assert.Null(Request("EP", "optSinceTime", eTickFilter.tfNone, "btnCancel"))
        Assert.Empty(Ctl(Of ComboBox)(m_Form, "cmbTicks").Items)
    End Sub

    <Fact>
    Public Sub UnknownSymbol_ShowsTheErrorInRed()
        Request("NOSUCH", "optSinceTime", eTickFilter.tfNone)
        Assert.Equal("rsFailed", Text("lblStatus"))
        Assert.Equal("Incorrect symbol: NOSUCH", Text("lblError"))
        Assert.Equal(Drawing.Color.Red, Ctl(Of Label)(m_Form, "lblError").ForeColor)
        Assert.Empty(Rows("lvTicks"))
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Notify_PutsNewTicksOnTop()
        ' A since-time notify request stays live, so the collection keeps growing while the test
        ' pumps.
        Dim ticks As QUAREVIATicks = Request("CLE", "optSinceTimeNotify", eTickFilter.tfNone)
        Dim first As Integer = ticks.Count
        ' The newest tick on top, once the engine added some.
        Assert.True(PumpUntil(Function() ticks.Count > first AndAlso Rows("lvTicks")(0).SubItems(1).Text = ticks.Count.ToString()))
        ' After new ticks go in on top there are still 100 rows, and the end label follows the
        ' newest tick.
        Assert.Equal(100, Rows("lvTicks").Count)
        Assert.Equal(ticks.EndTimestamp.ToString("dd/MM/yyyy HH:mm"), Text("lblOEnd"))
    End Sub

    <Fact>
    Public Sub CurrentNotify_StartsWithTheLatestTick()
        Dim ticks As QUAREVIATicks = Request("ENQ", "optCurrentNotify", eTickFilter.tfNone)
        ' A current-notify request has no range start, so the label shows "N/A"; the list then
        ' fills as ticks arrive.
        Assert.Equal("N/A", Text("lblRPRangeStart"))
        Assert.Equal("rsSuccess", Text("lblStatus"))
        Assert.True(PumpUntil(Function() Rows("lvTicks").Count > 1 AndAlso Rows("lvTicks")(0).SubItems(1).Text = ticks.Count.ToString()))
    End Sub

    <Fact>
    Public Sub Requests_AreSelectedRemovedAndStopped()
        ' Three live requests; selecting index 0 shows EP, so the combo lists them in request
        ' order.
        Dim ep As QUAREVIATicks = Request("EP", "optSinceTimeNotify", eTickFilter.tfNone)
        Request("ZNE", "optCurrentNotify", eTickFilter.tfNone)
        Request("ACME", "optSinceTimeNotify", eTickFilter.tfBid)
        Dim combo As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbTicks")
        combo.SelectedIndex = 0
        Assert.Equal("EP", Text("lblRPSymbol"))
        Click(m_Form, "btnRemove")
        ' Removing takes the collection out of the engine, not only out of the combo.
        Assert.Null(m_Form.CEL.AllTicks.ItemById(ep.Id))
        Assert.Equal(2, combo.Items.Count)
        ' Once EP is gone, the labels describe ACME, the last request, not ZNE.
        Assert.Equal("ACME", Text("lblRPSymbol"))
        Click(m_Form, "btnRemoveAll")
        Assert.Empty(combo.Items)
        ' Gives the removed live requests time to deliver anything late; none of it may end up in
        ' Unexpected.
        Pump(1500)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Tags_AreWrittenReadAndCleared()
        Request("EP", "optSinceTime", eTickFilter.tfNone)
        ' Each round stores "colour" with Enter in the value box, which clears the name box, then
        ' reads it back with Enter in the name box: "blue" comes back as "blue", while " " comes
        ' back as "".
        For Each value As String In {"blue", " "}
            Ctl(Of TextBox)(m_Form, "txtTagName").Text = "colour"
            Ctl(Of TextBox)(m_Form, "txtTagValue").Text = value
            PressEnter("txtTagValue")
            Assert.Equal("", Text("txtTagName"))
            Ctl(Of TextBox)(m_Form, "txtTagName").Text = "colour"
            PressEnter("txtTagName")
            Assert.Equal(value.Trim(), Text("txtTagValue"))
        Next
    End Sub

    <Fact>
    Public Sub ShowByIndex_ListsTheRangeAndRefusesATooLongOne()
        Dim ticks As QUAREVIATicks = Request("EP", "optSinceTime", eTickFilter.tfNone)
        ' Indices are 1-based: 11 to 20 gives ten rows, newest first, so row 0 shows "20" with the
        ' timestamp of ticks(19), and row 9 shows "11".
        Ctl(Of NumericUpDown)(m_Form, "nudStart").Value = 11
        Ctl(Of NumericUpDown)(m_Form, "nudEnd").Value = 20
        Click(m_Form, "btnShow")
        Assert.Equal({"20", "11"}, {Rows("lvShownTicks")(0).SubItems(1).Text, Rows("lvShownTicks")(9).SubItems(1).Text})
        Assert.Equal(ticks(19).Timestamp.ToString("dd/MM/yyyy HH:mm:ss.fff"), Rows("lvShownTicks")(0).SubItems(2).Text)
        ' With an end of 511 the range is refused: Show raises exactly one message box, and its
        ' text starts with the range error.
        Ctl(Of NumericUpDown)(m_Form, "nudEnd").Value = 511
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnShow"))
        Assert.StartsWith("Incorrect range: The start index must be smaller", Assert.Single(boxes))
    End Sub

    <Fact>
    Public Sub ShowByTime_ListsTheTicksOfTheMinutesOrSaysThereAreNone()
        Dim ticks As QUAREVIATicks = Request("EP", "optSinceTime", eTickFilter.tfNone)
        ' Switching to time mode shows the time group and hides the index group.
        Ctl(Of RadioButton)(m_Form, "optTimeInterval").Checked = True
        Assert.True(Ctl(Of GroupBox)(m_Form, "gbTimeInterval").Visible)
        Assert.False(Ctl(Of GroupBox)(m_Form, "gbIndexInterval").Visible)
        ' A minute whose first second holds a tick; the pickers show minutes and keep what they
        ' were given below them (here 999 ms).
        Dim minute As Date = Enumerable.Range(1, ticks.Count - 1).Select(Function(i) ticks(i).Timestamp).First(Function(t) t.Second = 0)
        ' Dropping the milliseconds gives the exact start of the minute, e.g. 10:05:00.000 from a
        ' tick at 10:05:00.123.
        minute = minute.AddMilliseconds(-minute.Millisecond)
        ' In that example the pickers get 10:05:00.999 and 10:06:00.999, yet the expected ticks
        ' run from 10:05:00.000 up to but not including 10:07:00.000, so the end minute counts
        ' whole.
        Ctl(Of DateTimePicker)(m_Form, "dtpStartRange").Value = minute.AddMilliseconds(999)
        Ctl(Of DateTimePicker)(m_Form, "dtpEndRange").Value = minute.AddMinutes(1).AddMilliseconds(999)
        Click(m_Form, "btnShow")
        Dim expected = Enumerable.Range(0, ticks.Count).Where(Function(i) ticks(i).Timestamp >= minute AndAlso ticks(i).Timestamp < minute.AddMinutes(2))
        ' The expected list is the matching 0-based indices, made 1-based and reversed so the
        ' newest comes first.
        Assert.Equal(expected.Reverse().Select(Function(i) (i + 1).ToString()), Rows("lvShownTicks").Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text))
        ' The test expects no ticks in the minute three hours earlier, and exactly one no-data
        ' message box for it.
        Ctl(Of DateTimePicker)(m_Form, "dtpStartRange").Value = minute.AddHours(-3)
        Ctl(Of DateTimePicker)(m_Form, "dtpEndRange").Value = minute.AddHours(-3)
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnShow"))
        Assert.Equal({"No data to be shown: There is no data to be shown for the given interval."}, boxes)
    End Sub

    <Fact>
    Public Sub DataError_ShowsTheHintForItsCode()
        Dim engine As CQGCELClass = EngineOf(m_Form)
        Dim boxes = AnswerDialogs(Sub()
                                      ' Code 102 raised by the engine must give one box holding
                                      ' "Ticks: ", the message and the restart hint.
                                      engine.RaiseDataError(102, "Data lost.")
                                      Pump(500)
                                  End Sub)
        Assert.Equal({"Ticks: Data lost. Restart the application."}, boxes)
    End Sub

    <Fact>
    Public Sub WebLink_OpensTheProductPage()
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
    End Sub

    <Fact>
    Public Sub Close_ShutsTheEngineDown()
        Dim engine As CQGCEL = m_Form.CEL
        ' Closing alone, before Dispose runs, must already stop the engine.
        m_Form.Close()
        Assert.False(engine.IsStarted)
    End Sub

End Class
