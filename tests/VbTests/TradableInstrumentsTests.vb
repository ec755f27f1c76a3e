' Drives the tradable-instruments form by control name and checks the account list, the
' per-account symbol list and the full-name resolution output. Each test gets a fresh form: the
' constructor waits until accounts are listed, and Dispose closes and then disposes the form.
' Resolve is the shared path for resolution. It notes how many lines the full-names list already
' holds, sets the type checkboxes, triggers the lookup and returns only the lines that arrived.
' That is why several resolutions can run in one test and still be compared one at a time.
Imports System.Reflection
Imports TradableInstruments

Public Class TradableInstrumentsTests
    Implements IDisposable

    Private ReadOnly m_Form As frmTradableInstruments = Start(Of frmTradableInstruments)()

    Public Sub New()
        ' No test body runs before at least one account is listed, because the account and symbol
        ' tests act on that list.
        Assert.True(PumpUntil(Function() Ctl(Of CheckedListBox)(m_Form, "lstAccounts").Items.Count > 0))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>Types the symbol, sets the boxes given (the rest off) and asks for the full names.</summary>
    Private Function Resolve(symbol As String, byEnter As Boolean, ParamArray boxes As String()) As List(Of String)
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstFullNames")
        Dim count As Integer = list.Items.Count
        Dim txt As TextBox = Ctl(Of TextBox)(m_Form, "txtSymbol")
        txt.Text = symbol
        ' All six boxes are set, not only the named ones, so nothing checked by an earlier call or
        ' by chkAll carries over.
        For Each box As String In {"chkFutures", "chkPutOptions", "chkCallOptions", "chkTreasuries", "chkOther", "cbTradablesOnly"}
            Ctl(Of CheckBox)(m_Form, box).Checked = boxes.Contains(box)
        Next
        If byEnter Then
            ' Enter goes through the protected OnKeyDown, the same handling as typing Enter in the
            ' symbol box; with byEnter False the button is clicked instead.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.Enter)})
        Else
            Click(m_Form, "btnGetResolution")
        End If
        ' Waits for the first new line, then pumps 100 ms more so the rest of the block is in
        ' before it is read.
        Assert.True(PumpUntil(Function() list.Items.Count > count))
        Pump(100)
        Return list.Items.Cast(Of String)().Skip(count).ToList()
    End Function

    <Fact>
    Public Sub Start_ListsAccountsAndShowsLineTime()
        Assert.Equal("GW Connection is UP", Ctl(Of Label)(m_Form, "lblGWConnection").Text)
        Dim accounts As CheckedListBox = Ctl(Of CheckedListBox)(m_Form, "lstAccounts")
        Assert.Equal("PROPDESKACCOUNT17 300417", accounts.Items(3))
        ' All four accounts start checked, and the two buttons uncheck and recheck every one of
        ' them.
        Assert.Equal(4, accounts.CheckedItems.Count)
        Click(m_Form, "btnUnSelectAll")
        Assert.Equal(0, accounts.CheckedItems.Count)
        Click(m_Form, "btnSelectAll")
        Assert.Equal(4, accounts.CheckedItems.Count)
        Dim data As Label = Ctl(Of Label)(m_Form, "lblDataConnection")
        ' The data label is waited on until its text parses as a date, not until it matches a
        ' fixed text.
        Assert.True(PumpUntil(Function() Date.TryParse(data.Text, Nothing)))
    End Sub

    <Fact>
    Public Sub GetSymbols_PerCheckedAccount_ClickFillsSymbol()
        Dim accounts As CheckedListBox = Ctl(Of CheckedListBox)(m_Form, "lstAccounts")
        Click(m_Form, "btnUnSelectAll")
        ' Only accounts 2 and 3 stay checked, so only their symbols are requested.
        accounts.SetItemChecked(2, True)
        accounts.SetItemChecked(3, True)
        Click(m_Form, "btnGetCommodities")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstCommodities")
        Assert.True(PumpUntil(Function() list.Items.Count >= 6))
        ' Each account name is followed by its symbols indented by three spaces; selecting "
        ' CLE" puts the trimmed "CLE" into the symbol box.
        Assert.Equal({"HEDGE-311", "   ZNE", "   TNT", "   ACME", "PROPDESKACCOUNT17", "   CLE"}, list.Items.Cast(Of String)())
        list.SelectedIndex = 5
        Assert.Equal("CLE", Ctl(Of TextBox)(m_Form, "txtSymbol").Text)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub TypeBoxes_BuildTheMask_GetFullnamesListsTypesAndNames()
        ' A heading is listed for each checked type, and each full name below it is indented by
        ' four spaces.
        Assert.Equal({"EP", "  - Futures", "  - Puts", "    F.US.EPH27", "    F.US.EPM27", "    P.US.EPH276800"},
                     Resolve("EP", False, "chkFutures", "chkPutOptions", "cbTradablesOnly"))
        ' With tradables only, ENQ gets a futures heading and no names; without that box it gets
        ' one name.
        Assert.Equal({"ENQ", "  - Futures"}, Resolve("ENQ", True, "chkFutures", "cbTradablesOnly"))
        Assert.Equal({"ENQ", "  - Futures", "    F.US.ENQH27"}, Resolve("ENQ", False, "chkFutures"))
        Ctl(Of CheckBox)(m_Form, "chkAll").Checked = True
        ' With chkAll on, puts and calls together read "All Options"; chkAll stays on, and turning
        ' it off unchecks the type boxes and disables the resolve button.
        Assert.Equal({"TNT", "  - Futures", "  - All Options", "  - Fixed Income", "  - Other", "    B.US.TNT36"}, Resolve("TNT", False, "chkFutures", "chkPutOptions", "chkCallOptions", "chkTreasuries", "chkOther"))
        Assert.True(Ctl(Of CheckBox)(m_Form, "chkAll").Checked)
        Ctl(Of CheckBox)(m_Form, "chkAll").Checked = False
        Assert.False(Ctl(Of CheckBox)(m_Form, "chkFutures").Checked)
        Assert.False(Ctl(Of Button)(m_Form, "btnGetResolution").Enabled)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub RemoveSymbol_RemovesItsBlock_RemoveAll_Clears()
        Resolve("CLE", False, "chkFutures")
        Resolve("EP", False, "chkCallOptions")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstFullNames")
        ' Selecting the CLE heading and removing it takes the whole CLE block and leaves the EP
        ' block as it was.
        list.SelectedIndex = 0
        Click(m_Form, "btnRemoveSymbol")
        Assert.Equal({"EP", "  - Calls", "    C.US.EPH276900"}, list.Items.Cast(Of String)())
        Click(m_Form, "btnRemoveAll")
        Assert.Empty(list.Items)
    End Sub

    <Fact>
    Public Sub DataError_WebLink_Close()
        Dim engine As QUAREVIA.CQGCELClass = EngineOf(m_Form)
        Dim boxes = AnswerDialogs(Sub()
                                      ' Code 125 must give one box with the message followed by
                                      ' its connection hint.
                                      engine.RaiseDataError(125, "No connection.")
                                      Pump(500)
                                  End Sub)
        Assert.Equal({"TradableInstruments: No connection. Turn on QUAREVIA Client and restart the application."}, boxes)
        Assert.Equal("http://www.quarevia.com/CQGAPI4.0Revised8.1/webframe.html", ClickLink(m_Form, "llWeb"))
        ' Closing alone, before Dispose, must already stop the engine.
        m_Form.Close()
        Assert.False(engine.IsStarted)
    End Sub

End Class
