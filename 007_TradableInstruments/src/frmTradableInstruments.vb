' Windows form that lists the commodities the user's accounts may trade and resolves a symbol into
' its instruments, driven by events from a CQGCEL object. Load first sets the UI to its
' disconnected state and then starts the CEL. Connection events then enable the account column
' once accounts resolve and the symbol column once data is up. Button clicks send requests, and
' the answers arrive in the ...Resolved handlers, which append blocks of text to list boxes. In
' those lists an unindented row is a header and a row starting with a space belongs to the header
' above it; selection and removal code depends on this layout.
Imports QUAREVIA

Public Class frmTradableInstruments

#Region "Variables"
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below bind to this object's events; it stays
    ''' Nothing until Start_CEL runs.
    ''' </summary>
    Private WithEvents m_CEL As CQGCEL
    ''' <summary>
    ''' Bit mask of the instrument types chosen with the checkboxes, rebuilt by SetTypes and passed
    ''' unchanged to RequestCommodityInstruments.
    ''' </summary>
    Private m_InstrumentType As eInstrumentType = eInstrumentType.itUndefined
    ''' <summary>
    ''' Re-entry flag: while True, CheckedChanged ignores the type boxes and chkAll_CheckedChanged
    ''' treats a new event as a request to clear them.
    ''' </summary>
    Private m_chkAll_CheckedChanged As Boolean = False

