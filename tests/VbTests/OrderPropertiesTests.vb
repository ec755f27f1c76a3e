' Checks the order properties form: gateway log on and off, the account list, instrument
' resolution, order queries, filters and the detail lists of one order. The constructor waits for
' the log-on button to be enabled before any test runs. LogOn answers the log-on dialog through
' AnswerDialogs and, on success, waits for Query to become enabled, because Query stays disabled
' while no one is logged on. Query sets the date, transactions and side, clicks, checks the
' pending state and waits for the query button to come back, then reads column 7, the order
' numbers. Rows joins every subitem after the first with a bar, so asserts can compare whole rows.
Imports System.Reflection
Imports OrderProperties
Imports QUAREVIA

Public Class OrderPropertiesTests
    Implements IDisposable

    Private ReadOnly m_Form As frmOrderProperties = Start(Of frmOrderProperties)()

    Public Sub New()
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnGWLogOnOff").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>Log On, answering the dialog with the name (or Cancel when name is Nothing); returns its one-time-code row's visibility.</summary>
    Private Function LogOn(name As String) As Boolean
        Dim otpShown As Boolean
        AnswerDialogs(Sub() Click(m_Form, "btnGWLogOnOff"),
                      Function(f)
                          ' The row is read while the dialog is open; it shows only when the
                          ' engine requires a one-time code.
                          otpShown = Ctl(Of TextBox)(f, "txtOTPassword").Visible
                          Ctl(Of TextBox)(f, "txtUsername").Text = name
                          ' Returning True tells AnswerDialogs that this box has been answered
                          ' here, so it is not also closed with OK.
                          Click(f, If(name Is Nothing, "btnCancel", "btnOK"))
                          Return True
                      End Function)
        ' Cancel leaves Query disabled, so waiting for it would only time out.
        If name IsNot Nothing Then Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnQuery").Enabled))
        Return otpShown
    End Function

    Private Sub Enter(symbol As String)
        Dim box As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbInstrument")
        box.Text = symbol
        ' Keys.Return is the same key as Keys.Enter; reflection raises the protected OnKeyDown.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Return)})
    End Sub

    ''' <summary>Queries the orders placed since two days ago; returns the Order # column.</summary>
    Private Function Query(Optional transactions As Boolean = False, Optional side As eOrderSide = eOrderSide.osdUndefined) As String()
        Ctl(Of DateTimePicker)(m_Form, "dpDate").Value = Date.Now.AddDays(-2)
        Ctl(Of CheckBox)(m_Form, "chbIncludeTransactions").Checked = transactions
        Ctl(Of ComboBox)(m_Form, "cmbSide").SelectedItem = side
        Click(m_Form, "btnQuery")
        ' These checks come straight after the click, before any pumping, while the query is still
        ' pending and Cancel is enabled.
        Assert.Equal("rsPending", Ctl(Of Label)(m_Form, "lblStatus").Text)
        Assert.True(Ctl(Of Button)(m_Form, "btnCancel").Enabled)
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnQuery").Enabled))
        Return Column(Ctl(Of ListView)(m_Form, "lvOrders"), 7)
    End Function

    Private Shared Function Column(list As ListView, index As Integer) As String()
        ' SubItems(0) is the item's own text, so the index counts from the first column.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(index).Text).ToArray()
    End Function

    Private Shared Function Rows(list As ListView) As String()
        ' Skip(1) drops the first column, so each joined row starts at the second one.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text))).ToArray()
    End Function

    <Fact>
    Public Sub Start_ShowsTheGatewayNotLoggedOn()
        Assert.Equal("DATA Connection is UP", Ctl(Of Label)(m_Form, "lblDataConnection").Text)
        Assert.Equal("GW Connection is : Not logged on", Ctl(Of Label)(m_Form, "lblGWConnection").Text)
        Assert.Equal("Log On", Ctl(Of Button)(m_Form, "btnGWLogOnOff").Text)
        Assert.False(Ctl(Of Button)(m_Form, "btnQuery").Enabled)
    End Sub

    <Fact>
    Public Sub LogOnAndOff_BringTheGatewayUpAndDown()
        ' Cancel shows no one-time-code row and leaves the button reading Log On.
        Assert.False(LogOn(Nothing))
        Pump(200)
        Assert.Equal("Log On", Ctl(Of Button)(m_Form, "btnGWLogOnOff").Text)

        ' Once a one-time code is required, the dialog shows its row and LogOn returns True.
        EngineOf(m_Form).OTPRequired = True
        Assert.True(LogOn("trader1"))
        Assert.Equal("GW Connection is : Up", Ctl(Of Label)(m_Form, "lblGWConnection").Text)
        Assert.Equal("Log Off", Ctl(Of Button)(m_Form, "btnGWLogOnOff").Text)
        Assert.Equal("trader1", Ctl(Of Label)(m_Form, "lblUsername").Text)

        Click(m_Form, "btnGWLogOnOff")
        Assert.True(PumpUntil(Function() Ctl(Of Button)(m_Form, "btnGWLogOnOff").Text = "Log On"))
        Assert.Equal("GW Connection is : Not logged on", Ctl(Of Label)(m_Form, "lblGWConnection").Text)
        ' Logging off empties the accounts and disables Query.
        Assert.Empty(Ctl(Of ComboBox)(m_Form, "cmbAccounts").Items)
        Assert.False(Ctl(Of Button)(m_Form, "btnQuery").Enabled)

        LogOn("trader2")
        ' A second log-on lists the same four accounts again, without adding to the ones listed
        ' before.
        Assert.Equal(4, Ctl(Of ComboBox)(m_Form, "cmbAccounts").Items.Count)
    End Sub

    <Fact>
    Public Sub Accounts_AreListedAndTheFirstChosen()
        LogOn("trader")
        Dim accounts As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbAccounts")
        Assert.Equal({"100101", "100102", "200311", "300417"}, accounts.Items.Cast(Of String)().Select(Function(s) s.Substring(0, 6)).ToArray())
        ' Each item pads the account number and the name to 35 characters before the third field,
        ' so the first six characters are the number.
        Assert.StartsWith("100101".PadRight(35) & "Demo Trader One".PadRight(35) & "DT1-0001", accounts.Text)
        Assert.True(Ctl(Of Button)(m_Form, "btnFilter").Enabled)
    End Sub

    <Fact>
    Public Sub Instrument_ResolvesToItsFullNameOrShowsTheError()
        LogOn("trader")
        Enter("ep")
        Dim box As ComboBox = Ctl(Of ComboBox)(m_Form, "cmbInstrument")
        ' The lower-case symbol resolves to its full name, which replaces the combo's text and
        ' becomes its only item.
        Assert.True(PumpUntil(Function() box.Text = "F.US.EPH27"))
        Assert.Equal({"F.US.EPH27"}, box.Items.Cast(Of String)().ToArray())
        Dim boxes = AnswerDialogs(Sub()
                                      Enter("NOSUCH")
                                      Pump(300)
                                  End Sub)
        ' Exactly one box opens, and it names the unknown symbol.
        Assert.Contains("Incorrect symbol: NOSUCH", Assert.Single(boxes))
    End Sub

    <Fact>
    Public Sub Query_ListsTheAccountsOrdersByInstrumentStatusDateAndSide()
        LogOn("trader")
        Assert.Equal({"1000001", "1000002", "1000003", "1000004"}, Query())
        Assert.Equal("rsSuccess", Ctl(Of Label)(m_Form, "lblStatus").Text)
        ' Row 1 is the second order; only its first five fields are compared.
        Assert.Equal("-1|osdSell|osFilled|F.US.EPH27|otLimit", String.Join("|", Rows(Ctl(Of ListView)(m_Form, "lvOrders"))(1).Split("|"c).Take(5)))
        ' The sell side keeps two of the four orders.
        Assert.Equal({"1000002", "1000004"}, Query(side:=eOrderSide.osdSell))

        Ctl(Of ComboBox)(m_Form, "cmbStatus").SelectedItem = eOrderStatusFilter.osfFilled
        Enter("EP")
        Assert.True(PumpUntil(Function() Ctl(Of ComboBox)(m_Form, "cmbInstrument").Text = "F.US.EPH27"))
        ' The filled status and the resolved instrument together leave two orders.
        Assert.Equal({"1000001", "1000002"}, Query())

        ' Cancel Query: the query ends cancelled, with no orders.
        Click(m_Form, "btnQuery")
        ' Cancel is pressed while the query is still pending, so the query ends as canceled.
        Click(m_Form, "btnCancel")
        Assert.True(PumpUntil(Function() Ctl(Of Label)(m_Form, "lblStatus").Text = "rsCanceled"))
        ' The extra pump checks that no late result refills the list after the cancel.
        Pump(700)
        Assert.Empty(Ctl(Of ListView)(m_Form, "lvOrders").Items)
        Assert.True(Ctl(Of Button)(m_Form, "btnQuery").Enabled)
    End Sub

    <Fact>
    Public Sub Filter_NarrowsTheResult()
        LogOn("trader")
        Query()
        Ctl(Of ComboBox)(m_Form, "cmbSelectSide").SelectedItem = eOrderSide.osdBuy
        Click(m_Form, "btnFilter")
        ' The filter works on the result already queried: buy keeps 1000001 and 1000003.
        Assert.Equal({"1000001", "1000003"}, Column(Ctl(Of ListView)(m_Form, "lvOrders"), 7))
        Ctl(Of ComboBox)(m_Form, "cmbSelectType").SelectedItem = eOrderType.otStop
        Ctl(Of ComboBox)(m_Form, "cmbSelectStatus").SelectedItem = eOrderStatus.osCanceled
        ' The name is given in lower case and still matches the upper-case full name.
        Ctl(Of TextBox)(m_Form, "txtSelectInstrumentName").Text = "f.us.clef27"
        Click(m_Form, "btnFilter")
        Assert.Equal({"1000003"}, Column(Ctl(Of ListView)(m_Form, "lvOrders"), 7))
        ' Changing only the status to one the remaining order lacks empties the list, so all
        ' criteria must hold together.
        Ctl(Of ComboBox)(m_Form, "cmbSelectStatus").SelectedItem = eOrderStatus.osFilled
        Click(m_Form, "btnFilter")
        Assert.Empty(Ctl(Of ListView)(m_Form, "lvOrders").Items)
    End Sub

    <Fact>
    Public Sub Order_ShowsItsPropertiesTransactionsAndFills()
        LogOn("trader")
        Query(transactions:=True)
        ' Selecting an order fills the property, transaction and fill lists.
        Ctl(Of ListView)(m_Form, "lvOrders").Items(1).Selected = True
        Dim properties As String() = Rows(Ctl(Of ListView)(m_Form, "lvProperties"))
        Assert.Contains("Type|otLimit", properties)
        Assert.Contains("Side|osdSell", properties)
        Assert.Contains("Status|osFilled", properties)
        Assert.Contains("Duration|odDay", properties)
        Assert.Contains("Limit Price|6865.00", properties)
        Assert.Contains("Stop Price|N/A", properties)
        ' Rows already skipped the first column, and this Select skips one more.
        Dim transactions As String() = Rows(Ctl(Of ListView)(m_Form, "lvTransactions")).Select(Function(r) String.Join("|", r.Split("|"c).Skip(1))).ToArray()
        ' Each transaction row is followed by one row per changed property, giving its name, old
        ' value and new value; transaction 4 carries two such rows.
        Assert.Equal({"1|osPlacePending|N/A|", "||||Status|osLocalPlacePending|osPlacePending",
                      "2|osPending|N/A|", "||||Status|osPlacePending|osPending",
                      "3|osPending|N/A|", "||||Limit Price|6870|6865",
                      "4|osFilled|1000002.1|", "||||Status|osPending|osFilled", "||||Filled Quantity|0|-1"}, transactions)
        ' Only the first eleven fields of the single fill are compared.
        Assert.Equal({"0|False|USD|6865.00|T1000002.1|F.US.EPH27|6865|-1||osdSell|fsNormal"}, Rows(Ctl(Of ListView)(m_Form, "lvFills")).Select(Function(r) String.Join("|", r.Split("|"c).Take(11))).ToArray())

        ' Resolving the selected order's instrument shows the order again, once.
        Dim count As Integer = Ctl(Of ListView)(m_Form, "lvProperties").Items.Count
        Enter("EP")
        Assert.True(PumpUntil(Function() Ctl(Of ComboBox)(m_Form, "cmbInstrument").Text = "F.US.EPH27"))
        ' After resolving, the property count is the same and there is still a single fill, so the
        ' order is shown again without duplicated rows.
        Assert.Equal(count, Ctl(Of ListView)(m_Form, "lvProperties").Items.Count)
        Assert.Single(Ctl(Of ListView)(m_Form, "lvFills").Items)

        ' Without the transactions checkbox the query brings none.
        Query()
        ' A query without transactions leaves the transactions list empty while the fill list
        ' still holds one row.
        Assert.Empty(Ctl(Of ListView)(m_Form, "lvTransactions").Items)
        Assert.Single(Ctl(Of ListView)(m_Form, "lvFills").Items)
    End Sub

    <Fact>
    Public Sub DataError_ShowsTheHintForItsCode()
        Dim engine As CQGCELClass = EngineOf(m_Form)
        Dim boxes = AnswerDialogs(Sub()
                                      ' The box shows the given text followed by a hint that the
                                      ' code selects.
                                      engine.RaiseDataError(102, "Logged off.")
                                      Pump(300)
                                  End Sub)
        Assert.Equal({"OrderProperties: Logged off. Restart the application."}, boxes)
    End Sub

    <Fact>
    Public Sub WebLinkAndClose()
        Assert.Equal("http://www.quarevia.com/Products/QUAREVIA-API.aspx", ClickLink(m_Form, "llWeb"))
        Dim engine As CQGCELClass = EngineOf(m_Form)
        m_Form.Close()
        ' Closing the form stops the engine.
        Assert.False(engine.IsStarted)
    End Sub

End Class
