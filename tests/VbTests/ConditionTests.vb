' Drives the condition form through its own controls and checks what it shows against the engine's
' condition objects. Each test gets a fresh form from the field initialiser. The constructor waits
' until the request button is enabled, and Dispose closes the form. Most tests go through
' RequestCondition, which loads the definitions, answers the settings dialog and waits for a final
' status. Current then looks up the resulting condition, and Rows and Expected turn a list view
' and the records into the same "index value" strings so the two can be compared.
Imports System.Reflection
Imports Condition
Imports QUAREVIA

Public Class ConditionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for every fact, so this initialiser gives each test
    ''' its own form and engine, with no state left over from another test.
    ''' </summary>
    Private ReadOnly m_Form As frmCondition = Start(Of frmCondition)()

    Public Sub New()
        ' The request button is only asserted enabled once pumping has let the connection come up;
        ' the tests that follow all depend on that.
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnRequest").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close comes before Dispose so the form's closing path runs; DataError_WebLinkAndClose
        ' shows that this path stops the engine.
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    Private Function Text(name As String) As String
        Return Ctl(Of Control)(m_Form, name).Text
    End Function

    Private Sub LoadDefinitions()
        Click(m_Form, "btnReqConditionDefinitions")
        ' The count of three is what later steps rely on:
        ' Definitions_FillTheCombosAndShowTheParameter picks index 2.
        Assert.True(PumpUntil(Function() Ctl(Of ComboBox)(m_Form, "cmbDefinition").Items.Count = 3))
    End Sub

    ''' <summary>Requests the first definition on EP, the dialog filled by settings; waits for the answer, gives the boxes seen.</summary>
    Private Function RequestCondition(settings As Action(Of Form), Optional symbol As String = "EP") As List(Of String)
        LoadDefinitions()
        ' The handler returns False for any form other than the settings dialog, so the other
        ' boxes are left to be collected rather than answered here.
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnRequest"),
                                  Function(f)
                                      If TypeOf f IsNot frmConditionRequestSettings Then Return False
                                      ' Posted, so that the boxes the settings open are answered too.
                                      f.BeginInvoke(Sub()
                                                        Ctl(Of TextBox)(f, "txtBaseExpression").Text = symbol
                                                        settings?.Invoke(f)
                                                        Click(f, "btnOK")
                                                    End Sub)
                                      Return True
                                  End Function)
        ' Both checks are needed: before any answer the label is empty, which already differs from
        ' the pending text, so testing only for "not pending" would pass at once.
        Assert.True(PumpUntil(Function() Text("lblStatus") <> eRequestStatus.rsPending.ToString() AndAlso Text("lblStatus") <> ""))
        ' The first collected entry is dropped, so the caller sees only the boxes raised while the
        ' settings were being filled. Request_DefaultsAndChangedParameter expects exactly one: the
        ' conversion error.
        Return boxes.Skip(1).ToList()
    End Function

    Private Function Rows(name As String) As String()
        ' Sub-item 1 holds the 1-based record index and sub-item 3 the value, which gives the same
        ' "index value" form that Expected builds.
        Return Ctl(Of ListView)(m_Form, name).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(3).Text).ToArray()
    End Function

    Private Function Current() As QUAREVIACondition
        ' The combo's text is the condition's id, so this returns the engine's object for the
        ' condition the form is showing.
        Return m_Form.CEL.AllConditions.ItemById(Text("cmbCondition"))
    End Function

    Private Function Expected(c As QUAREVIACondition, first As Integer, last As Integer) As String()
        ' The range is reversed to match the list views, which show the newest record first. For
        ' example, first 3 and last 5 give "6 v5", "5 v4", "4 v3", because the shown index is the
        ' record number plus one.
        Return Enumerable.Range(first, last - first + 1).Reverse().Select(Function(i) (i + 1) & " " & c.Item(i).Value.ToString()).ToArray()
    End Function

    Private Shared Sub PressEnter(box As Control)
        ' OnKeyDown is protected, so it is called through reflection; this raises the box's
        ' KeyDown handlers without needing focus or a real keystroke.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub Start_ShowsDataUpAndEnablesTheRequests()
        Assert.Equal("DATA Connection is UP", Text("lblDataConnection"))
        Assert.True(Ctl(Of Button)(m_Form, "btnReqConditionDefinitions").Enabled)
        Assert.False(Ctl(Of Button)(m_Form, "btnRemove").Enabled)
    End Sub

    <Fact>
    Public Sub Definitions_FillTheCombosAndShowTheParameter()
        LoadDefinitions()
        ' Right after loading, the first definition is already selected, so its name and first
        ' parameter fill the boxes without any further choice.
        Assert.Equal("CloseAboveAverage", Text("txtConditionName"))
        Assert.Equal("Length", Text("cmbParameter"))
        Assert.Equal("Bars in the average", Text("lblParameterComment"))
        Assert.Equal(eUserFormulaParameterType.eUFPT_Double.ToString(), Text("lblParameterType"))
        Ctl(Of ComboBox)(m_Form, "cmbDefinition").SelectedIndex = 2
        Assert.Equal("BigMove", Text("txtConditionName"))
        Assert.Equal((0.05).ToString(), Text("lblParameterDefaultValue"))
    End Sub

    <Fact>
    Public Sub Request_DefaultsAndChangedParameter_ShowTheEnginesResults()
        Dim shown As String = Nothing
        ' Inside the dialog, "abc" is tried first and is refused with a conversion box; "5" is
        ' then accepted. shown is read before OK, while the dialog's list still exists.
        Dim boxes = RequestCondition(Sub(f)
                                         Dim list = Ctl(Of ListView)(f, "lvParameters")
                                         list.Items(0).Selected = True
                                         For Each value In {"abc", "5"}
                                             Ctl(Of TextBox)(f, "txtParameterValue").Text = value
                                             Click(f, "btnChangeValue")
                                         Next
                                         shown = list.Items(0).SubItems(5).Text
                                     End Sub)
        Assert.Equal("5", shown)
        Assert.Equal({"Conversion error: Incorrect type of value!"}, boxes)
        Assert.Equal(eRequestStatus.rsSuccess.ToString(), Text("lblStatus"))
        Assert.Equal("Length - 5", Ctl(Of ListBox)(m_Form, "lstRPParameters").Items(0))
        ' With no settings changed, the request keeps its defaults: a range from 0 to -10 and
        ' intraday period 1.
        Assert.Equal("All sessions (31)", Text("lblRPSessionsFilter"))
        Assert.Equal({"0", "-10", "1", "EP"}, {Text("lblRPRangeStart"), Text("lblRPRangeEnd"), Text("lblRPIntradayPeriod"), Text("lblRPBaseExpression")})
        Dim c = Current()
        ' Only the last five records are listed in the main list view.
        Assert.Equal(Expected(c, c.Count - 5, c.Count - 1), Rows("lvCondition"))
        Assert.Equal(c.EndTimestamp.ToString("dd/MM/yyyy HH:mm"), Text("lblOEnd"))
    End Sub

    <Fact>
    Public Sub Request_EverySetting_ShowsInTheRequestParameters()
        ' The line time is read before the request, because the date-to-date range is expected to
        ' run from one day before it to it.
        Dim lineTime = m_Form.CEL.Environment.LineTime
        RequestCondition(Sub(f)
                             Ctl(Of RadioButton)(f, "optDateDate").Checked = True
                             Ctl(Of CheckBox)(f, "chkIncludeEnd").Checked = True
                             Ctl(Of ComboBox)(f, "cmbHistoricalPeriod").SelectedItem = eHistoricalPeriod.eHP_Daily
                             Ctl(Of ComboBox)(f, "cmbContinuationType").SelectedItem = eTimeSeriesContinuationType.eTSCT_NonstopBackAdj
                             Ctl(Of CheckBox)(f, "chkEqualizeCloses").Checked = True
                             Ctl(Of NumericUpDown)(f, "nudDaysBeforeExpiration").Value = 5
                             Ctl(Of CheckBox)(f, "chkSessionsCustomFilter").Checked = True
                             Ctl(Of TextBox)(f, "txtSessionsFilter").Text = "1,2"
                             Ctl(Of CheckBox)(f, "chkSFDailyFromIntraday").Checked = True
                             Ctl(Of ComboBox)(f, "cmbSubscriptionLevel").SelectedItem = eTimeSeriesSubscriptionLevel.eTSSL_Recalc
                             Ctl(Of NumericUpDown)(f, "nudRecalcPeriod").Value = 7
                         End Sub)
        Assert.Equal({lineTime.AddDays(-1).ToString("dd/MM/yyyy HH:mm"), lineTime.ToString("dd/MM/yyyy HH:mm"), "True"},
                     {Text("lblRPRangeStart"), Text("lblRPRangeEnd"), Text("lblRPIncludeEnd")})
        Assert.Equal({eHistoricalPeriod.eHP_Daily.ToString(), eTimeSeriesContinuationType.eTSCT_NonstopBackAdj.ToString(), "True", "5", "1,2", eSessionFlag.eSF_DailyFromIntraday.ToString(), "7"},
                     {Text("lblRPHistoricalPeriod"), Text("lblRPContinuation"), Text("lblRPEqualizeCloses"), Text("lblRPDaysBeforeExpiration"), Text("lblRPSessionsFilter"), Text("lblRPSessionFlags"), Text("lblRPRecalcPeriod")})
        ' Daily bars over a one-day range with the end included give exactly two records.
        Assert.Equal(2, Current().Count)
    End Sub

    <Fact>
    Public Sub Cancel_SendsNothing_AndAnUnknownNameShowsTheErrorBox()
        LoadDefinitions()
        ' Cancel closes the dialog, and no condition is added, as the empty combo shows.
        AnswerDialogs(Sub() Click(m_Form, "btnRequest"),
                      Function(f)
                          Click(f, "btnCancel")
                          Return True
                      End Function)
        Assert.Empty(Ctl(Of ComboBox)(m_Form, "cmbCondition").Items)
        Ctl(Of TextBox)(m_Form, "txtConditionName").Text = "NoSuchCondition"
        ' With no handler, every box is simply collected; an unknown name fails before any
        ' settings dialog opens.
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnRequest"))
        Assert.Single(boxes)
        Assert.Contains("Incorrect condition name: NoSuchCondition", boxes(0))
        Assert.Empty(Ctl(Of ComboBox)(m_Form, "cmbCondition").Items)
    End Sub

    <Fact>
    Public Sub UnknownSymbol_ShowsTheFailureAndItsError()
        ' With Nothing as settings, the null-conditional call skips the settings and only the
        ' symbol is set.
        RequestCondition(Nothing, "NOSUCH")
        Assert.Equal(eRequestStatus.rsFailed.ToString(), Text("lblStatus"))
        Assert.Equal("Incorrect symbol: NOSUCH", Text("lblError"))
        ' The failure shows up on the status and error labels alone, with no box outside those the
        ' test expects.
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Live_LateResultsJoin_AndTheLastFiveFollow()
        RequestCondition(Sub(f)
                             Ctl(Of RadioButton)(f, "optDateDate").Checked = True
                             Ctl(Of CheckBox)(f, "chkUpdatesEnabled").Checked = True
                         End Sub)
        Dim c = Current()
        Dim first = c.Count
        ' The wait needs at least two records beyond the first answer, and the top row must
        ' already show the newest, whose 1-based index equals Count.
        Assert.True(PumpUntil(Function() c.Count > first + 1 AndAlso Rows("lvCondition")(0).StartsWith(c.Count & " ")))
        Assert.Equal(Expected(c, c.Count - 5, c.Count - 1), Rows("lvCondition"))
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub SeveralConditions_ChooseRemoveAndRemoveAll()
        RequestCondition(Nothing, "EP")
        RequestCondition(Nothing, "CLE")
        Dim combo = Ctl(Of ComboBox)(m_Form, "cmbCondition")
        combo.SelectedIndex = 0
        ' Choosing index 0 switches the request panel to the EP condition; the wait covers the
        ' refresh.
        Assert.True(PumpUntil(Function() Text("lblRPBaseExpression") = "EP"))
        Click(m_Form, "btnRemove")
        ' After the chosen condition is removed, the panel moves to the one that is left.
        Assert.Equal("CLE", Text("lblRPBaseExpression"))
        Assert.Single(combo.Items)
        Click(m_Form, "btnRemoveAll")
        Assert.Empty(combo.Items)
        Assert.Equal("", Text("lblRPBaseExpression"))
        Assert.False(Ctl(Of Button)(m_Form, "btnRemove").Enabled)
    End Sub

    <Fact>
    Public Sub Tags_WriteThenRead()
        RequestCondition(Nothing)
        Dim name = Ctl(Of TextBox)(m_Form, "txtTagName"), value = Ctl(Of TextBox)(m_Form, "txtTagValue")
        name.Text = "note"
        value.Text = "hello"
        ' Enter in the value box writes the tag and empties both boxes; Enter in the name box then
        ' reads the value back.
        PressEnter(value)
        Assert.Equal("", name.Text & value.Text)
        name.Text = "note"
        PressEnter(name)
        Assert.Equal("hello", value.Text)
    End Sub

    <Fact>
    Public Sub Filter_ByIndexAndByTime_WithTheFormsChecks()
        RequestCondition(Nothing)
        Dim c = Current()
        Ctl(Of NumericUpDown)(m_Form, "nudStart").Value = 2
        Ctl(Of NumericUpDown)(m_Form, "nudEnd").Value = 4
        Click(m_Form, "btnShow")
        ' The up-down values are 1-based and inclusive: 2 to 4 maps to records 1 to 3.
        Assert.Equal(Expected(c, 1, 3), Rows("lvShownCondition"))
        Ctl(Of NumericUpDown)(m_Form, "nudEnd").Value = c.Count + 1
        ' An end of Count + 1 lies past the last record. Split keeps only the text before the
        ' first colon, which is the kind of error.
        Assert.Equal({"Incorrect range"}, AnswerDialogs(Sub() Click(m_Form, "btnShow")).Select(Function(b) b.Split(":"c)(0)))
        Ctl(Of RadioButton)(m_Form, "optTimeInterval").Checked = True
        Click(m_Form, "btnShow")
        ' The time interval starts out covering every record, so the whole condition is listed.
        Assert.Equal(Expected(c, 0, c.Count - 1), Rows("lvShownCondition"))
        Dim start = Ctl(Of DateTimePicker)(m_Form, "dtpStartRange")
        ' Moving the start one day earlier puts it before the first record, and it is refused like
        ' a bad index range.
        start.Value = start.Value.AddDays(-1)
        Assert.Equal({"Incorrect range"}, AnswerDialogs(Sub() Click(m_Form, "btnShow")).Select(Function(b) b.Split(":"c)(0)))
    End Sub

    <Fact>
    Public Sub DataError_WebLinkAndClose()
        Dim engine As CQGCELClass = EngineOf(m_Form)
        Dim boxes = AnswerDialogs(Sub()
                                      ' Code 102 gives the restart hint after the engine's own
                                      ' text; the pump lets the box appear inside AnswerDialogs.
                                      engine.RaiseDataError(102, "Lost.")
                                      Pump(300)
                                  End Sub)
        Assert.Equal({"Condition: Lost. Restart the application."}, boxes)
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
        m_Form.Close()
        ' Closing the form stops the engine.
        Assert.False(engine.IsStarted)
    End Sub

End Class
