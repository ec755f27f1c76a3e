' Checks the custom sessions form against the engine's session data: the connection label, the
' query that fills the collections, the details of one session, the error path when the market
' file cannot be read, the web link and shutdown on close. Each test gets its own form, which the
' constructor waits on until the query button is enabled, and which Dispose closes.
Imports CustomSessions

Public Class CustomSessionsTests
    Implements IDisposable

    Private ReadOnly m_Form As frmCustomSessions = Start(Of frmCustomSessions)()

    Public Sub New()
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnQueryCustomSessions").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    <Fact>
    Public Sub Start_ShowsDataUp()
        Assert.Equal("DATA Connection is UP", Ctl(Of Label)(m_Form, "lblDataConnection").Text)
    End Sub

    <Fact>
    Public Sub Query_FillsCollectionsAndSelectsFirst()
        Click(m_Form, "btnQueryCustomSessions")
        Dim collections As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbSessionsCollection")
        ' The query is answered asynchronously, so the test pumps until the collections arrive;
        ' the first one is then selected.
        Assert.True(PumpUntil(Function() collections.Items.Count > 0))
        Assert.Equal(0, collections.SelectedIndex)
        Assert.Equal("Electronic Futures", collections.Text)
        Assert.Equal("stCustom", Ctl(Of Label)(m_Form, "lblType").Text)
    End Sub

    <Fact>
    Public Sub Session_ShowsItsDetailsAndWorkingDays()
        Click(m_Form, "btnQueryCustomSessions")
        Dim collections As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbSessionsCollection")
        Assert.True(PumpUntil(Function() collections.Items.Count > 0))
        ' Choosing the second session fills its labels, and its number is 2.
        Ctl(Of ComboBox)(m_Form, "cmbName").SelectedIndex = 1
        Assert.Equal("2", Ctl(Of Label)(m_Form, "lblNumber").Text)
        Assert.Equal("False", Ctl(Of Label)(m_Form, "lblPrimaryFlag").Text)
        Assert.Equal("05/01/2026 00:00", Ctl(Of Label)(m_Form, "lblActivationDate").Text)
        Assert.Equal("08:30", Ctl(Of Label)(m_Form, "lblStart").Text)
        Assert.Equal("15:15", Ctl(Of Label)(m_Form, "lblEnd").Text)
        ' There are seven positions, Sunday to Saturday, with a dash for each day that is not a
        ' working day.
        Assert.Equal("-MTWTF-", Ctl(Of Label)(m_Form, "lblWorkingDays").Text)
    End Sub

    <Fact>
    Public Sub NoMarketFile_ShowsTheDataErrorWithTheHintForItsCode()
        ' The file sits next to the engine's assembly; moving it away makes the data error at
        ' start-up happen.
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(QUAREVIA.CQGCELClass).Assembly.Location), "market.txt")
        Dim form As frmCustomSessions = Nothing
        IO.File.Move(file, file & ".away")
        Try
            Dim boxes = AnswerDialogs(Sub()
                                          form = Start(Of frmCustomSessions)()
                                          ' The condition is never true, so this just pumps until
                                          ' its limit, which gives the start-up error time to
                                          ' show.
                                          PumpUntil(Function() False, 500)
                                      End Sub)
            Assert.Single(boxes)
            Assert.Matches("^CustomSessions: The market data can't be read: .+ Turn on QUAREVIA Client and restart the application\.$", boxes(0))
            Assert.False(Ctl(Of Button)(form, "btnQueryCustomSessions").Enabled)
            ' Closing then shuts the engine down with no exception (the message loop would catch it) and no box.
            Dim thrown As New List(Of Exception)
            Dim onThrow As New Threading.ThreadExceptionEventHandler(Sub(s, e) thrown.Add(e.Exception))
            ' An exception thrown inside the message loop would reach ThreadException rather than
            ' the test, so it is caught here to prove there is none.
            AddHandler Application.ThreadException, onThrow
            Dim closingBoxes = AnswerDialogs(Sub() form.Close())
            RemoveHandler Application.ThreadException, onThrow
            Assert.Empty(closingBoxes)
            Assert.Empty(thrown)
        Finally
            ' Finally puts the file back, so later tests still find their market data, even if an
            ' assertion fails.
            IO.File.Move(file & ".away", file)
            If form IsNot Nothing Then form.Dispose()
        End Try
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