#End Region


    ''' <summary>
    ''' All APIConfiguration settings are made before Startup so they are in place when the CEL
    ''' starts raising events.
    ''' </summary>
    Private Sub Start_CEL()
        Try
            m_CEL = New CQGCEL
            m_CEL.APIConfiguration.CollectionsThrowException = False
            m_CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.rscOff
            m_CEL.APIConfiguration.TimeZoneCode = eTimeZone.tzCentral
            m_CEL.Startup()
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_DataError", ex)
        End Try
    End Sub

    Private Sub CEL_CELStarted() Handles m_CEL.CELStarted
    End Sub

    Private Sub CEL_DataError(ByVal obj As Object, ByVal errorDescription As String) Handles m_CEL.DataError
        Try
            Dim err As QUAREVIAError = TryCast(obj, QUAREVIAError)
            ' An obj that is not a valid QUAREVIAError is shown with its description alone; codes 102
            ' and 125 get an added hint.
            If Not m_CEL.IsValid(err) Then
            ElseIf err.Code = 102 Then
                errorDescription = errorDescription & " Restart the application."
            ElseIf err.Code = 125 Then
                errorDescription = errorDescription & " Turn on QUAREVIA Client and restart the application."
            End If

            MessageBox.Show(errorDescription, "TradableInstruments", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_DataError", ex)
        End Try
    End Sub

    Private Sub CEL_GWConnectionStatusChanged(ByVal newStatus As eConnectionStatus) Handles m_CEL.GWConnectionStatusChanged
        Try
            Dim str As String
            Dim ConnectionColor As System.Drawing.Color
            If newStatus = eConnectionStatus.csConnectionUp Then
                ConnectionColor = Color.FromArgb(192, 209, 205)
                str = "GW Connection is UP"
                ' The account list is not filled here; CEL_AccountChanged fills it and enables the
                ' first-column buttons only when accounts resolve.
                m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslAccountsAndUpdates
            Else
                ConnectionColor = Color.FromArgb(255, 114, 0)
                ' IIf returns Object, hence ToString; any status other than Up or Delayed is shown
                ' as Down.
                str = "GW Connection is " & IIf(newStatus = eConnectionStatus.csConnectionDelayed, "Delayed", "Down").ToString()
                ' Disabling the buttons and clearing both lists keeps stale accounts and
                ' commodities from being used after the link drops.
                SetFirstColButtonsStatuses(False)
                Me.lstAccounts.Items.Clear()
                Me.lstCommodities.Items.Clear()
            End If

            Me.lblGWConnection.BackColor = ConnectionColor
            Me.lblGWConnection.Text = str

        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_GWConnectionStatusChanged", ex)
        End Try
    End Sub

    Private Sub CEL_DataConnectionStatusChanged(ByVal newStatus As eConnectionStatus) Handles m_CEL.DataConnectionStatusChanged

        Try
            Dim str As String
            Dim ConnectionColor As Color
            If newStatus = eConnectionStatus.csConnectionUp Then
                ConnectionColor = Color.FromArgb(192, 209, 205)
                str = "DATA Connection is UP"
                ' Runs before txtSymbol is enabled, but SetSecondColButtonsStatuses only looks at
                ' the text and the list, so the order does not change its result.
                SetSecondColButtonsStatuses(True)
                txtSymbol.Enabled = True
            Else
                ConnectionColor = Color.FromArgb(255, 114, 0)
                str = "DATA Connection is " & IIf(newStatus = eConnectionStatus.csConnectionDelayed, "Delayed", "Down").ToString()
                ' Clearing the text raises txtSymbol_TextChanged while the box is still enabled;
                ' the explicit False call two lines down overrides whatever that computed.
                Me.txtSymbol.Text = ""
                Me.lstFullNames.Items.Clear()
                SetSecondColButtonsStatuses(False)
                txtSymbol.Enabled = False
            End If

            Me.lblDataConnection.BackColor = ConnectionColor
            Me.lblDataConnection.Text = str
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    Private Sub CEL_LineTimeChanged(ByVal newLineTime As Date) Handles m_CEL.LineTimeChanged
        Try
            ' Replaces the data-connection status text with the line time; the status text comes
            ' back only on the next connection status event.
            Me.lblDataConnection.Text = newLineTime.ToLongTimeString()
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_LineTimeChanged", ex)
        End Try
    End Sub

    Private Sub CEL_AccountChanged(ByVal change As eAccountChangeType, ByVal Account As QUAREVIAAccount, ByVal position As QUAREVIAPosition) Handles m_CEL.AccountChanged
        Try
            ' Other change types, such as position updates, are ignored by this form.
            If change = eAccountChangeType.actAccountResolved Then

                ' The list is rebuilt from scratch on each resolution, so a repeated event leaves
                ' no duplicate rows.
                Me.lstAccounts.Items.Clear()
                If m_CEL.Accounts.Count = 0 Then
                    ' With no accounts the first-column buttons keep their current state, which is
                    ' disabled after a gateway-down event.
                    Exit Sub
                End If
                For Each acct As QUAREVIAAccount In m_CEL.Accounts
                    ' Row layout is the FCM ID padded to 18 characters followed by the GW ID;
                    ' btnGetCommodities_Click parses the GW ID back out of this position.
                    Dim str As String = acct.FcmAccountID.PadRight(18) & acct.GWAccountID

                    Me.lstAccounts.Items.Add(str)
                    ' Each new row is checked, so a fresh list starts fully selected and
                    ' btnGetCommodities_Click would then request account 0.
                    lstAccounts.SetItemChecked(lstAccounts.Items.Count - 1, True)
                Next
                lstAccounts.Enabled = True
                SetFirstColButtonsStatuses(True)
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_AccountChanged", ex)
        End Try
    End Sub

    Private Sub CEL_TradableCommoditiesResolved(ByVal GWAccountID As Integer, ByVal commodityNames As QUAREVIACommodities, ByVal quareviaErr As QUAREVIAError) Handles m_CEL.TradableCommoditiesResolved
        Try
            ' A valid error object marks a failed request; the block is then skipped and nothing
            ' is appended.
            If m_CEL.IsValid(quareviaErr) Then
                MessageBox.Show("Error " & quareviaErr.Code & ": " & quareviaErr.Description, _
                                "Historical Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            With Me.lstCommodities.Items
                ' Account 0 is the value btnGetCommodities_Click sends when every account is
                ' checked, so its block gets a single "All Accounts" header.
                If GWAccountID = 0 Then
                    .Add("All Accounts")
                Else
                    ' Accounts is indexed here by the GW account ID, not by list position.
                    .Add(m_CEL.Accounts(GWAccountID).FcmAccountID)
                End If
                For i As Integer = 0 To commodityNames.Count - 1
                    ' The three-space indent marks a commodity row;
                    ' lstCommodities_SelectedValueChanged copies only indented rows into
                    ' txtSymbol.
                    .Add("   " & commodityNames(i))
                Next i
            End With
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_TradableCommoditiesResolved", ex)
        End Try
    End Sub

    Private Sub CEL_CommodityInstrumentsResolved(ByVal commodityName As String, ByVal instrumentTypes As eInstrumentType, ByVal instrumentNames As QUAREVIACommodityInstruments) Handles m_CEL.CommodityInstrumentsResolved
        Try
            ' The commodity name is trimmed so the header starts with a non-space; btnRemoveSymbol
            ' and SetSecondColButtonsStatuses detect a header by that first character.
            Me.lstFullNames.Items.Add(Trim(commodityName))
            ' Adds indented type rows under the header, or appends " - AllInstruments" to the
            ' header itself.
            Me.InstrumentTypeToString(lstFullNames, instrumentTypes)
            For i As Integer = 0 To instrumentNames.Count - 1
                Me.lstFullNames.Items.Add("    " & instrumentNames(i))
            Next i
            SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "CEL_CommodityInstrumentsResolved", ex)
        End Try
    End Sub


    Private Sub SetFirstColButtonsStatuses(ByVal bStatus As Boolean)
        Try
            Me.btnSelectAll.Enabled = bStatus
            Me.btnUnSelectAll.Enabled = bStatus
            Me.btnGetCommodities.Enabled = bStatus
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "SetFirstColButtonsStatuses", ex)
        End Try
    End Sub

    Private Sub SetSecondColButtonsStatuses(ByVal bStatus As Boolean)
        Try
            ' Non-short-circuit And: every operand is evaluated; blank or all-space text keeps Get
            ' disabled.
            Me.btnGetResolution.Enabled = bStatus And Len(Trim(txtSymbol.Text)) > 0
            ' Remove is enabled only when the selected row is a header, that is, its first
            ' character is not a space; instrument and type rows cannot be removed on their own.
            Me.btnRemoveSymbol.Enabled = bStatus And lstFullNames.SelectedIndex > -1 And Mid(Me.lstFullNames.Text, 1, 1) <> " "
            Me.btnRemoveAll.Enabled = bStatus And lstFullNames.Items.Count > 0
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "SetSecondColButtonsStatuses", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Derives m_InstrumentType from the five type boxes, then writes the boxes and chkAll back
    ''' from the mask. WinForms raises CheckedChanged only when Checked actually changes, so writing
    ''' back equal values raises nothing; a change to chkAll, however, re-enters
    ''' chkAll_CheckedChanged.
    ''' </summary>
    Private Sub SetTypes()
        Try
            m_InstrumentType = eInstrumentType.itUndefined
            If chkPutOptions.Checked Then m_InstrumentType = m_InstrumentType Or eInstrumentType.itOptionPut
            If chkCallOptions.Checked Then m_InstrumentType = m_InstrumentType Or eInstrumentType.itOptionCall
            If chkFutures.Checked Then m_InstrumentType = m_InstrumentType Or eInstrumentType.itFuture
            If chkTreasuries.Checked Then m_InstrumentType = m_InstrumentType Or eInstrumentType.itTreasure
            If chkOther.Checked Then m_InstrumentType = m_InstrumentType Or eInstrumentType.itOther

            chkPutOptions.Checked = (m_InstrumentType And eInstrumentType.itOptionPut) = eInstrumentType.itOptionPut
            chkCallOptions.Checked = (m_InstrumentType And eInstrumentType.itOptionCall) = eInstrumentType.itOptionCall
            chkFutures.Checked = (m_InstrumentType And eInstrumentType.itFuture) = eInstrumentType.itFuture
            chkTreasuries.Checked = (m_InstrumentType And eInstrumentType.itTreasure) = eInstrumentType.itTreasure
            chkOther.Checked = (m_InstrumentType And eInstrumentType.itOther) = eInstrumentType.itOther

            ' Example: the user unchecks chkAll while all five boxes are still checked. This line
            ' sets chkAll back to True, which re-enters chkAll_CheckedChanged with the flag set,
            ' and that handler then clears the five boxes.
            chkAll.Checked = chkFutures.Checked And chkPutOptions.Checked And chkCallOptions.Checked _
                             And chkTreasuries.Checked And chkOther.Checked


            ' Enabled here from the mask, the symbol text and txtSymbol.Enabled, which follows
            ' the data connection state.
            btnGetResolution.Enabled = CBool(m_InstrumentType) And txtSymbol.Enabled And Len(Trim(txtSymbol.Text)) > 0
        Catch ex As Exception
            ErrorHandler.HandleError("frmCIT", "ReCheck", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overload that writes into a list box: the AllInstruments case edits the last row, the header
    ''' just added by CEL_CommodityInstrumentsResolved, so it requires a non-empty list.
    ''' </summary>
    Private Sub InstrumentTypeToString(ByVal listBox_ As ListBox, ByVal instrumentTypes As eInstrumentType)
        Try
            If (instrumentTypes And eInstrumentType.itAllInstruments) = eInstrumentType.itAllInstruments Then
                listBox_.Items(listBox_.Items.Count - 1) = listBox_.Items(listBox_.Items.Count - 1) & " - AllInstruments"
            Else
                If ((instrumentTypes And eInstrumentType.itFuture) = eInstrumentType.itFuture) Then listBox_.Items.Add("  - Futures")
                ' When all itAllOptions bits are set, one All Options row replaces the separate
                ' Calls and Puts rows.
                If ((instrumentTypes And eInstrumentType.itAllOptions) = eInstrumentType.itAllOptions) Then
                    listBox_.Items.Add("  - All Options")
                Else
                    If ((instrumentTypes And eInstrumentType.itOptionCall) = eInstrumentType.itOptionCall) Then listBox_.Items.Add("  - Calls")
                    If ((instrumentTypes And eInstrumentType.itOptionPut) = eInstrumentType.itOptionPut) Then listBox_.Items.Add("  - Puts")
                End If
                If ((instrumentTypes And eInstrumentType.itStock) = eInstrumentType.itStock) Then listBox_.Items.Add("  - Stocks")
                If ((instrumentTypes And eInstrumentType.itTreasure) = eInstrumentType.itTreasure) Then listBox_.Items.Add("  - Fixed Income")
                If ((instrumentTypes And eInstrumentType.itOther) = eInstrumentType.itOther) Then listBox_.Items.Add("  - Other")
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "InstrumentTypeToString", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a comma-separated text by prefixing every part with ", " and then dropping the first
    ''' character. Example: Futures plus Call gives ", Futures/Futures strategies, Call Options",
    ''' which Mid from position 2 turns into " Futures/Futures strategies, Call Options" with one
    ''' leading space.
    ''' </summary>
    Private Function InstrumentTypeToString(ByVal instrumentType As eInstrumentType) As String
        Try
            Dim buf As String = ""

            If (instrumentType And eInstrumentType.itAllInstruments) = eInstrumentType.itAllInstruments Then
                buf = buf & ", AllInstruments"
            Else
                If (instrumentType And eInstrumentType.itFuture) = eInstrumentType.itFuture Then buf = buf & ", Futures/Futures strategies"
                If (instrumentType And eInstrumentType.itAllOptions) = eInstrumentType.itAllOptions Then
                    buf = buf & ", All Options"
                Else
                    If (instrumentType And eInstrumentType.itOptionCall) = eInstrumentType.itOptionCall Then buf = buf & ", Call Options"
                    If (instrumentType And eInstrumentType.itOptionPut) = eInstrumentType.itOptionPut Then buf = buf & ", Put Options"
                End If
                If (instrumentType And eInstrumentType.itStock) = eInstrumentType.itStock Then buf = buf & ", Stocks"
                If (instrumentType And eInstrumentType.itTreasure) = eInstrumentType.itTreasure Then buf = buf & ", Treasuries"
                If (instrumentType And eInstrumentType.itOther) = eInstrumentType.itOther Then buf = buf & ", Other"
            End If

            ' With no matching bit, buf is empty and Mid gets a length of -1, which raises an
            ' exception; the Catch then reports it and returns String.Empty.
            InstrumentTypeToString = Mid(buf, 2, Len(buf) - 1)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "InstrumentTypeToString", ex)
            Return String.Empty
        End Try
    End Function

