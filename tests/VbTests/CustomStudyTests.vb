' Drives the custom study form and checks it against the engine's study objects. The constructor
' waits for the connection and then loads the definitions, so every test starts with a definition
' chosen. RequestStudy answers the settings dialog, waits until the study and its status label
' agree, and returns the study. The later assertions compare list rows, where the newest record
' comes first, with the study's records. An EngineOf handle lets the tests push live updates and
' data errors.
Imports System.Reflection
Imports CustomStudy
Imports QUAREVIA

Public Class CustomStudyTests
    Implements IDisposable

    Private ReadOnly m_Form As frmCustomStudy = Start(Of frmCustomStudy)()

    Public Sub New()
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnReqCustomStudyDefinitions").Enabled))
        Click(m_Form, "btnReqCustomStudyDefinitions")
        ' The name box is filled only once the definitions have arrived, so waiting on it is
        ' enough.
        Assert.True(PumpUntil(Function() Ctl(Of TextBox)(m_Form, "txtCustomStudyName").Text <> ""))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>Requests a study of the symbol through the settings dialog (updates off unless configure turns them on), OK, and waits for it to resolve.</summary>
    Private Function RequestStudy(symbol As String, Optional configure As Action(Of Form) = Nothing) As QUAREVIACustomStudy
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnRequest"),
                                  Function(f)
                                      If Not TypeOf f Is frmCustomStudyRequestSettings Then Return False
                                      Ctl(Of TextBox)(f, "txtBaseExpression").Text = symbol
                                      ' Updates are turned off before configure runs, so configure
                                      ' can turn them back on for the live test.
                                      Ctl(Of CheckBox)(f, "chkUpdatesEnabled").Checked = False
                                      If configure IsNot Nothing Then configure(f)
                                      Click(f, "btnOK")
                                      Return True
                                  End Function)
        ' The one collected entry is the settings dialog itself; any other box would make the
        ' count larger.
        Assert.Equal(1, boxes.Count)
        Dim study As QUAREVIACustomStudy = m_Form.CEL.AllCustomStudies.ItemById(Ctl(Of ComboBox)(m_Form, "cmbCustomStudy").Text)
        ' Waiting on both the status and its label makes sure the form has shown the final status,
        ' not just that the engine has it.
        Assert.True(PumpUntil(Function() study.Status <> eRequestStatus.rsPending AndAlso Text("lblStatus") = study.Status.ToString()))
        Return study
    End Function

    Private Function Text(name As String) As String
        Return Ctl(Of Control)(m_Form, name).Text
    End Function

    Private Function TopRow() As String()
        ' Columns are ID, Index, Timestamp and then one per curve, so index 4 is the Average
        ' curve.
        Return Ctl(Of ListView)(m_Form, "lvCustomStudy").Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    Private Sub PressEnter(name As String)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of TextBox)(m_Form, name), {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub Start_ShowsDataUpAndEnablesBothRequests()
        Assert.Equal("DATA Connection is UP", Text("lblDataConnection"))
        Assert.True(Ctl(Of Button)(m_Form, "btnRequest").Enabled AndAlso Ctl(Of Button)(m_Form, "btnReqCustomStudyDefinitions").Enabled)
    End Sub

    <Fact>
    Public Sub Definitions_ShowTheChosenDefinitionAndParameter()
        Assert.Equal({"Moving Average Envelope", "Price Momentum"}, Ctl(Of ComboBox)(m_Form, "cmbDefinition").Items.Cast(Of String)())
        Assert.Equal("MAE", Text("lblAbbreviation"))
        Assert.Equal({"Upper", "Average", "Lower"}, Ctl(Of ListBox)(m_Form, "lstCurve").Items.Cast(Of String)())
        Ctl(Of ComboBox)(m_Form, "cmbParameter").SelectedIndex = 1
        Assert.Equal("Distance of the bands from the average, in percent", Text("lblParameterComment"))
        Assert.Equal("1.5", Text("lblParameterDefaultValue"))
        Ctl(Of ComboBox)(m_Form, "cmbDefinition").SelectedIndex = 1
        ' The second definition has a single curve and an integer parameter.
        Assert.Equal({"PMOM", "Price Momentum", "Momentum", eUserFormulaParameterType.ufptInteger.ToString()},
                     {Text("lblAbbreviation"), Text("txtCustomStudyName"), Ctl(Of ListBox)(m_Form, "lstCurve").Items(0), Text("lblParameterType")})
    End Sub

    <Fact>
    Public Sub Request_ShowsTheStudyComputedFromTheDialogsSettings()
        Dim study = RequestStudy("EP", Sub(f)
                                           Dim lv = Ctl(Of ListView)(f, "lvParameters")
                                           ' Item 1 is the Percent parameter; setting it to 2
                                           ' makes the bands 2 percent from the average.
                                           lv.Items(1).Selected = True
                                           Ctl(Of TextBox)(f, "txtParameterValue").Text = "2"
                                           Click(f, "btnChangeValue")
                                       End Sub)
        Assert.Equal(eRequestStatus.rsSuccess.ToString(), Text("lblStatus"))
        Assert.Equal({"Period - 10", "Percent - 2"}, Ctl(Of ListBox)(m_Form, "lstRPParameters").Items.Cast(Of String)())
        Assert.Equal({"EP", "0", "-10", "All sessions (31)"}, {Text("lblRPBaseExpression"), Text("lblRPRangeStart"), Text("lblRPRangeEnd"), Text("lblRPSessionsFilter")})
        ' A range of 0 to -10 inclusive gives 11 one-minute records, so the last one ends ten
        ' minutes after the start.
        Assert.Equal(11, study.Count)
        Assert.Equal(study.StartTimestamp.AddMinutes(10).ToString("dd/MM/yyyy HH:mm"), Text("lblOEnd"))
        Assert.Equal({"ID", "Index", "Timestamp", "Upper", "Average", "Lower"}, Ctl(Of ListView)(m_Form, "lvCustomStudy").Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
        ' The main list keeps only the last five records.
        Assert.Equal(5, Ctl(Of ListView)(m_Form, "lvCustomStudy").Items.Count)
        Dim row = TopRow()
        Assert.Equal("11", row(1))
        ' Curve 1 of the last record, index 10, is the Average shown in column 4.
        Assert.Equal(study.Item(10)(1).ToString(), row(4))
        ' With Percent 2, Upper divided by Average is 1.02; the band allows for rounding in the
        ' displayed text.
        Assert.InRange(CDbl(row(3)) / CDbl(row(4)), 1.0199, 1.0201)
    End Sub

    <Fact>
    Public Sub Request_CancelSendsNothingAndErrorsShow()
        AnswerDialogs(Sub() Click(m_Form, "btnRequest"), Function(f)
                                                             Click(f, "btnCancel")
                                                             Return True
                                                         End Function)
        Assert.Equal(0, Ctl(Of ComboBox)(m_Form, "cmbCustomStudy").Items.Count)
        RequestStudy("XYZ")
        Assert.Equal({eRequestStatus.rsFailed.ToString(), "Incorrect symbol: XYZ"}, {Text("lblStatus"), Text("lblError")})
        Ctl(Of TextBox)(m_Form, "txtCustomStudyName").Text = "No such study"
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnRequest"))
        Assert.Single(boxes)
        ' The box names the click handler, so an unknown study name is reported as an error of
        ' that handler.
        Assert.Contains("btnRequest_Click", boxes(0))
    End Sub

    <Fact>
    Public Sub Live_UpdatesKeepThePanelAndLastRecordsCurrent()
        Dim study = RequestStudy("CLE", Sub(f) Ctl(Of CheckBox)(f, "chkUpdatesEnabled").Checked = True)
        Dim engine = EngineOf(m_Form)
        Dim bar As DateTime = study.EndTimestamp.AddMinutes(3)
        engine.UpdateCustomStudies(bar)
        Assert.True(PumpUntil(Function() Text("lblOEnd") = bar.ToString("dd/MM/yyyy HH:mm")))
        Assert.Equal({"11", bar.ToString("dd/MM/yyyy HH:mm:ss.fff")}, TopRow().Skip(1).Take(2))
        ' This shows the bar fell ten minutes after the start, which is why the top row's index is
        ' 11.
        Assert.Equal(study.StartTimestamp.AddMinutes(10), bar)
        Dim before As String = TopRow()(4)
        ' A second update 30 seconds later falls in the same minute, so it changes the top row's
        ' value rather than adding a row.
        engine.UpdateCustomStudies(bar.AddSeconds(30))
        Assert.True(PumpUntil(Function() TopRow()(4) <> before))
        Assert.Equal(study.Item(10)(1).ToString(), TopRow()(4))
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub SeveralStudies_ChooseRemoveAndRemoveAll()
        Dim first = RequestStudy("EP")
        RequestStudy("ACME")
        Dim studies = Ctl(Of ComboBox)(m_Form, "cmbCustomStudy")
        studies.SelectedIndex = 0
        Assert.Equal("EP", Text("lblRPBaseExpression"))
        Click(m_Form, "btnRemove")
        Assert.Equal({"ACME", "1"}, {Text("lblRPBaseExpression"), studies.Items.Count.ToString()})
        ' A removed study can no longer be found by its id.
        Assert.Null(m_Form.CEL.AllCustomStudies.ItemById(first.Id))
        Click(m_Form, "btnRemoveAll")
        Assert.Equal({"0", ""}, {studies.Items.Count.ToString(), Text("lblRPBaseExpression")})
        Assert.False(Ctl(Of Button)(m_Form, "btnRemove").Enabled)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Tags_AreWrittenAndReadBack()
        RequestStudy("EP")
        Ctl(Of TextBox)(m_Form, "txtTagName").Text = "note"
        Ctl(Of TextBox)(m_Form, "txtTagValue").Text = "watch"
        ' Enter in the value box writes the tag and empties the boxes; Enter in the name box reads
        ' it back.
        PressEnter("txtTagValue")
        Assert.Equal("", Text("txtTagName"))
        Ctl(Of TextBox)(m_Form, "txtTagName").Text = "note"
        PressEnter("txtTagName")
        Assert.Equal("watch", Text("txtTagValue"))
    End Sub

    <Fact>
    Public Sub Filter_ShowsIndexAndTimeRangesAndRejectsBadOnes()
        Dim study = RequestStudy("EP")
        Dim shown = Ctl(Of ListView)(m_Form, "lvShownCustomStudy")
        Ctl(Of NumericUpDown)(m_Form, "nudStart").Value = 2
        Ctl(Of NumericUpDown)(m_Form, "nudEnd").Value = 4
        Click(m_Form, "btnShow")
        ' Rows come newest first, and their 1-based index matches the up-down values.
        Assert.Equal({"4", "3", "2"}, shown.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        Ctl(Of NumericUpDown)(m_Form, "nudEnd").Value = 12
        Assert.Equal("Incorrect range", AnswerDialogs(Sub() Click(m_Form, "btnShow")).Single().Split(":"c)(0))
        Ctl(Of RadioButton)(m_Form, "optTimeInterval").Checked = True
        ' A start eight minutes after the first bar leaves the last three bars, indexes 9 to 11.
        Ctl(Of DateTimePicker)(m_Form, "dtpStartRange").Value = study.StartTimestamp.AddMinutes(8)
        Click(m_Form, "btnShow")
        Assert.Equal({"11", "10", "9"}, shown.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        Ctl(Of DateTimePicker)(m_Form, "dtpEndRange").Value = study.EndTimestamp.AddMinutes(5)
        Assert.Equal("Incorrect range", AnswerDialogs(Sub() Click(m_Form, "btnShow")).Single().Split(":"c)(0))
        ' After a rejected range, the shown list is empty.
        Assert.Equal(0, shown.Items.Count)
    End Sub

    <Fact>
    Public Sub DataError_ShowsTheHintForItsCode()
        Dim boxes = AnswerDialogs(Sub()
                                      ' Code 102 gets the restart hint, and the box is prefixed
                                      ' with the form's name.
                                      EngineOf(m_Form).RaiseDataError(102, "Lost.")
                                      PumpUntil(Function() False, 500)
                                  End Sub)
        Assert.Equal({"CustomStudy: Lost. Restart the application."}, boxes)
    End Sub

    <Fact>
    Public Sub WebLink_OpensTheProductPage()
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
    End Sub

    <Fact>
    Public Sub Close_ShutsTheEngineDown()
        Dim engine = m_Form.CEL
        m_Form.Close()
        ' Closing the form stops the engine.
        Assert.False(engine.IsStarted)
    End Sub

End Class
