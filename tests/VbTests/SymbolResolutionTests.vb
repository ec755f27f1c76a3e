' Checks the symbol resolution form: the account list, the commodity lookup, the Instrument Types
' dialog and the list of resolved full names. The constructor waits until accounts are listed
' before any test runs. Resolve sets the symbol, opens the dialog by Enter or by the button, ticks
' the requested boxes inside the dialog through AnswerDialogs, then waits for the full-name list
' to grow. It returns only the new lines, so calls made one after another each see their own
' block.
Imports System.Reflection
Imports SymbolResolution

Public Class SymbolResolutionTests
    Implements IDisposable

    Private ReadOnly m_Form As frmSymbolResolution = Start(Of frmSymbolResolution)()

    Public Sub New()
        Assert.True(PumpUntil(Function() Ctl(Of CheckedListBox)(m_Form, "lstAccounts").Items.Count > 0))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>Opens the Instrument Types dialog for the symbol (by Enter or the button), ticks the boxes and asks.</summary>
    Private Function Resolve(symbol As String, byEnter As Boolean, ParamArray boxes As String()) As List(Of String)
        Dim txt As TextBox = Ctl(Of TextBox)(m_Form, "txtCommodity")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstFullNames")
        ' The lines already present are counted so that they can be skipped in the result.
        Dim count As Integer = list.Items.Count
        txt.Text = symbol
        AnswerDialogs(Sub()
                          If byEnter Then
                              GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.Enter)})
                          Else
                              Click(m_Form, "btnGetResolution")
                          End If
                      End Sub,
                      Function(f)
                          ' The dialog's resolve button starts disabled, before any type is
                          ' ticked.
                          Assert.False(Ctl(Of Button)(f, "btnGetResolution").Enabled)
                          For Each box As String In boxes
                              Ctl(Of CheckBox)(f, box).Checked = True
                          Next
                          Click(f, "btnGetResolution")
                          Return True
                      End Function)
        ' The symbol box is emptied once the dialog has been sent.
        Assert.Equal("", txt.Text)
        Assert.True(PumpUntil(Function() list.Items.Count > count))
        Return list.Items.Cast(Of String)().Skip(count).ToList()
    End Function

    <Fact>
    Public Sub Start_ListsAccountsCheckedAndSelectsAll()
        Assert.Equal("GW Connection is UP", Ctl(Of Label)(m_Form, "lblGWConnection").Text)
        Assert.Equal("DATA Connection is UP", Ctl(Of Label)(m_Form, "lblDataConnection").Text)
        Dim accounts As CheckedListBox = Ctl(Of CheckedListBox)(m_Form, "lstAccounts")
        ' The account's id is padded before the account number.
        Assert.Equal("DT1-0001          100101", accounts.Items(0))
        Assert.Equal(4, accounts.CheckedItems.Count)
        Click(m_Form, "btnUnSelectAll")
        Assert.Equal(0, accounts.CheckedItems.Count)
        Click(m_Form, "btnSelectAll")
        Assert.Equal(4, accounts.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub GetCommodities_AllAccounts_ClickFillsSymbol()
        Click(m_Form, "btnGetCommodities")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstCommodities")
        Assert.True(PumpUntil(Function() list.Items.Count > 0))
        ' Each heading is followed by its commodities, indented three spaces; when every account
        ' is selected there is a single All Accounts heading.
        Assert.Equal({"All Accounts", "   EP", "   CLE", "   ZNE", "   TNT", "   ACME"}, list.Items.Cast(Of String)())
        ' Selecting index 2 puts its symbol, without the indent, into the box and enables
        ' resolution.
        list.SelectedIndex = 2
        Assert.Equal("CLE", Ctl(Of TextBox)(m_Form, "txtCommodity").Text)
        Assert.True(Ctl(Of Button)(m_Form, "btnGetResolution").Enabled)
    End Sub

    <Fact>
    Public Sub GetCommodities_CheckedAccounts_EachByItsId()
        ' The last account's FCM id has 17 characters, the most the 18-character column holds, and ends in a digit.
        Dim accounts As CheckedListBox = Ctl(Of CheckedListBox)(m_Form, "lstAccounts")
        Click(m_Form, "btnUnSelectAll")
        accounts.SetItemChecked(0, True)
        accounts.SetItemChecked(3, True)
        Click(m_Form, "btnGetCommodities")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstCommodities")
        ' The wait needs at least five lines: two headings and their commodities.
        Assert.True(PumpUntil(Function() list.Items.Count >= 5))
        Assert.Equal({"DT1-0001", "   EP", "   CLE", "PROPDESKACCOUNT17", "   CLE"}, list.Items.Cast(Of String)())
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub GetResolution_TypesBuildTheMaskAndListFullNames()
        ' Each block is a heading made of the symbol and the type names, followed by the full
        ' names indented four spaces.
        Assert.Equal({"EP -  Futures/Futures strategies, Call Options", "    F.US.EPH27", "    F.US.EPM27", "    C.US.EPH276900"},
                     Resolve("EP", False, "chkFutures", "chkCallOptions"))
        ' The spaces around the symbol are dropped before resolving, and Enter acts like the
        ' button.
        Assert.Equal({"EP -  All Options", "    C.US.EPH276900", "    P.US.EPH276800"}, Resolve(" EP ", True, "chkAllOptions"))
        Assert.Equal({"TNT -  AllInstruments", "    B.US.TNT36"}, Resolve("TNT", False, "chkAll"))
        ' Only tradable drops a commodity no account may trade; an unknown symbol resolves to nothing.
        Assert.Equal({"ENQ -  Futures/Futures strategies"}, Resolve("ENQ", False, "chkFutures", "chkTradable"))
        Assert.Equal({"ZZZ -  Futures/Futures strategies"}, Resolve("ZZZ", False, "chkFutures"))
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub Dialog_AllChecksEveryBoxAndCancelSendsNothing()
        Ctl(Of TextBox)(m_Form, "txtCommodity").Text = "EP"
        Dim boxes = AnswerDialogs(Sub() Click(m_Form, "btnGetResolution"),
                                  Function(f)
                                      Assert.True(Ctl(Of CheckBox)(f, "chkTradable").Enabled)
                                      Ctl(Of CheckBox)(f, "chkAll").Checked = True
                                      For Each box As String In {"chkFutures", "chkStocks", "chkTreasuries", "chkOther", "chkCallOptions", "chkPutOptions", "chkAllOptions"}
                                          Assert.True(Ctl(Of CheckBox)(f, box).Checked, box)
                                      Next
                                      ' Ticking All ticks every type box and disables All itself;
                                      ' unticking any one box enables All again.
                                      Assert.False(Ctl(Of CheckBox)(f, "chkAll").Enabled)
                                      Ctl(Of CheckBox)(f, "chkStocks").Checked = False
                                      Assert.True(Ctl(Of CheckBox)(f, "chkAll").Enabled)
                                      Assert.True(Ctl(Of Button)(f, "btnGetResolution").Enabled)
                                      Click(f, "btnCancel")
                                      Return True
                                  End Function)
        ' AnswerDialogs records only the caption, because the dialog has no label text.
        Assert.Equal({"Instrument Types: "}, boxes)
        Pump(300)
        ' Cancel sends nothing, so no block appears in the list.
        Assert.Empty(Ctl(Of ListBox)(m_Form, "lstFullNames").Items)
    End Sub

    <Fact>
    Public Sub RemoveSymbol_RemovesItsBlock_RemoveAll_Clears()
        Resolve("EP", False, "chkPutOptions")
        Resolve("CLE", False, "chkFutures")
        Dim list As ListBox = Ctl(Of ListBox)(m_Form, "lstFullNames")
        list.SelectedIndex = 1
        ' With a full-name line selected (index 1), remove symbol is disabled; a heading line
        ' enables it.
        Assert.False(Ctl(Of Button)(m_Form, "btnRemoveSymbol").Enabled)
        list.SelectedIndex = 0
        ' Removing the heading at index 0 removes the whole EP block.
        Click(m_Form, "btnRemoveSymbol")
        Assert.Equal({"CLE -  Futures/Futures strategies", "    F.US.CLEF27", "    F.US.CLEG27"}, list.Items.Cast(Of String)())
        Click(m_Form, "btnRemoveAll")
        Assert.Empty(list.Items)
        ' Remove all is disabled once the list is empty.
        Assert.False(Ctl(Of Button)(m_Form, "btnRemoveAll").Enabled)
    End Sub

    <Fact>
    Public Sub DataError_WebLink_Close()
        Dim engine As QUAREVIA.CQGCELClass = EngineOf(m_Form)
        Dim boxes = AnswerDialogs(Sub()
                                      engine.RaiseDataError(102, "Lost.")
                                      Pump(500)
                                  End Sub)
        ' The box shows the given text followed by a hint that the code selects.
        Assert.Equal({"SymbolResolution: Lost. Restart the application."}, boxes)
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
        m_Form.Close()
        ' Closing the form stops the engine.
        Assert.False(engine.IsStarted)
    End Sub

End Class
