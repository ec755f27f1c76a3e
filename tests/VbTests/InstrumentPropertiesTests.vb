' Drives the instrument properties form as a user would and checks what the engine's events make
' it show. Each test gets a fresh form from the field initializer. The constructor waits until the
' symbol box is enabled before any test runs, and Dispose closes the form. Subscribe types a
' symbol, clicks subscribe and waits for the full name to be selected in the list, then fetches
' the engine's instrument of that name, so later asserts read grids that are already filled. Cell
' reads a grid by child index, so the column counts passed to it must match each group box's
' layout.
Imports InstrumentProperties
Imports QUAREVIA

Public Class InstrumentPropertiesTests
    Implements IDisposable

    ''' <summary>
    ''' Start installs the WinForms synchronization context before the form is created, so the
    ''' engine's events reach this thread whenever PumpUntil runs DoEvents.
    ''' </summary>
    Private ReadOnly m_Form As frmInstrumentProperties = Start(Of frmInstrumentProperties)()

    Public Sub New()
        ' If the box is not enabled within PumpUntil's five-second default, every test of the
        ' class fails here.
        Assert.True(PumpUntil(Function() Ctl(Of TextBox)(m_Form, "txtSymbol").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close comes before Dispose so that the form's closing runs; Close_ShutsTheEngineDown
        ' shows that closing is what stops the engine.
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>The text of a data cell of the grid in a group box (cells are added row by row after the header).</summary>
    Private Function Cell(box As String, columns As Integer, row As Integer, col As Integer) As String
        ' Children are counted row by row with the header as row 0, so data row r, column c is
        ' child (r + 1) * columns + c; for gbSessions with 8 columns, row 0 column 7 is child 15.
        Return Ctl(Of GroupBox)(m_Form, box).Controls((row + 1) * columns + col).Text
    End Function

    Private Function Check(name As String) As CheckBox
        Return Ctl(Of CheckBox)(m_Form, name)
    End Function

    Private Function Subscribe(symbol As String, fullName As String) As QUAREVIAInstrument
        Ctl(Of TextBox)(m_Form, "txtSymbol").Text = symbol
        Click(m_Form, "btnSubscribe")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstInstruments")
        ' SelectedItem is an Object that is Nothing until a selection exists; calling Equals on
        ' the expected string makes that case a plain False instead of an exception.
        Assert.True(PumpUntil(Function() fullName.Equals(list.SelectedItem)))
        ' The instrument is read only after the wait, once the engine holds it under its full
        ' name.
        Return EngineOf(m_Form).Instruments(fullName)
    End Function

    <Fact>
    Public Sub Start_ShowsDataUpAndSubscribeFollowsTheText()
        Assert.Equal("DATA Connection is UP", Ctl(Of Label)(m_Form, "lblDataConnection").Text)
        Ctl(Of TextBox)(m_Form, "txtSymbol").Text = "  "
        ' Text made of spaces only leaves the button disabled; any real symbol enables it.
        Assert.False(Ctl(Of Button)(m_Form, "btnSubscribe").Enabled)
        Ctl(Of TextBox)(m_Form, "txtSymbol").Text = "EP"
        Assert.True(Ctl(Of Button)(m_Form, "btnSubscribe").Enabled)
    End Sub

    <Fact>
    Public Sub Subscribe_UsesTheOptionsAndFillsTheGrids()
        Check("chkNetChange").Checked = True
        Check("chkQuotes").Checked = True
        Check("chkBBA").Checked = True
        Check("chkDOMStatus").Checked = True
        ' chkImplied is a RadioButton despite its prefix, so Ctl is asked for that type; any other
        ' type would fail at the DirectCast.
        Ctl(Of RadioButton)(m_Form, "chkImplied").Checked = True
        Dim instrument = Subscribe("EP", "F.US.EPH27")
        Assert.Equal(ePropertySubscriptionLevel.plslNetChange, instrument.PropertyLevel)
        ' The two quote boxes combine as flags, so the expected level is their Or.
        Assert.Equal(eQuoteSubscriptionLevel.qslQuotes Or eQuoteSubscriptionLevel.qslBBA, instrument.QuoteLevel)
        Assert.Equal(eDOMandBBAType.dbtImplied, instrument.BBAType)
        Assert.True(instrument.DOMStatus)
        Assert.True(Ctl(Of RadioButton)(m_Form, "chkImplied").Checked)
        ' Right after subscribing, the checked options match the selected instrument, so Apply
        ' stays disabled.
        Assert.False(Ctl(Of Button)(m_Form, "btnApply").Enabled)
        Assert.Equal("F.US.EPH27", Cell("gbProperties", 2, 0, 1))
        Assert.Equal("itFuture", Cell("gbProperties", 2, 14, 1))
        Assert.Equal("Globex", Cell("gbSessions", 8, 0, 0))
        Assert.Equal("-MTWT-S", Cell("gbSessions", 8, 0, 7))
        ' Rows 5 and 6 of the book grid must repeat column 3 of quote rows 0 and 1.
        Assert.Equal(Cell("gbQuotes", 4, 0, 3), Cell("gbDOM", 3, 5, 1))
        Assert.Equal(Cell("gbQuotes", 4, 1, 3), Cell("gbDOM", 3, 6, 1))
        Assert.Equal("N/A", Cell("gbQuotes", 4, 13, 1))
    End Sub

    <Fact>
    Public Sub UnknownSymbol_EnteredShowsTheError()
        Dim boxes = AnswerDialogs(Sub()
                                      Dim box As TextBox = Ctl(Of TextBox)(m_Form, "txtSymbol")
                                      box.Text = "XYZ"
                                      ' OnKeyDown is protected, so reflection raises Enter as a
                                      ' key press would; the half-second pump lets the error come
                                      ' back while AnswerDialogs is still answering boxes.
                                      GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
                                      PumpUntil(Function() False, 500)
                                  End Sub)
        ' The box shows the caption, then the engine's error text twice, as message and as
        ' description.
        Assert.Equal({"InstrumentProperties: Incorrect symbol: XYZ. Description: Incorrect symbol: XYZ"}, boxes)
        Assert.Equal(0, Ctl(Of ListBox)(m_Form, "lstInstruments").Items.Count)
    End Sub

    <Fact>
    Public Sub Live_ChangesRedrawQuotesPropertiesAndBook()
        Check("chkTotalVolumes").Checked = True
        Check("chkQuotes").Checked = True
        Check("chkDOMStatus").Checked = True
        Subscribe("CLE", "F.US.CLEF27")
        Dim volume As String = Cell("gbProperties", 2, 25, 1)
        Dim trade As String = Cell("gbQuotes", 4, 2, 2)
        Dim ask As String = Cell("gbDOM", 3, 5, 0)
        ' The values are captured first; the wait then needs all three cells to change, which
        ' proves that live updates reach the property, quote and book grids.
        Assert.True(PumpUntil(Function() Cell("gbProperties", 2, 25, 1) <> volume AndAlso Cell("gbQuotes", 4, 2, 2) <> trade AndAlso Cell("gbDOM", 3, 5, 0) <> ask))
        Assert.Equal("", Cell("gbQuotes", 4, 0, 1))
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Options_EnableApplyWhileTheyDifferAndApplyResubscribes()
        Dim old = Subscribe("EP", "F.US.EPH27")
        Dim apply As Button = Ctl(Of Button)(m_Form, "btnApply")
        Check("chkQuotes").Checked = True
        Assert.True(apply.Enabled)
        Check("chkQuotes").Checked = False
        Assert.False(apply.Enabled)
        Check("chkQuotes").Checked = True
        Click(m_Form, "btnApply")
        ' Apply makes a new instrument object under the same name; the IsNot reference check tells
        ' the resubscribed one from the old.
        Assert.True(PumpUntil(Function() EngineOf(m_Form).Instruments("F.US.EPH27") IsNot Nothing AndAlso EngineOf(m_Form).Instruments("F.US.EPH27") IsNot old))
        Assert.Equal(eQuoteSubscriptionLevel.qslQuotes, EngineOf(m_Form).Instruments("F.US.EPH27").QuoteLevel)
        Assert.True(PumpUntil(Function() "F.US.EPH27".Equals(Ctl(Of ListBox)(m_Form, "lstInstruments").SelectedItem)))
        Assert.False(apply.Enabled)
    End Sub

    <Fact>
    Public Sub Remove_DropsTheSelectedThenAll()
        Subscribe("EP", "F.US.EPH27")
        Subscribe("CLE", "F.US.CLEF27")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstInstruments")
        ' Remove drops the selected instrument, which is the last one subscribed, and the grids
        ' switch to the one that remains.
        Click(m_Form, "btnRemove")
        Assert.Equal({"F.US.EPH27"}, list.Items.Cast(Of String)())
        Assert.Equal("F.US.EPH27", Cell("gbProperties", 2, 0, 1))
        Assert.Null(EngineOf(m_Form).Instruments("F.US.CLEF27"))
        Click(m_Form, "btnRemoveAll")
        Assert.Equal(0, list.Items.Count)
        Assert.Equal(0, EngineOf(m_Form).Instruments.Count)
        ' With nothing left subscribed, the grid cells are set to the empty string.
        Assert.Equal("", Cell("gbProperties", 2, 0, 1))
    End Sub

    ''' <summary>An instrument with more sessions than the grid has rows shows the first four and no error.</summary>
    <Fact>
    Public Sub Sessions_MoreThanTheGridHoldsShowNoError()
        Subscribe("GCE", "F.US.GCEG27")
        ' Row 3 is the fourth and last row of the grid.
        Assert.Equal("Afternoon", Cell("gbSessions", 8, 3, 0))
        Assert.True(Ctl(Of RadioButton)(m_Form, "chkCombined").Checked)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub DataError_ShowsTheHintForItsCode()
        Dim engine As CQGCELClass = EngineOf(m_Form)
        Dim boxes = AnswerDialogs(Sub()
                                      ' The box shows the given text followed by a hint that the
                                      ' code selects.
                                      engine.RaiseDataError(102, "Socket lost.")
                                      PumpUntil(Function() False, 500)
                                  End Sub)
        Assert.Equal({"InstrumentProperties: Socket lost. Restart the application."}, boxes)
    End Sub

    <Fact>
    Public Sub WebLink_OpensTheProductPage()
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
    End Sub

    <Fact>
    Public Sub Close_ShutsTheEngineDown()
        Dim engine = EngineOf(m_Form)
        m_Form.Close()
        ' Closing the form is enough to stop the engine; Dispose is not needed for that.
        Assert.False(engine.IsStarted)
    End Sub

End Class