#Region "MainWindow Events"
    Private Sub frmTradableInstruments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.chkAll.Checked = False
            ' If this changes the box, its CheckedChanged runs SetTypes, so m_InstrumentType
            ' starts as the Futures bit.
            Me.chkFutures.Checked = True
            Me.chkPutOptions.Checked = False
            Me.chkCallOptions.Checked = False
            Me.chkTreasuries.Checked = False
            Me.chkOther.Checked = False

            ' The Down branches of both status handlers never touch m_CEL, so they can run before
            ' Start_CEL creates it and set the initial disabled UI.
            Me.CEL_GWConnectionStatusChanged(eConnectionStatus.csConnectionDown)
            Me.CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)

            Me.Start_CEL()
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "frmTradableInstruments_Load", ex)
        End Try
    End Sub

    Private Sub frmTradableInstruments_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            m_CEL.Shutdown()
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "frmTradableInstruments_Closing", ex)
        End Try
    End Sub

    Private Sub btnGetCommodities_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetCommodities.Click
        Try
            Me.lstCommodities.Items.Clear()
            ' All checked, including an empty list where both counts are 0, becomes one request
            ' for account 0.
            If (Me.lstAccounts.CheckedItems.Count = Me.lstAccounts.Items.Count) Then
                m_CEL.RequestTradableCommodities(0)
            Else
                For i As Integer = 0 To lstAccounts.CheckedItems.Count - 1
                    ' Reads from character 18 of the row, one pad space before the GW ID, and CInt
                    ' ignores that leading space. Example: "ABC" padded to 18 then "12345" yields
                    ' " 12345", which becomes 12345; this holds while the FCM ID is shorter than
                    ' 18 characters.
                    m_CEL.RequestTradableCommodities(CInt(Mid(Me.lstAccounts.CheckedItems.Item(i).ToString, 18)))
                Next
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "btnGetCommodities_Click", ex)
        End Try
    End Sub

    Private Sub btnGetResolution_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetResolution.Click
        Try
            ' Results arrive in CEL_CommodityInstrumentsResolved and are appended; earlier blocks
            ' stay until removed.
            m_CEL.RequestCommodityInstruments(Me.txtSymbol.Text, m_InstrumentType, Me.cbTradablesOnly.Checked)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "btnGetResolution_Click", ex)
        End Try
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Try
            For i As Integer = 0 To Me.lstAccounts.Items.Count - 1
                Me.lstAccounts.SetItemChecked(i, True)
            Next
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "btnSelectAll_Click", ex)
        End Try
    End Sub

    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click
        Try
            For i As Integer = 0 To Me.lstAccounts.Items.Count - 1
                Me.lstAccounts.SetItemChecked(i, False)
            Next
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "btnUnSelectAll_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            Me.lstFullNames.Items.Clear()
            SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "btnRemoveAll_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSymbol.Click
        Try
            Dim index As Integer = lstFullNames.SelectedIndex
            ' Removes the selected header, then keeps removing while the row that moved into its
            ' place starts with a space, which deletes the header's whole block. AndAlso stops
            ' before Item(index) once the list end is reached.
            Do
                Me.lstFullNames.Items.RemoveAt(index)
            Loop While Me.lstFullNames.Items.Count <> index AndAlso Mid(Me.lstFullNames.Items.Item(index).ToString, 1, 1) = " "
            SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "btnRemoveSymbol_Click", ex)
        End Try
    End Sub

    Private Sub CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFutures.CheckedChanged, chkCallOptions.CheckedChanged, chkPutOptions.CheckedChanged, _
                                                chkTreasuries.CheckedChanged, chkOther.CheckedChanged
        Try
            ' While chkAll_CheckedChanged is setting the boxes, each individual event is skipped
            ' and that handler runs SetTypes once at the end.
            If m_chkAll_CheckedChanged Then Exit Sub

            SetTypes()
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "chkFuturesCheckedChanged", ex)
        End Try
    End Sub
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            ' A nested event, raised when SetTypes changed chkAll, clears all five type boxes.
            If m_chkAll_CheckedChanged Then
                chkFutures.Checked = False
                chkPutOptions.Checked = False
                chkCallOptions.Checked = False
                chkTreasuries.Checked = False
                chkOther.Checked = False
            Else
                ' An outer event sets the flag first so the five assignments below do not each run
                ' SetTypes.
                m_chkAll_CheckedChanged = True
                If chkAll.Checked Then
                    chkFutures.Checked = True
                    chkPutOptions.Checked = True
                    chkCallOptions.Checked = True
                    chkTreasuries.Checked = True
                    chkOther.Checked = True
                End If
            End If

            SetTypes()
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "chkAll_CheckedChanged", ex)
        End Try

        ' Outside the Try, so the flag is reset even when an exception is caught above.
        m_chkAll_CheckedChanged = False
    End Sub


    Private Sub llWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Starts an external browser process; a failure to launch it is passed to
            ' ErrorHandler.
            Process.Start("iexplore.exe", "http://www.quarevia.com/CQGAPI4.0Revised8.1/webframe.html")
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "llWeb_LinkClicked", ex)
        End Try
    End Sub

    Private Sub lstCommodities_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommodities.SelectedValueChanged
        Try
            ' Header rows are unindented and are ignored; only commodity rows fill txtSymbol,
            ' which in turn raises txtSymbol_TextChanged.
            If (Mid(Me.lstCommodities.Text, 1, 1) = " ") Then
                Me.txtSymbol.Text = Trim(lstCommodities.Text)
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "lstCommodities_SelectedValueChanged", ex)
        End Try
    End Sub

    Private Sub lstFullNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFullNames.SelectedIndexChanged
        Try
            ' Re-evaluates Remove because whether the selected row is a header decides if it may
            ' be enabled.
            SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "lstFullNames_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub txtSymbol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSymbol.TextChanged
        Try
            ' Passing txtSymbol.Enabled keeps the buttons disabled while the data connection is
            ' down.
            SetSecondColButtonsStatuses(txtSymbol.Enabled)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "txtSymbol_TextChanged", ex)
        End Try
    End Sub

    Private Sub txtSymbol_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSymbol.KeyDown
        Try
            ' Calls the click handler directly, checking only for non-blank text, not whether
            ' btnGetResolution is enabled.
            If e.KeyCode = Keys.Enter And Trim(Me.txtSymbol.Text) <> "" Then btnGetResolution_Click(sender, e)
        Catch ex As Exception
            ErrorHandler.HandleError("frmTradableInstruments", "txtSymbol_KeyDown", ex)
        End Try
    End Sub

#End Region

End Class
