' Shows a trading account's orders: the form starts an API session, tracks the data and gateway
' connection states, lists accounts, runs an order query for the chosen account, instrument,
' status, date and side, and shows each order's properties, transactions and fills. Control goes
' from user actions into m_CEL calls and comes back through its events. CEL_AccountChanged fills
' the account list and the gateway status handler clears it. CEL_OnQueryProgress stores the
' finished query in m_Query and hands its orders to DisplayOrders, and selecting a row drives
' DisplayOrder. m_Query is shared by the filter, cancel and selection handlers and is reset
' whenever the account changes or the gateway leaves the Up state.
Imports QUAREVIA

Partial Public Class frmOrderProperties

#Region " Constants Definition"
    ''' <summary>
    ''' Placeholder text shown for missing values, invalid values and transactions that have no
    ''' fill.
    ''' </summary>
    Private Const N_A As String = "N/A"
    ''' <summary>
    ''' Each account column in cmbAccounts is padded to this width, so GetSelectedGWID can read the
    ''' account ID back from the first 35 characters of the row.
    ''' </summary>
    Private Const LIST_ACC_COL_WIDTH As Integer = 35 'Column Width
    ''' <summary>
    ''' Sub-item index of the gateway order ID in an lvOrders row. Index 0 is the empty item text,
    ''' then Size=1, Side=2, Status=3, Symbol=4, Type=5, PlaceTime=6 and OrderNumber=7.
    ''' </summary>
    Private Const ORDER_NUMBER_COLUMN As Integer = 7
#End Region

#Region " Private Fields(Properties defined) "
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whichever instance InitCEL
    ''' assigns.
    ''' </summary>
    Private WithEvents m_CEL As CQGCEL
    ''' <summary>
    ''' The current order query. It is set by btnQuery and refreshed by CEL_OnQueryProgress, and set
    ''' to Nothing when the account changes or the gateway is not up.
    ''' </summary>
    Private m_Query As QUAREVIAOrdersQuery
#End Region

