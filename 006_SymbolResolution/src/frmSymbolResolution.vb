' Runs a Windows Forms window over a CQGCEL object that lists trading accounts, the commodities
' tradable on the checked accounts, and the instruments reported for a commodity. Load creates and
' starts the shared m_CEL, and its connection, account, commodity and error events fill three list
' boxes. Button and list handlers send the requests and copy names between the lists. The
' commodity and instrument lists mark child rows with leading spaces and header rows without, and
' the removal, selection and button-enabling code all depend on that. The modal frmCIT receives
' the same m_CEL, and instrument results arrive here through CommodityInstrumentsResolved.
Imports QUAREVIA
Public Class frmSymbolResolution
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to this object; it stays Nothing until
    ''' Load creates it.
    ''' </summary>
    Private WithEvents m_CEL As CQGCEL

    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the form's default instance as the application's main window.
        Application.Run(frmSymbolResolution)
    End Sub

    Private Sub frmSymbolResolution_Load(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both status handlers are called with a down state before m_CEL exists, which sets
            ' the labels, lists and buttons to a disconnected state. The down branches never touch
            ' m_CEL, so these calls cannot hit a Nothing reference.
            CEL_GWConnectionStatusChanged(eConnectionStatus.csConnectionDown)
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)

            m_CEL = New CQGCEL
            ' The configuration is set before Startup so it applies from the first event on.
            m_CEL.APIConfiguration.CollectionsThrowException = False
            m_CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.rscOff
            m_CEL.Startup()

        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "frmSymbolResolution_Load", ex)
        End Try
    End Sub

    Private Sub frmSymbolResolution_Closing(ByVal sender As Object, _
                                            ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing
        Try
            ' If Load failed before m_CEL was assigned, this call raises an exception, and the
            ' Catch reports it.
            m_CEL.Shutdown()
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "frmSymbolResolution_Closing", ex)
        End Try
    End Sub

    Private Sub CEL_GWConnectionStatusChanged(ByVal newStatus As QUAREVIA.eConnectionStatus) Handles m_CEL.GWConnectionStatusChanged
        Try
            Dim drawColor As System.Drawing.Color
            Dim strStatus As String

            If newStatus <> QUAREVIA.eConnectionStatus.csConnectionUp Then
                drawColor = System.Drawing.Color.FromArgb(255, 114, 0)
                ' IIf returns Object, so ToString turns the chosen word into a String for the
                ' concatenation.
                strStatus = "GW Connection is " & IIf(eConnectionStatus.csConnectionDelayed = newStatus, "Delayed", "Down").ToString
                ' Losing the gateway disables the account-side buttons and empties both lists.
                ' Only CEL_AccountChanged fills the accounts list and enables those buttons again.
                Call SetFirstColButtonsStatuses(False)
                lstAccounts.Items.Clear()
                lstCommodities.Items.Clear()
            Else
                drawColor = System.Drawing.Color.FromArgb(192, 209, 205)
                strStatus = "GW Connection is UP"
                m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslExecOnly
            End If
            lblGWConnection.BackColor = drawColor
            lblGWConnection.Text = strStatus

        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "CEL_GWConnectionStatusChanged", ex)
        End Try
    End Sub

    Private Sub CEL_DataConnectionStatusChanged(ByVal newStatus As QUAREVIA.eConnectionStatus) Handles m_CEL.DataConnectionStatusChanged
        Try
            Dim drawColor As System.Drawing.Color
            Dim strStatus As String

            If newStatus <> QUAREVIA.eConnectionStatus.csConnectionUp Then
                drawColor = System.Drawing.Color.FromArgb(255, 114, 0)
                strStatus = "DATA Connection is " & IIf(eConnectionStatus.csConnectionDelayed = newStatus, "Delayed", "Down").ToString
                ' Clearing the text raises txtCommodity_TextChanged while the box may still be
                ' enabled. The explicit call with False that follows then disables all
                ' second-column buttons.
                txtCommodity.Text = ""
                lstFullNames.Items.Clear()
                Call SetSecondColButtonsStatuses(False)
                txtCommodity.Enabled = False
            Else
                drawColor = System.Drawing.Color.FromArgb(192, 209, 205)
                strStatus = "DATA Connection is UP"
                Call SetSecondColButtonsStatuses(True)
                txtCommodity.Enabled = True
            End If
            lblDataConnection.BackColor = drawColor
            lblDataConnection.Text = strStatus

        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub


    Private Sub CEL_CommodityInstrumentsResolved(ByVal commodityName As String, _
                                                 ByVal instrumentTypes As eInstrumentType, _
                                                 ByVal instrumentNames As QUAREVIACommodityInstruments) Handles m_CEL.CommodityInstrumentsResolved
        Try
            ' Trim keeps the header from starting with a space, while instrument rows get four
            ' leading spaces. btnRemoveSymbol and SetSecondColButtonsStatuses use that first
            ' character to tell a header from its instruments.
            lstFullNames.Items.Add(Trim(commodityName) & " - " & InstrumentTypeToString(instrumentTypes))
            For i As Integer = 0 To instrumentNames.Count - 1
                lstFullNames.Items.Add("    " & instrumentNames(i))
            Next i
            Call SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "CEL_CommodityInstrumentsResolved", ex)
        End Try
    End Sub

    Private Sub CEL_DataError(ByVal obj As Object, ByVal errorDescription As String) Handles m_CEL.DataError
        Try
            Dim quareviaErr As QUAREVIAError = TryCast(obj, QUAREVIAError)
            ' TryCast yields Nothing when obj is not a QUAREVIAError, so Code is read only after
            ' IsValid accepts the object.
            If m_CEL.IsValid(quareviaErr) = True Then
                ' The error code only chooses which hint is appended; any other code shows the
                ' description unchanged.
                If 102 = quareviaErr.Code Then
                    errorDescription = errorDescription + " Restart the application."
                ElseIf 125 = quareviaErr.Code Then
                    errorDescription = errorDescription + " Turn on QUAREVIA Client and restart the application."
                End If
            End If
            MessageBox.Show(errorDescription, "SymbolResolution", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "CEL_DataError", ex)
        End Try
    End Sub

    Private Sub CEL_AccountChanged(ByVal change As eAccountChangeType, ByVal Account As QUAREVIA.QUAREVIAAccount, ByVal position As QUAREVIA.QUAREVIAPosition) _
        Handles m_CEL.AccountChanged
        Try
            ' Only whole-account-list changes are handled; other change types are ignored.
            If change = eAccountChangeType.actAccounts Then
                lstAccounts.Items.Clear()
                ' With no accounts the list stays empty and the first-column buttons keep whatever
                ' state they had.
                If m_CEL.Accounts.Count <> 0 Then
                    For Each fuAccount As QUAREVIAAccount In m_CEL.Accounts
                        Dim itm As String
                        ' Each row is the FcmAccountID padded to 18 characters and followed by the
                        ' GWAccountID; btnGetCommodities parses the ID back out of that layout.
                        itm = (fuAccount.FcmAccountID).PadRight(18) & CStr(fuAccount.GWAccountID)
                        lstAccounts.Items.Add(itm)
                        ' Every account starts checked, so by default Get Commodities sends the
                        ' single all-accounts request.
                        lstAccounts.SetItemChecked(lstAccounts.Items.Count - 1, True)
                    Next
                    lstAccounts.Enabled = True
                    Call SetFirstColButtonsStatuses(True)
                End If
            End If

        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "CEL_AccountChanged", ex)
        End Try
    End Sub

    Private Sub CEL_TradableCommoditiesResolved(ByVal GWAccountID As Integer, _
                                                ByVal commodityNames As QUAREVIA.QUAREVIACommodities, _
                                                ByVal quareviaErr As QUAREVIA.QUAREVIAError) _
      Handles m_CEL.TradableCommoditiesResolved
        Try
            ' IsValid returns True here when the event carries an error object; in that case the
            ' message is shown and no rows are added.
            If m_CEL.IsValid(quareviaErr) Then
                MessageBox.Show("Error " & quareviaErr.Code & ": " & quareviaErr.Description, "Historical Data", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                With lstCommodities.Items
                    ' ID 0 matches the all-accounts request from btnGetCommodities. Any other ID
                    ' is used as the key into m_CEL.Accounts to show that account's FCM ID as the
                    ' block header.
                    If GWAccountID = 0 Then
                        .Add("All Accounts")
                    Else
                        .Add(m_CEL.Accounts(GWAccountID).FcmAccountID)
                    End If
                    For i As Integer = 0 To commodityNames.Count - 1
                        ' Commodity rows start with three spaces.
                        ' lstCommodities_SelectedValueChanged relies on this to copy only
                        ' commodity names, never headers.
                        .Add("   " & commodityNames(i))
                    Next
                End With
            End If

        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "CEL_TradableCommoditiesResolved", ex)
        End Try
    End Sub

    Private Sub btnGetCommodities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetCommodities.Click

        Try
            ' Results come back as events, so the list is cleared once here and each reply appends
            ' its own block in arrival order.
            lstCommodities.Items.Clear()
            ' When every account is checked, one request with ID 0 covers them all. When none are
            ' checked, nothing is requested and the list stays empty.
            If (lstAccounts.CheckedItems.Count = lstAccounts.Items.Count) Then
                m_CEL.RequestTradableCommodities(0)
            Else
                For i As Integer = 0 To lstAccounts.CheckedItems.Count - 1
                    ' Mid is 1-based, so start 18 is the last padding column. For "ABC" padded to
                    ' 18 followed by "1234", Mid returns " 1234", and CInt ignores the leading
                    ' space and yields 1234.
                    m_CEL.RequestTradableCommodities(CInt(Mid(lstAccounts.CheckedItems(i).ToString, 18)))
                Next i
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "btnGetCommodities_Click", ex)
        End Try
    End Sub

    Private Sub btnGetResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetResolution.Click
        Try
            ' The dialog shares this form's m_CEL and gets the trimmed commodity text. Using
            ' disposes the dialog once ShowDialog returns.
            Using newFormCIT As New frmCIT(m_CEL, Trim(txtCommodity.Text))
                newFormCIT.ShowDialog()
            End Using
            ' Clearing the box raises TextChanged, which disables Get Resolution until new text is
            ' typed.
            txtCommodity.Text = ""
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "btnGetResolution_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            lstFullNames.Items.Clear()
            ' Recomputes the buttons, so Remove All and Remove Symbol turn off now that the list
            ' is empty.
            Call SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "btnRemoveAll_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSymbol.Click
        Try
            ' Remove Symbol is enabled only while a header row is selected, so iPos points at a
            ' header here.
            Dim iPos As Integer = lstFullNames.SelectedIndex
            With lstFullNames.Items
                ' Removes the selected header and then each indented row that moves into its
                ' place, stopping at the list end or the next header. For [A, "    x", "    y", B]
                ' with A selected, A, x and y are removed and B remains at index 0.
                Do
                    .RemoveAt(iPos)
                Loop Until lstFullNames.Items.Count = iPos OrElse Mid(lstFullNames.Items(iPos).ToString, 1, 1) <> " "
            End With
            Call SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "btnRemoveSymbol_Click", ex)
        End Try
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Try
            ' The check state decides whether btnGetCommodities sends one all-accounts request or
            ' one request per account.
            For i As Integer = 0 To lstAccounts.Items.Count - 1
                lstAccounts.SetItemChecked(i, True)
            Next
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "btnSelectAll_Click", ex)
        End Try
    End Sub

    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click
        Try
            For i As Integer = 0 To lstAccounts.Items.Count - 1
                lstAccounts.SetItemChecked(i, False)
            Next
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "btnUnSelectAll_Click", ex)
        End Try
    End Sub
    
    Private Sub lstCommodities_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCommodities.SelectedValueChanged
        Try
            ' Only indented commodity rows are copied; clicking an account header leaves the text
            ' box unchanged.
            If (Mid(lstCommodities.Text, 1, 1) = " ") Then
                txtCommodity.Text = Trim(lstCommodities.Text)
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "lstCommodities_SelectedValueChanged", ex)
        End Try
    End Sub

    Private Sub lstFullNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFullNames.SelectedIndexChanged
        Try
            ' Remove Symbol has to follow the selection, because it is allowed only on header
            ' rows.
            Call SetSecondColButtonsStatuses(True)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "lstFullNames_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub txtCommodity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommodity.TextChanged
        Try
            ' Passing Enabled keeps the second-column buttons off while the data connection is
            ' down, even when the text changes.
            Call SetSecondColButtonsStatuses(txtCommodity.Enabled)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "txtCommodity_TextChanged", ex)
        End Try

    End Sub

    Private Sub txtCommodity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCommodity.KeyDown
        Try
            ' Enter with non-blank text opens the same modal dialog as Get Resolution and then
            ' clears the box.
            If (e.KeyCode = Keys.Enter) And (Trim(txtCommodity.Text) <> "") Then
                Using newFormCIT As New frmCIT(m_CEL, Trim(txtCommodity.Text))
                    newFormCIT.ShowDialog()
                End Using
                txtCommodity.Text = ""
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "txtCommodity_KeyDown", ex)
        End Try
    End Sub

    Private Sub SetFirstColButtonsStatuses(ByVal bStatus As Boolean)
        Try
            ' The three account-side buttons are always switched on and off together.
            btnSelectAll.Enabled = bStatus
            btnUnSelectAll.Enabled = bStatus
            btnGetCommodities.Enabled = bStatus
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "SetFirstColButtonsStatuses", ex)
        End Try
    End Sub

    Private Sub SetSecondColButtonsStatuses(ByVal bStatus As Boolean)
        Try
            ' bStatus is a gate, and each button also needs its own condition. For example, with
            ' bStatus True and the text "  ", Trim leaves length 0 and Get Resolution stays
            ' disabled.
            btnGetResolution.Enabled = bStatus And (Len(Trim(txtCommodity.Text)) > 0)
            ' A selected row is removable only when it does not start with a space, which means it
            ' is a commodity header.
            btnRemoveSymbol.Enabled = bStatus And (lstFullNames.SelectedIndex > -1) And (Mid(lstFullNames.Text, 1, 1) <> " ")
            btnRemoveAll.Enabled = bStatus And (lstFullNames.Items.Count > 0)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "SetSecondColButtonsStatuses", ex)
        End Try
    End Sub

    Private Shared Function InstrumentTypeToString(ByVal instrumentType As eInstrumentType) As String
        Try
            Dim strOut As String = String.Empty
            ' Each test ANDs the value with a flag and compares the result with the flag, so all
            ' of that flag's bits must be set. All Instruments replaces every other label.
            If (CInt(instrumentType) And CInt(eInstrumentType.itAllInstruments)) = CInt(eInstrumentType.itAllInstruments) Then
                strOut = strOut & ", AllInstruments"
            Else
                If (CInt(instrumentType) And CInt(eInstrumentType.itFuturesAndFuturesStrategiesOnly)) = CInt(eInstrumentType.itFuturesAndFuturesStrategiesOnly) Then
                    strOut = strOut & ", Futures/Futures strategies"
                End If
                ' All Options replaces the separate Calls and Puts labels.
                If (CInt(instrumentType) And CInt(eInstrumentType.itAllOptions)) = CInt(eInstrumentType.itAllOptions) Then
                    strOut = strOut & ", All Options"
                Else
                    If (CInt(instrumentType) And CInt(eInstrumentType.itCallsOnly)) = CInt(eInstrumentType.itCallsOnly) Then
                        strOut = strOut & ", Call Options"
                    End If
                    If (CInt(instrumentType) And CInt(eInstrumentType.itPutsOnly)) = CInt(eInstrumentType.itPutsOnly) Then
                        strOut = strOut & ", Put Options"
                    End If
                End If
                If (CInt(instrumentType) And CInt(eInstrumentType.itStocksOnly)) = CInt(eInstrumentType.itStocksOnly) Then
                    strOut = strOut & ", Stocks"
                End If
                If (CInt(instrumentType) And CInt(eInstrumentType.itTreasuriesOnly)) = CInt(eInstrumentType.itTreasuriesOnly) Then
                    strOut = strOut & ", Treasuries"
                End If
                If (CInt(instrumentType) And CInt(eInstrumentType.itOtherInstrumentsOnly)) = CInt(eInstrumentType.itOtherInstrumentsOnly) Then
                    strOut = strOut & ", Other"
                End If
            End If
            ' Each label is added with a leading ", ", and Mid from position 2 drops the first
            ' comma. For Futures plus Stocks the result is " Futures/Futures strategies, Stocks".
            ' With no matching flag, Len - 1 is -1 and Mid raises an exception, so the Catch
            ' reports it and String.Empty is returned.
            Return Mid(strOut, 2, Len(strOut) - 1)
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "InstrumentTypeToString", ex)
        End Try
        Return String.Empty
    End Function

    Private Sub llWeb_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Opens the product web page by starting iexplore.exe; if the process cannot start,
            ' the error goes to ErrorHandler.
            System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            ErrorHandler.HandleError("frmSymbolResolution", "llWeb_LinkClicked", ex)
        End Try
    End Sub
End Class