#Region " Init-Dispose "

    Private Sub frmOrderProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Runs both status handlers with Down before m_CEL exists. This works only because
            ' their Down paths never touch m_CEL. It paints the labels, clears the lists and sets
            ' the log-on button's Tag to False so CBool(Tag) in the click handler has a value.
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)       'default
            CEL_GWConnectionStatusChanged(eConnectionStatus.csConnectionDown)         'default

            ' Init runs after the status handlers, so its disabling of the log-on button overrides
            ' the Down path's enabling until a real gateway status arrives.
            Init()
            InitCEL()
        Catch ex As Exception
            HandleError("frmOrderProperties", "frmOrderProperties_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the API object and sets its configuration before Startup, so the settings are in
    ''' place when the session begins.
    ''' </summary>
    Private Sub InitCEL()
        m_CEL = New CQGCEL
        With m_CEL.APIConfiguration
            .CollectionsThrowException = False
            .DefPositionSubscriptionLevel = ePositionSubscriptionLevel.pslEventsUpdates
            .FireEventOnChangedPrices = True
            .UseOrderSide = True
            .ReadyStatusCheck = eReadyStatusCheck.rscNone
            .NewInstrumentMode = True
        End With
        m_CEL.Startup()
    End Sub

    ''' <summary>
    ''' Fills the query and filter combo boxes with enum values and picks defaults: Undefined side,
    ''' all statuses, today's date, Undefined type and "All" for the filter status.
    ''' </summary>
    Private Sub Init()
        btnGWLogOnOff.Enabled = False
        'QueryOrders
        cmbSide.Items.Clear()
        cmbSide.Items.Add(eOrderSide.osdBuy)
        cmbSide.Items.Add(eOrderSide.osdSell)
        cmbSide.Items.Add(eOrderSide.osdUndefined)
        ' Index 2 is osdUndefined, which GetSide passes to the query as the side.
        cmbSide.SelectedIndex = 2

        cmbStatus.Items.Clear()
        cmbStatus.Items.Add(eOrderStatusFilter.osfAll)
        cmbStatus.Items.Add(eOrderStatusFilter.osfCancelPending)
        cmbStatus.Items.Add(eOrderStatusFilter.osfFilled)
        cmbStatus.Items.Add(eOrderStatusFilter.osfModifyPending)
        cmbStatus.Items.Add(eOrderStatusFilter.osfPending)
        cmbStatus.Items.Add(eOrderStatusFilter.osfPlacePending)
        cmbStatus.Items.Add(eOrderStatusFilter.osfSuspended)
        cmbStatus.SelectedIndex = 0

        dpDate.Value = Date.Now

        'SelectingByStrategy
        cmbSelectSide.Items.Clear()
        cmbSelectSide.Items.Add(eOrderSide.osdBuy)
        cmbSelectSide.Items.Add(eOrderSide.osdSell)
        cmbSelectSide.Items.Add(eOrderSide.osdUndefined)
        cmbSelectSide.SelectedIndex = 2

        cmbSelectType.Items.Clear()
        cmbSelectType.Items.Add(eOrderType.otMarket)
        cmbSelectType.Items.Add(eOrderType.otLimit)
        cmbSelectType.Items.Add(eOrderType.otStop)
        cmbSelectType.Items.Add(eOrderType.otStopLimit)
        cmbSelectType.Items.Add(eOrderType.otUndefined)
        ' Index 4 is otUndefined.
        cmbSelectType.SelectedIndex = 4

        cmbSelectStatus.Items.Clear()
        ' A plain string rather than an eOrderStatus, so GetSelectedStatus reports "not selected"
        ' and btnFilter skips the status filter.
        cmbSelectStatus.Items.Add("All")
        cmbSelectStatus.Items.Add(eOrderStatus.osCancelPending)
        cmbSelectStatus.Items.Add(eOrderStatus.osCanceled)
        cmbSelectStatus.Items.Add(eOrderStatus.osFailed)
        cmbSelectStatus.Items.Add(eOrderStatus.osFilled)
        cmbSelectStatus.Items.Add(eOrderStatus.osModifyPending)
        cmbSelectStatus.Items.Add(eOrderStatus.osPending)
        cmbSelectStatus.Items.Add(eOrderStatus.osPlaced)
        cmbSelectStatus.Items.Add(eOrderStatus.osPlacePending)
        cmbSelectStatus.Items.Add(eOrderStatus.osSuspended)
        cmbSelectStatus.Items.Add(eOrderStatus.osAtRisk)
        cmbSelectStatus.Items.Add(eOrderStatus.osExpired)
        cmbSelectStatus.Items.Add(eOrderStatus.osPriceUpdate)
        cmbSelectStatus.Items.Add(eOrderStatus.osRejected)
        cmbSelectStatus.Items.Add(eOrderStatus.osSigned)
        cmbSelectStatus.Items.Add(eOrderStatus.osSigningPending)
        cmbSelectStatus.Items.Add(eOrderStatus.osUnknown)
        cmbSelectStatus.Items.Add(eOrderStatus.osLocalPlacePending)
        cmbSelectStatus.SelectedIndex = 0
    End Sub

    Private Sub frmOrderProperties_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' If InitCEL failed, m_CEL is Nothing and the resulting exception goes to HandleError,
            ' so closing the form still completes.
            m_CEL.Shutdown()
        Catch ex As Exception
            HandleError("frmOrderProperties", "frmOrderProperties_Closing", ex)
        End Try
    End Sub
#End Region

#Region " CEL Events "
    ''' <summary>
    ''' Only Up gets the neutral colour. Delayed and Down both get orange, and the IIf chooses the
    ''' word for the label.
    ''' </summary>
    Private Sub CEL_DataConnectionStatusChanged(ByVal newStatus As eConnectionStatus) Handles m_CEL.DataConnectionStatusChanged
        Try
            Dim lbl_data_connected_status As String
            Dim col As Color
            If newStatus = eConnectionStatus.csConnectionUp Then
                col = Color.FromArgb(192, 209, 205)
                lbl_data_connected_status = "DATA Connection is UP"
            Else
                col = Color.FromArgb(255, 114, 0)
                lbl_data_connected_status = "DATA Connection is " & IIf(newStatus = eConnectionStatus.csConnectionDelayed, "Delayed", "Down").ToString
            End If
            lblDataConnection.BackColor = col
            lblDataConnection.Text = lbl_data_connected_status
        Catch ex As Exception
            HandleError("frmOrderProperties", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any state other than Up is treated as loss of the gateway. Accounts, the order list, the
    ''' query and the controls are all cleared, because they belong to the session that just ended.
    ''' </summary>
    Private Sub CEL_GWConnectionStatusChanged(ByVal newStatus As eConnectionStatus) Handles m_CEL.GWConnectionStatusChanged
        Try
            Dim lbl_gw_connected_status As String
            Dim col As Color
            If newStatus <> eConnectionStatus.csConnectionUp Then
                col = Color.FromArgb(255, 114, 0)

                cmbAccounts.Items.Clear()
                DisplayOrders(Nothing)
                ' Cleared after DisplayOrders(Nothing) and before SetControlsStatuses, so the
                ' Cancel button is computed with no query and ends up disabled.
                m_Query = Nothing

                SetControlsStatuses(False)
            Else
                col = Color.FromArgb(192, 209, 205)

                ' Touches m_CEL only on the Up path, which is what lets the form load call this
                ' handler before m_CEL is created.
                m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslBalanceUpdates
            End If

            lbl_gw_connected_status = "GW Connection is : " + ConnectionStatusToString(newStatus)
            lblGWConnection.BackColor = col
            lblGWConnection.Text = lbl_gw_connected_status
            ' Updates the log-on button and its Tag, which btnGWLogOnOff_Click reads to decide
            ' between log on and log off.
            SetGWLogonStatus(newStatus)
        Catch ex As Exception
            HandleError("frmOrderProperties", "CEL_GWConnectionStatusChanged", ex)
        End Try
    End Sub

    Private Sub CEL_AccountChanged(ByVal change As eAccountChangeType, ByVal account As QUAREVIA.QUAREVIAAccount, ByVal position As QUAREVIA.QUAREVIAPosition) Handles m_CEL.AccountChanged
        Try
            ' Other change types are ignored. On an add, every account in m_CEL.Accounts is
            ' appended as one fixed-width row of gateway ID, name, FCM account ID and FCM ID.
            If change = eAccountChangeType.actAdd Then
                For Each acc As QUAREVIAAccount In m_CEL.Accounts
                    cmbAccounts.Items.Add(CStr(acc.GWAccountID).PadRight(LIST_ACC_COL_WIDTH) & acc.GWAccountName.PadRight(LIST_ACC_COL_WIDTH) & acc.FcmAccountID.PadRight(LIST_ACC_COL_WIDTH) & CStr(acc.FcmID).PadRight(LIST_ACC_COL_WIDTH))
                    acc.AutoSubscribeInstruments = True
                Next
                ' Selecting the first row raises cmbAccounts_SelectedIndexChanged, which enables
                ' the query controls when a gateway ID can be parsed.
                cmbAccounts.SelectedIndex = 0
            End If
        Catch ex As Exception
            HandleError("frmOrderProperties", "CEL_AccountChanged", ex)
        End Try
    End Sub

    Private Sub CEL_InstrumentResolved(ByVal symbl As String, ByVal instrument As QUAREVIAInstrument, ByVal quarevia_error As QUAREVIAError) Handles m_CEL.InstrumentResolved
        Try
            ' A valid error object here means the symbol did not resolve, so it is reported and
            ' the instrument list is left unchanged.
            If m_CEL.IsValid(quarevia_error) Then
                HandleError("frmOrderProperties", "CEL_InstrumentResolved", quarevia_error)
            Else
                If cmbInstrument.FindStringExact(instrument.FullName) > -1 Then
                    cmbInstrument.Text = instrument.FullName
                Else
                    cmbInstrument.Items.Add(instrument.FullName)
                    ' Replaces the typed symbol with the resolved full name when the uppercased
                    ' text matches the symbol the resolution was for.
                    If UCase(cmbInstrument.Text) = symbl Then
                        cmbInstrument.Text = instrument.FullName
                    End If
                    ' If the selected order uses the newly resolved instrument, its detail panes
                    ' are cleared and redrawn so they show the resolved instrument's values.
                    If lvOrders.SelectedItems.Count > 0 Then
                        Dim order As QUAREVIAOrder = m_Query.Orders.Item(lvOrders.SelectedItems(0).SubItems(ORDER_NUMBER_COLUMN).Text)
                        If order.InstrumentName = instrument.FullName Then
                            DisplayOrder(Nothing)
                            DisplayOrder(order)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            HandleError("frmOrderProperties", "CEL_InstrumentResolved", ex)
        End Try
    End Sub

    Private Sub CEL_OnQueryProgress(ByVal query As QUAREVIAOrdersQuery, ByVal err As QUAREVIAError) Handles m_CEL.OnQueryProgress
        Try
            ' On a query error only a message is shown, and the controls stay as btnQuery left
            ' them.
            If m_CEL.IsValid(err) Then
                MessageBox.Show(err.Description, "Query Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                m_Query = query
                ' While the query is pending, only the status label changes. Once it reaches any
                ' other status, the controls and account box are unlocked and the orders are
                ' listed.
                If Not query.Status = eRequestStatus.rsPending Then
                    SetControlsStatuses(True)
                    cmbAccounts.Enabled = True
                    lblStatus.Text = query.Status.ToString
                    DisplayOrders(query.Orders)
                End If
                lblStatus.Text = query.Status.ToString
            End If
        Catch ex As Exception
            HandleError("frmOrderProperties", "CEL_OnQueryProgress", ex)
        End Try
    End Sub
    Private Sub CEL_DataError(ByVal obj As Object, ByVal errorDescription As String) Handles m_CEL.DataError
        Try
            ' TryCast gives Nothing when the payload is not an error object, and then only the
            ' plain description is shown.
            Dim err As QUAREVIAError = TryCast(obj, QUAREVIAError)
            If m_CEL.IsValid(err) Then
                If err.Code = eErrorCode.ecUserLoggedOffByOtherSession Then
                    errorDescription += " Restart the application."
                ElseIf err.Code = eErrorCode.ecCtiApiProcessNotFound Then
                    errorDescription += " Turn on QUAREVIA Client and restart the application."
                End If
            End If
            MessageBox.Show(errorDescription, "OrderProperties", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
        Catch ex As Exception
            HandleError("frmOrderProperties", "CEL_DataError", ex)
        End Try
    End Sub
#End Region

#Region "Display procedures"
    ''' <summary>
    ''' Nothing clears the order list, the status label and the detail panes. Otherwise rows are
    ''' appended without clearing, so callers clear first, as btnQuery and btnFilter do.
    ''' </summary>
    Private Sub DisplayOrders(ByVal orders As QUAREVIAOrders)
        If orders Is Nothing Then
            lvOrders.Items.Clear()
            lblStatus.Text = ""
            DisplayOrder(Nothing)
        Else
            For Each order As QUAREVIAOrder In orders
                ' The new item's own text stays empty, which puts the first added sub-item at
                ' index 1 and the order ID at ORDER_NUMBER_COLUMN.
                Dim item As ListViewItem = lvOrders.Items.Add(New ListViewItem)
                item.SubItems.Add("Size").Text = order.Quantity.ToString
                item.SubItems.Add("Side").Text = order.Side.ToString
                item.SubItems.Add("Status").Text = order.GWStatus.ToString
                item.SubItems.Add("Symbol").Text = order.InstrumentName
                item.SubItems.Add("Type").Text = order.Type.ToString
                item.SubItems.Add("PlaceTime").Text = ValToString(order.PlaceTime)
                item.SubItems.Add("OrderNumber").Text = order.GWOrderID
            Next
            If lvOrders.Items.Count > 0 Then
                ' Selecting the first row raises lvOrders_SelectedIndexChanged, which fills the
                ' detail panes for that order.
                lvOrders.Items.Item(0).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fans one order out to the three detail panes. Passing Nothing clears all three, and callers
    ''' do that before showing a new order.
    ''' </summary>
    Private Sub DisplayOrder(ByVal order As QUAREVIAOrder)
        DisplayProperties(order)
        DisplayTransactions(order)
        DisplayFills(order)
    End Sub

    ''' <summary>
    ''' Writes one row per transaction, followed by one row per modified property of that
    ''' transaction.
    ''' </summary>
    Private Sub DisplayTransactions(ByVal order As QUAREVIAOrder)
        If order Is Nothing Then
            lvTransactions.Items.Clear()
        Else
            Dim disabledBackColor As Color = Color.FromArgb(230, 230, 230)
            ' Counts transactions, not rows, so each transaction and its property rows share a
            ' colour. For example, transaction 0 and its two property rows are white and
            ' transaction 1's rows are grey.
            Dim n As Integer = 0
            For Each tran As QUAREVIATransaction In order.Transactions
                Dim item As ListViewItem = lvTransactions.Items.Add(New ListViewItem)
                item.BackColor = IIf(n Mod 2 = 0, Color.White, disabledBackColor)
                Dim fill_id As String
                If tran.Fill Is Nothing Then fill_id = N_A Else fill_id = tran.Fill.Id
                ' Transaction columns are Timestamp=1, Id=2, Status=3, fill ID=4 and
                ' RejectReason=5.
                item.SubItems.AddRange(New String() {tran.Timestamp.ToString, tran.Id.ToString, tran.Status.ToString, fill_id, tran.RejectReason})
                For Each modifiedProp As QUAREVIA.QUAREVIAModifiedProperty In tran.Properties
                    Dim itemProperty As ListViewItem = lvTransactions.Items.Add(New ListViewItem)
                    itemProperty.BackColor = IIf(n Mod 2 = 0, Color.White, disabledBackColor)
                    ' Five empty strings fill sub-items 1 to 5, so Name, PreviousValue and
                    ' NewValue land at 6, 7 and 8, after the transaction columns.
                    itemProperty.SubItems.AddRange(New String() {"", "", "", "", "", modifiedProp.Name, modifiedProp.PreviousValue.ToString, modifiedProp.NewValue.ToString})
                Next
                n = n + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes one row per gateway trade of each fill, and repeats the fill-level quantity,
    ''' reference ID, status and timestamps on each of those rows.
    ''' </summary>
    Private Sub DisplayFills(ByVal order As QUAREVIAOrder)
        If order Is Nothing Then
            lvFills.Items.Clear()
        Else
            Dim n As Integer = 0
            Dim disabledBackColor As Color = Color.FromArgb(230, 230, 230)
            For Each fill As QUAREVIAFill In order.Fills
                For Each GWTrade As CQGGWTrade In fill.GWTrades(0)
                    Dim item As ListViewItem = lvFills.Items.Add(New ListViewItem)
                    ' Alternates by the row's position in the whole list, not per fill. Rows 0, 2
                    ' and 4 are white and the rest grey.
                    item.BackColor = IIf(item.Index Mod 2 = 0, Color.White, disabledBackColor)
                    item.SubItems.Add("Leg").Text = GWTrade.Leg.ToString
                    item.SubItems.Add("Aggressive").Text = GWTrade.Aggressive.ToString
                    item.SubItems.Add("Currency").Text = GWTrade.Currency.ToString
                    item.SubItems.Add("DisplayPrice").Text = GWTrade.DisplayPrice
                    item.SubItems.Add("GWTradeID").Text = GWTrade.Id
                    item.SubItems.Add("InstrumentName").Text = GWTrade.InstrumentName
                    item.SubItems.Add("Price").Text = GWTrade.Price.ToString
                    item.SubItems.Add("Quantity").Text = fill.Quantity(0).ToString
                    item.SubItems.Add("RefFillID").Text = fill.RefFillId
                    item.SubItems.Add("Side").Text = GWTrade.Side.ToString
                    item.SubItems.Add("Status").Text = fill.Status.ToString
                    item.SubItems.Add("ServerTimestamp").Text = ValToString(fill.ServerTimestamp)
                    item.SubItems.Add("Timestamp").Text = ValToString(fill.Timestamp)
                    n += 1
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes one name/value row per order property.
    ''' </summary>
    Private Sub DisplayProperties(ByVal order As QUAREVIAOrder)
        If order Is Nothing Then
            lvProperties.Items.Clear()
        Else
            Dim i As Integer = 0
            For Each property_ As QUAREVIAOrderProperty In order.Properties
                Dim stringValue As String
                Try
                    ' Enum-valued properties are cast so their member names are shown instead of
                    ' numbers. Every other value goes through ValToString.
                    Select Case property_.Type
                        Case eOrderProperty.opType
                            stringValue = CType(property_.Value, eOrderType).ToString
                        Case eOrderProperty.opDuration
                            stringValue = CType(property_.Value, eOrderDuration).ToString
                        Case eOrderProperty.opSide
                            stringValue = CType(property_.Value, eOrderSide).ToString
                        Case eOrderProperty.opStatus
                            stringValue = CType(property_.Value, eOrderStatus).ToString
                        Case eOrderProperty.opLocalState
                            stringValue = CType(property_.Value, eOrderLocalState).ToString
                        Case eOrderProperty.opEvent
                            stringValue = CType(property_.Value, eOrderEvent).ToString
                        Case Else
                            stringValue = ValToString(property_.Value)
                    End Select
                    ' Added only after the value converts, so a property whose conversion throws
                    ' is skipped by the empty Catch and produces no row.
                    Dim item As ListViewItem = lvProperties.Items.Add(New ListViewItem)
                    item.SubItems.Add("Name").Text = property_.Name
                    item.SubItems.Add("Value").Text = stringValue
                    i = i + 1
                Catch
                End Try
            Next
        End If
    End Sub
#End Region

#Region " GUI Events(Accounts)"
    Private Sub cmbAccounts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAccounts.SelectedIndexChanged
        Try
            ' Query and filter controls are enabled only when a non-zero gateway ID can be read
            ' from the selected row.
            SetControlsStatuses(GetSelectedGWID > 0)

            ' Results from the previous account are discarded, along with the query that produced
            ' them.
            DisplayOrders(Nothing)
            m_Query = Nothing
        Catch ex As Exception
            HandleError("frmOrderProperties", "lstAccounts_SelectedIndexChanged", ex)
        End Try
    End Sub
#End Region

#Region " GUI Events(Common) "
    Private Sub llWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Any failure to start the browser process goes to HandleError instead of ending the
            ' form.
            System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            HandleError("frmOrderProperties", "llWeb_LinkClicked", ex)
        End Try
    End Sub
#End Region

#Region " GUI Events(Query) "
    Private Sub btnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        Try
            ' When the typed text is not a known instrument, the box is blanked so it does not
            ' show a name that plays no part in the query.
            If GetSelectedInstrument() Is Nothing Then
                cmbInstrument.Text = ""
            End If

            ' Set before QueryOrders so the checkbox applies to this query.
            m_CEL.APIConfiguration.IncludeOrderTransactions = chbIncludeTransactions.Checked
            ' Account, instrument, status filter, date and side are all read from the query
            ' controls at the moment of the click.
            m_Query = m_CEL.QueryOrders(m_CEL.Accounts(GetSelectedGWID), GetSelectedInstrument, GetStatus(), dpDate.Value, GetSide())

            DisplayOrders(Nothing)

            ' The account box and query controls stay locked until CEL_OnQueryProgress sees a
            ' non-pending status.
            cmbAccounts.Enabled = False

            ' Runs after m_Query is assigned, so the Cancel button enables when the new query is
            ' still pending.
            SetControlsStatuses(False)
            lblStatus.Text = m_Query.Status.ToString
        Catch ex As Exception
            HandleError("frmOrderProperties", "btnQuery_Click", ex)
        End Try
    End Sub
#End Region

#Region " GUI Events(Orders) "
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Cancel is enabled only while m_Query is pending, as set by SetControlsStatuses.
            m_Query.Cancel()
        Catch ex As Exception
            HandleError("frmOrderProperties", "btnCancel_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Narrows the orders already held by m_Query by chaining selections for side, type, status
    ''' when one is chosen, and instrument name, then relists the result.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Try
            If Not m_Query Is Nothing Then
                DisplayOrders(Nothing)
                Dim orders As QUAREVIAOrders = m_Query.Orders.SelectBySide(GetSelectedSide())
                orders = orders.SelectByOrderType(GetSelectedType())
                Dim bSelStatus As Boolean
                Dim os As eOrderStatus = GetSelectedStatus(bSelStatus)
                ' False when "All" is chosen, and the return value of GetSelectedStatus is then
                ' ignored.
                If bSelStatus = True Then
                    orders = orders.SelectByOrderStatus(os)
                End If

                Dim instrument_name As String = txtSelectInstrumentName.Text
                If Len(instrument_name) > 0 Then
                    ' The typed name is uppercased before matching.
                    orders = orders.SelectByInstrumentName(UCase(instrument_name))
                End If
                DisplayOrders(orders)
            End If
        Catch ex As Exception
            HandleError("frmOrderProperties", "btnFilter_Click", ex)
        End Try
    End Sub
#End Region

#Region " GUI Events(Gateway)"
    Private Sub btnGWLogOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGWLogOnOff.Click
        Try
            ' The Tag is set by SetGWLogonStatus: True means logged on, so the button logs off.
            ' Otherwise a login dialog asks for credentials and, when m_CEL.OTPRequired, a
            ' one-time password.
            If CBool(btnGWLogOnOff.Tag) Then
                m_CEL.GWLogoff()
            Else
                Using f As New frmGatewayLogin(m_CEL.OTPRequired)
                    If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        m_CEL.GWOTPLogon(f.Username, f.Password, f.OTPassword)
                    End If
                End Using
            End If
        Catch ex As Exception
            HandleError("frmOrderProperties", "btnGWLogOnOff_Click", ex)
        End Try
    End Sub
#End Region

#Region " GUI Events(lvOrders)"
    Private Sub lvOrders_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvOrders.SelectedIndexChanged
        Try
            ' The detail panes are cleared first because this event also fires when the selection
            ' is removed, which leaves zero selected items.
            DisplayOrder(Nothing)
            If lvOrders.SelectedItems.Count > 0 Then
                ' Finds the order in the query's collection by the gateway order ID held in
                ' ORDER_NUMBER_COLUMN.
                Dim order As QUAREVIAOrder = m_Query.Orders.Item(lvOrders.SelectedItems(0).SubItems(ORDER_NUMBER_COLUMN).Text)
                DisplayOrder(order)
            End If
        Catch ex As Exception
            HandleError("frmOrderProperties", "lvOrders_SelectedIndexChanged", ex)
        End Try
    End Sub
#End Region

#Region " GUI Events(cmbInstrument) "
    Private Sub cmbInstrument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbInstrument.KeyDown
        Try
            ' Only Enter sends a subscription for the typed symbol. The result comes back through
            ' CEL_InstrumentResolved.
            If e.KeyCode = Keys.Return Then
                Dim request As QUAREVIAInstrumentSubscriptionRequest
                request = m_CEL.CreateInstrumentRequest
                request.Symbol = cmbInstrument.Text
                m_CEL.SubscribeNewInstrument(request)
            End If

        Catch ex As Exception
            HandleError("frmOrderProperties", "cmbInstrument_KeyDown", ex)
        End Try
    End Sub
#End Region

#Region " GUI Helpers "
    ''' <summary>
    ''' True unlocks the query and filter inputs and False locks them.
    ''' </summary>
    Private Sub SetControlsStatuses(ByVal status As Boolean)
        dpDate.Enabled = status
        cmbInstrument.Enabled = status
        cmbSide.Enabled = status
        cmbStatus.Enabled = status
        btnQuery.Enabled = status
        If m_Query Is Nothing Then
            btnCancel.Enabled = False
        Else
            ' Cancel is enabled only when the inputs are locked and the query is pending. For
            ' example, right after btnQuery the status is False and the query is pending, so
            ' Cancel is enabled.
            btnCancel.Enabled = Not status And m_Query.Status = eRequestStatus.rsPending
        End If

        txtSelectInstrumentName.Enabled = status
        cmbSelectSide.Enabled = status
        cmbSelectType.Enabled = status
        cmbSelectStatus.Enabled = status
        btnFilter.Enabled = status

        chbIncludeTransactions.Enabled = status
    End Sub

    ''' <summary>
    ''' Up offers Log Off, NotLoggedOn or Down offers Log On, and any other state disables the
    ''' button. The Tag records which action a click will take.
    ''' </summary>
    Private Sub SetGWLogonStatus(ByVal status As eConnectionStatus)
        If status = eConnectionStatus.csConnectionUp Then    'up-Connected
            btnGWLogOnOff.Enabled = True
            btnGWLogOnOff.Text = "Log Off"
            btnGWLogOnOff.Tag = True
            lblUsername.Text = m_CEL.Environment.GWLogonName
        ElseIf status = eConnectionStatus.csNotLoggedOn OrElse status = eConnectionStatus.csConnectionDown Then
            btnGWLogOnOff.Enabled = True
            btnGWLogOnOff.Text = "Log On"
            btnGWLogOnOff.Tag = False
            lblUsername.Text = ""
        Else
            btnGWLogOnOff.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the first column of the selected account row. For example, gateway ID 12345 padded to
    ''' 35 characters gives "12345" followed by spaces, which converts to 12345. A blank selection
    ''' returns 0.
    ''' </summary>
    Private Function GetSelectedGWID() As Integer 'returns 0 if account is not selected
        Dim s As String = Mid(cmbAccounts.Text, 1, LIST_ACC_COL_WIDTH)
        If Len(Trim(s)) = 0 Then
            Return 0
        Else
            Return CInt(s)
        End If
    End Function

    ''' <summary>
    ''' Returns osdUndefined when nothing is selected or the item is not an eOrderSide.
    ''' </summary>
    Private Function GetSide() As eOrderSide
        Dim o As Object = cmbSide.SelectedItem
        If TypeOf o Is eOrderSide Then
            Return CType(o, eOrderSide)
        Else
            Return eOrderSide.osdUndefined
        End If
    End Function

    ''' <summary>
    ''' Returns osfUndefined when no eOrderStatus value is selected.
    ''' </summary>
    Private Function GetStatus() As eOrderStatusFilter
        Dim o As Object = cmbStatus.SelectedItem
        If TypeOf o Is eOrderStatusFilter Then
            Return CType(o, eOrderStatusFilter)
        Else
            Return eOrderStatusFilter.osfUndefined
        End If
    End Function

    ''' <summary>
    ''' Returns otUndefined when no eOrderType value is selected.
    ''' </summary>
    Private Function GetSelectedType() As eOrderType
        Dim o As Object = cmbSelectType.SelectedItem()
        If TypeOf o Is eOrderType Then
            Return CType(o, eOrderType)
        Else
            Return eOrderType.otUndefined
        End If
    End Function

    ''' <summary>
    ''' isSelected starts True and is cleared when the item is not an eOrderStatus, such as the
    ''' "All" string. Callers must check it before using the returned value.
    ''' </summary>
    Private Function GetSelectedStatus(ByRef isSelected As Boolean) As eOrderStatus
        isSelected = True
        Dim o As Object = cmbSelectStatus.SelectedItem
        If TypeOf o Is eOrderStatus Then
            Return CType(o, eOrderStatus)
        Else
            isSelected = False
        End If
    End Function

    Private Function GetSelectedSide() As eOrderSide
        Dim o As Object = cmbSelectSide.SelectedItem
        If TypeOf o Is eOrderSide Then
            Return CType(o, eOrderSide)
        Else
            Return eOrderSide.osdUndefined
        End If
    End Function

    ''' <summary>
    ''' Looks up the typed text in the session's instrument collection. btnQuery treats a Nothing
    ''' result as no matching instrument.
    ''' </summary>
    Private Function GetSelectedInstrument() As QUAREVIAInstrument
        Return m_CEL.Instruments.Item(cmbInstrument.Text)
    End Function

    ''' <summary>
    ''' Formats values for display. Doubles get two decimals, so 1234.5 becomes "1234.50". Other
    ''' valid values use ToString, and Nothing or values that m_CEL.IsValid rejects become N_A.
    ''' </summary>
    Private Function ValToString(ByVal val As Object) As String
        If Not val Is Nothing And m_CEL.IsValid(val) Then
            If TypeOf val Is Double Then
                Return Format(val, "0.00")
            Else
                Return val.ToString
            End If
        Else
            Return N_A
        End If
    End Function

    ''' <summary>
    ''' Gives the label text for each connection state, and "Unknown" for any value not listed.
    ''' </summary>
    Private Shared Function ConnectionStatusToString(ByVal status As eConnectionStatus) As String
        Select Case status
            Case eConnectionStatus.csConnectionUp
                Return "Up"
            Case eConnectionStatus.csConnectionDelayed
                Return "Delayed"
            Case eConnectionStatus.csConnectionDown
                Return "Down"
            Case eConnectionStatus.csConnectionTrouble
                Return "Trouble"
            Case eConnectionStatus.csNotLoggedOn
                Return "Not logged on"
            Case Else
                Return "Unknown"
        End Select
    End Function
#End Region


End Class
