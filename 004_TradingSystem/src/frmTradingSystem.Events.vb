' Handles the form's control and API events for browsing trading system definitions, requesting
' trading systems and viewing their trades and statistics. CEL is created and started on load and
' shut down on closing. Definitions arrive later through CEL_TradingSystemDefinitionsResolved,
' which fills cmbDefinition; selecting its first item sets off a chain of selection handlers that
' fill the parameter, trade and exit combos in turn. Requested systems are listed in
' cmbTradingSystem by Id, and selecting one sets m_CurTradingSystem, the shared state that the
' tag, filter and notification handlers read. ChangeControlsStatuses recomputes which controls are
' enabled after each connection, selection or removal change.
Option Explicit On
Option Strict On

Imports QUAREVIA

Partial Public Class frmTradingSystem
    Inherits System.Windows.Forms.Form

#Region "Controls Events"

    Private Sub frmTradingSystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' CEL must exist before any other handler runs, since they all call it without a null
            ' check; only the closing handler guards against Nothing.
            CEL = New CQGCELClass

            ' The configuration is set before Startup so that it is in force for the whole
            ' session.
            With CEL.APIConfiguration
                .ReadyStatusCheck = eReadyStatusCheck.rscOff
                .CollectionsThrowException = False
                .TimeZoneCode = eTimeZone.tzTimeZoneLocal
                .GatewayEnabled = False
            End With
            '
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)
            '
            CEL.Startup()
            '
            cmbTradingSystem.Items.Clear()
            ' Starts with no system selected, so m_CurTradingSystem stays Nothing until the user
            ' requests one.
            cmbTradingSystem.SelectedIndex = -1
            '
            ClearDefinitionData()
            ClearAllData()
            '
            m_CurTradingSystem = Nothing
            m_CurTradingSystemDefs = Nothing
        Catch ex As Exception
            ShowError("frmTradingSystem", "frmTradingSystem_Load", ex)
            ' Closing the form on a load failure runs frmTradingSystem_Closing, which shuts CEL
            ' down if it was created.
            Me.Close()
        End Try
    End Sub


    Private Sub frmTradingSystem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' CEL is Nothing here only if its construction failed during load.
        If (Not CEL Is Nothing) Then CEL.Shutdown()
    End Sub

    Private Sub btnReqTradingSystemDefinitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReqTradingSystemDefinitions.Click
        Try
            ' The request returns before the definitions are available; they are delivered through
            ' CEL_TradingSystemDefinitionsResolved, which fills cmbDefinition.
            CEL.RequestTradingSystemDefinitions()
            '
            ClearDefinitionData()
        Catch ex As Exception
            ShowError("frmTradingSystem", "btnReqTradingSystemDefinitions_Click", ex)
        End Try
    End Sub

    Private Sub cmbDefinition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDefinition.SelectedIndexChanged
        Try
            ' The old detail labels are cleared first so that a name with no matching definition
            ' leaves the panel empty rather than stale.
            ClearDefinitionData()
            '
            Dim Def As QUAREVIATradingSystemDefinition
            '
            Def = m_CurTradingSystemDefs.ItemByName(cmbDefinition.Text)
            '
            If (Def Is Nothing) Then Exit Sub
            '
            lblAbbreviation.Text = Def.Abbreviation
            ' Commission is formatted through GetValueAsString before it is shown; its type is
            ' shown by name.
            lblCommission.Text = GetValueAsString(Def.Commission, False)
            lblCommissionType.Text = Def.CommissionType.ToString
            '
            With cmbParameter
                '
                .Items.Clear()
                '
                Dim Parameter As QUAREVIAParameterDefinition
                ' Setting SelectedIndex to 0 below raises cmbParameter_SelectedIndexChanged, which
                ' fills the parameter labels for the first entry.
                For Each Parameter In Def.ParameterDefinitions
                    .Items.Add(Parameter.Name)
                Next
                ' With no items the parameter handler never runs, so its labels are cleared here
                ' instead.
                If (.Items.Count > 0) Then
                    .SelectedIndex = 0
                Else
                    ClearParameterData()
                End If
                '
            End With
            '
            With cmbTrade
                ' The trade list is rebuilt the same way; selecting index 0 raises
                ' cmbTrade_SelectedIndexChanged, which in turn fills cmbExit.
                .Items.Clear()
                '
                Dim Trade As QUAREVIATradingSystemTradeDefinition
                For Each Trade In Def.TradeDefinitions
                    .Items.Add(Trade.Name)
                Next
                If (.Items.Count > 0) Then
                    .SelectedIndex = 0
                Else
                    ' No trades means cmbTrade's handler will not fire, so the trade detail is
                    ' cleared here.
                    ClearTradesDefinitionData()
                End If
            End With
            '
            txtTradingSystemName.Text = cmbDefinition.Text
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbDefinition_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cmbParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParameter.SelectedIndexChanged
        Try
            ' The definition is looked up again by the text of both combos rather than kept in a
            ' field, so the two combos must stay in step.
            ClearParameterData()
            '
            If (cmbParameter.SelectedIndex > -1) Then
                '
                With m_CurTradingSystemDefs.ItemByName(cmbDefinition.Text).ParameterDefinitions.ItemByName(cmbParameter.Text)
                    lblParameterComment.Text = .Comment
                    lblParameterType.Text = .Type.ToString
                    lblParameterDefaultValue.Text = .DefaultValue.ToString
                End With
                '
            End If
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbParameter_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when cmbDefinition selects its first trade or the user picks another; it fills the
    ''' entry labels and lists that trade's exits in cmbExit.
    ''' </summary>
    Private Sub cmbTrade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrade.SelectedIndexChanged
        Try
            ClearTradesDefinitionData()
            '
            If cmbTrade.SelectedIndex > -1 Then
                '
                Dim Trade As QUAREVIATradingSystemTradeDefinition
                '
                Trade = m_CurTradingSystemDefs.ItemByName(cmbDefinition.Text).TradeDefinitions.ItemByName(cmbTrade.Text)
                '
                lblTradeSide.Text = Trade.Side.ToString
                ' The entry settings are shown as their ToString text, so enum and Boolean values
                ' appear by name.
                lblEntryOrderType.Text = Trade.Entry.OrderType.ToString
                lblEntryAllowEntryOnExit.Text = Trade.Entry.AllowEntryOnExit.ToString
                lblEntryAllowPyramids.Text = Trade.Entry.AllowPyramids.ToString
                '
                With cmbExit
                    '
                    Dim [Exit] As QUAREVIATradeExitDefinition
                    For Each [Exit] In Trade.Exits
                        .Items.Add([Exit].Name)
                    Next
                    '
                    If (.Items.Count > 0) Then
                        ' Selecting the first exit raises cmbExit_SelectedIndexChanged, which
                        ' fills the exit labels.
                        .SelectedIndex = 0
                    End If
                End With
                '
            End If
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbTrade_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cmbTradesNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTradesNames.SelectedIndexChanged
        Try
            ' A cleared combo raises this event with index -1; it is ignored so nothing is
            ' redrawn.
            If (cmbTradesNames.SelectedIndex = -1) Then Exit Sub
            '
            DumpTradeItemsNames(cmbTradeItems)
            DumpTradeItemsNames(cmbShownTradeItems)
            '
            DumpHeadersTrades(lvTrades)
            ' The filtered list is emptied because its rows were built with the old columns; the
            ' full list is redrawn from the current row count.
            DumpHeadersTrades(lvShownTrades)
            '
            ClearRecords(lvShownTrades)
            '
            DumpRecordsTrades(m_CurTradingSystem.TradesRows.Count)
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbTradesNames_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cmbExit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.SelectedIndexChanged
        Try
            ' The exit is found through three ItemByName lookups keyed by the texts of
            ' cmbDefinition, cmbTrade and cmbExit, so those combos must still show a consistent
            ' chain.
            ClearExitDefinitionData()
            '
            If (cmbExit.SelectedIndex > -1) Then
                Dim [Exit] As QUAREVIATradeExitDefinition
                '
                [Exit] = m_CurTradingSystemDefs.ItemByName(cmbDefinition.Text).TradeDefinitions.ItemByName(cmbTrade.Text).Exits.ItemByName(cmbExit.Text)
                '
                lblExitOrderType.Text = [Exit].OrderType.ToString
                ' These flags are shown as their ToString text.
                lblExitAllowExitOnEntry.Text = [Exit].AllowExitOnEntry.ToString
                lblExitAllowMoreThanOnce.Text = [Exit].AllowMoreThanOnce.ToString
                '
            End If
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbTrade_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub lvTrades_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvTrades.SelectedIndexChanged
        ' The same call runs when the selected row changes and when cmbTradeItems changes, so
        ' either one refreshes the relations list.
        DumpTradeItemRelations(lvTrades, lvTradesRelations, cmbTradeItems)
    End Sub

    Private Sub lvShownTrades_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvShownTrades.SelectedIndexChanged
        ' Mirrors lvTrades_SelectedIndexChanged for the filtered list and its own item combo.
        DumpTradeItemRelations(lvShownTrades, lvShownTradesRelations, cmbShownTradeItems)
    End Sub

    Private Sub btnRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRequest.Click
        Try
            '
            Using frm As New frmTradingSystemRequestSettings
                '
                Dim trading_system_request As QUAREVIATradingSystemRequest
                ' The request is created from the name copied into txtTradingSystemName when a
                ' definition was chosen, and it is built before the dialog so that the dialog can
                ' edit it.
                trading_system_request = CEL.CreateTradingSystemRequest(txtTradingSystemName.Text)
                '
                trading_system_request.SessionsFilter = 31
                ' Passing the request and the line time lets the settings dialog change the
                ' request in place; the Using block disposes the dialog whether or not it is
                ' confirmed.
                frm.TradingSystemRequest = trading_system_request
                frm.LineTime = CEL.Environment.LineTime
                '
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim trading_system As QUAREVIATradingSystem
                    ' The request is sent only when the dialog returns OK; a cancelled dialog
                    ' leaves nothing added.
                    trading_system = CEL.RequestTradingSystem(trading_system_request)
                    cmbTradingSystem.Items.Add(trading_system.Id)
                    ' Selecting the new Id raises cmbTradingSystem_SelectedIndexChanged, which
                    ' makes it m_CurTradingSystem and draws its data.
                    cmbTradingSystem.SelectedIndex = cmbTradingSystem.Items.Count - 1
                    ChangeControlsStatuses()
                End If
            End Using
        Catch ex As Exception
            ShowError("frmTradingSystem", "btnRequest_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current system from CEL and from the combo, then moves the selection to the last
    ''' remaining entry.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            CEL.RemoveTradingSystem(m_CurTradingSystem)
            '
            With cmbTradingSystem
                .Items.RemoveAt(.SelectedIndex)
                ' Changing the selection lets cmbTradingSystem_SelectedIndexChanged load the newly
                ' selected system as current.
                .SelectedIndex = .Items.Count - 1
                If (.Items.Count = 0) Then
                    ' With the list empty there is nothing to select, so the data panes are
                    ' cleared and no system is current.
                    .SelectedIndex = -1
                    ClearAllData()
                    m_CurTradingSystem = Nothing
                End If
            End With
            '
            ChangeControlsStatuses()
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "btnRemove_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            ' The combo is emptied before CEL drops the systems; its handler then sees index -1
            ' and only updates the control states.
            cmbTradingSystem.Items.Clear()
            cmbTradingSystem.SelectedIndex = -1
            '
            CEL.RemoveAllTradingSystems()
            ' Clearing the current system makes ChangeControlsStatuses disable the remove buttons,
            ' the tag fields and the filter controls.
            m_CurTradingSystem = Nothing
            ClearAllData()
            '
            ChangeControlsStatuses()
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "btnRemoveAll_Click", ex)
        End Try
    End Sub

    Private Sub cmbTradingSystem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTradingSystem.SelectedIndexChanged
        Try
            With cmbTradingSystem
                '
                If (.SelectedIndex > -1) Then
                    ' The combo text is the system's Id, as added in btnRequest_Click, so it is
                    ' used to look the system up in CEL.AllTradingSystems.
                    m_CurTradingSystem = CEL.AllTradingSystems.ItemById(.Text)
                    '
                    ClearAllData()
                    ' The panes are cleared and redrawn in full, then the filter controls are set
                    ' up for the new system.
                    DumpAllData()
                    DumpFilterInfoStatistics()
                    DumpFilterInfoTrades()
                    '
                End If
                ' Runs for index -1 as well, so clearing the combo still updates the enabled
                ' states.
                ChangeControlsStatuses()
                '
            End With
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbTradingSystem_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cmbTradeItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTradeItems.SelectedIndexChanged
        Try
            ' Index -1 is skipped so that clearing or refilling the combo does not redraw the
            ' relations.
            If cmbTradeItems.SelectedIndex > -1 Then
                DumpTradeItemRelations(lvTrades, lvTradesRelations, cmbTradeItems)
            End If
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbTradeItems_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cmbShownTradeItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbShownTradeItems.SelectedIndexChanged
        Try
            ' Same guard for the filtered list's item combo.
            If cmbShownTradeItems.SelectedIndex > -1 Then
                DumpTradeItemRelations(lvShownTrades, lvShownTradesRelations, cmbShownTradeItems)
            End If
        Catch ex As Exception
            ShowError("frmTradingSystem", "cmbShownTradeItems_SelectedIndexChanged", ex)
        End Try
    End Sub


    Private Sub txtTagName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagName.KeyDown
        Try
            ' A blank tag name does nothing, whatever key is pressed.
            If txtTagName.Text.Trim.Length = 0 Then Exit Sub
            '
            If e.KeyCode = Keys.Enter Then
                ' Enter in the name box reads the stored tag and shows it as text in the value
                ' box.
                txtTagValue.Text = CStr(m_CurTradingSystem.Tag( _
                    txtTagName.Text))
            End If

            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "txtTagName_KeyDown", ex)
        End Try
    End Sub

    Private Sub txtTagValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagValue.KeyDown
        Try
            ' Enter is ignored while the name is blank, so no tag is written under an empty name.
            If txtTagName.Text.Trim.Length = 0 Then Exit Sub
            '
            If e.KeyCode = Keys.Enter Then
                ' A blank or whitespace-only value stores Nothing for the tag; any other text is
                ' stored as typed.
                If Len(Trim(txtTagValue.Text)) = 0 Then
                    m_CurTradingSystem.Tag(txtTagName.Text) = Nothing
                Else
                    m_CurTradingSystem.Tag(txtTagName.Text) = txtTagValue.Text
                End If
                '
                txtTagName.Text = ""
                ' Both boxes are emptied after a write, ready for the next tag.
                txtTagValue.Text = ""
            End If

            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "txtTagValue_KeyDown", ex)
        End Try
    End Sub

    Private Sub optIndexOrTimeIntervalStatistics_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIndexIntervalStatistics.CheckedChanged
        Try
            ' The index and time group boxes lie on the same spot; the checked option shows its own.
            gbIndexIntervalStatistics.Visible = optIndexIntervalStatistics.Checked
            ' Also called from ChangeControlsStatuses with Nothing arguments to bring the group
            ' boxes in line with the option buttons.
            gbTimeIntervalStatistics.Visible = optTimeIntervalStatistics.Checked
        Catch ex As Exception
            ShowError("frmTradingSystem", "optIndexOrTimeIntervalStatistics_CheckedChanged", ex)
        End Try
    End Sub

    Private Sub btnShowStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowStatistics.Click
        Try
            ClearRecords(lvShownStatistics)
            '
            Dim statsCollection As QUAREVIATradingSystemStatisticsCollection = m_CurTradingSystem.Statistics
            Dim idx As Integer
            ' Oldest first, with the same 1-based index as the last records list: the records
            ' from the start to the end index, or those stamped within the two times.
            If optIndexIntervalStatistics.Checked Then
                ' Example: start 3, end 10, six records gives idx from 2 to Min(10, 6) - 1 = 5,
                ' showing records 3 to 6; a start above the end shows nothing.
                For idx = CInt(nudStartStatistics.Value) - 1 To Math.Min(CInt(nudEndStatistics.Value), statsCollection.Count) - 1
                    DumpRecordStatistics(lvShownStatistics, statsCollection(idx), idx + 1)
                Next idx
            Else
                For idx = 0 To statsCollection.Count - 1
                    ' Both ends of the time range are inclusive, and each record keeps its 1-based
                    ' position in the whole collection as its label.
                    If statsCollection(idx).Timestamp >= dtpStartRangeStatistics.Value AndAlso statsCollection(idx).Timestamp <= dtpEndRangeStatistics.Value Then
                        DumpRecordStatistics(lvShownStatistics, statsCollection(idx), idx + 1)
                    End If
                Next idx
            End If
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "btnShowStatistics_Click", ex)
        End Try
    End Sub

    Private Sub btnShowTrades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowTrades.Click
        Try
            ClearRecords(lvShownTrades)
            '
            Dim tradesCollection As QUAREVIATradingSystemTradesRows = m_CurTradingSystem.TradesRows
            ' The rows from the start to the end index, oldest first, of the trade chosen in
            ' cmbTradesNames.
            For idx As Integer = CInt(nudStartTrades.Value) - 1 To Math.Min(CInt(nudEndTrades.Value), tradesCollection.Count) - 1
                ' The end index is capped at the row count, as in btnShowStatistics_Click, so an
                ' end past the last row shows up to the last one.
                DumpRecordTrades(lvShownTrades, tradesCollection(idx), idx + 1)
            Next idx
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "btnShowTrades_Click", ex)
        End Try
    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Opens the address in a separate browser process; a failure to start it is reported
            ' through ShowError.
            System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            ShowError("frmTradingSystem", "llWeb_LinkClicked", ex)
        End Try
    End Sub


#End Region

#Region "CEL Events"
    'This event occurs when the state of the data connection changes.
    Private Sub CEL_DataConnectionStatusChanged(ByVal new_status As QUAREVIA.eConnectionStatus) Handles CEL.DataConnectionStatusChanged
        ' Sets the label colour and text for the new status, then re-evaluates the controls
        ' because ChangeControlsStatuses reads the connection status.
        Try
            Dim state As String
            Dim bkColor As System.Drawing.Color
            '
            Select Case new_status
                Case 0
                    bkColor = Color.FromArgb(192, 209, 205)
                    state = "DATA Connection is UP"
                ' The delayed and down states share one colour and differ only in their text.
                Case eConnectionStatus.csConnectionDelayed
                    bkColor = Color.FromArgb(255, 114, 0)
                    state = "DATA Connection is Delayed"
                Case Else
                    bkColor = Color.FromArgb(255, 114, 0)
                    state = "DATA Connection is Down"
            End Select
            '
            lblDataConnection.BackColor = bkColor
            lblDataConnection.Text = state
            '
            ChangeControlsStatuses()
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    'This event occurs when an error is encountered.
    Private Sub CEL_DataError(ByVal quarevia_error As Object, ByVal error_description As String) Handles CEL.DataError
        Try
            ' TryCast yields Nothing when the object is not that type, and CEL.IsValid is checked
            ' before Code is read.
            Dim quareviaError As QUAREVIAError
            '
            quareviaError = TryCast(quarevia_error, QUAREVIAError)
            '
            If CEL.IsValid(quareviaError) Then
                ' For these two codes an extra instruction is appended to the message; every other
                ' error is shown as delivered.
                If quareviaError.Code = 102 Then
                    error_description = error_description & " Restart the application."
                ElseIf quareviaError.Code = 125 Then
                    error_description = error_description & " Turn on QUAREVIA Client and restart the application."
                End If
            End If
            '
            MessageBox.Show(error_description, "TradingSystem", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_DataError", ex)
        End Try
    End Sub

    Private Sub CEL_TradingSystemDefinitionsResolved(ByVal quarevia_trading_system_definitions As QUAREVIA.QUAREVIATradingSystemDefinitions, ByVal quarevia_error As QUAREVIA.QUAREVIAError) Handles CEL.TradingSystemDefinitionsResolved
        Try
            ' The definitions are stored even when an error comes back, so later lookups go
            ' through whatever the API returned.
            m_CurTradingSystemDefs = quarevia_trading_system_definitions
            '
            If CEL.IsValid(quarevia_error) Then
                ' The operation is completed unsuccessfully
                MessageBox.Show(quarevia_error.Description, "TradingSystem", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Rebuilding cmbDefinition and selecting its first entry raises
                ' cmbDefinition_SelectedIndexChanged, which fills the rest of the definition
                ' panel.
                With cmbDefinition
                    .Items.Clear()
                    '
                    Dim TradeDef As QUAREVIATradingSystemDefinition
                    For Each TradeDef In quarevia_trading_system_definitions
                        .Items.Add(TradeDef.Name)
                    Next
                    If (.Items.Count > 0) Then
                        .SelectedIndex = 0
                    End If
                End With
            End If
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_TradingSystemDefinitionsResolved", ex)
        End Try
    End Sub

    Private Sub CEL_TradingSystemResolved(ByVal quarevia_trading_system As QUAREVIA.QUAREVIATradingSystem, ByVal quarevia_error As QUAREVIA.QUAREVIAError) Handles CEL.TradingSystemResolved
        Try
            ' Only the system shown in cmbTradingSystem is redrawn; results for other requested
            ' systems are ignored here.
            If quarevia_trading_system.Id = m_CurTradingSystem.Id Then
                ClearAllData()
                DumpAllData()
                DumpFilterInfoStatistics()
                DumpFilterInfoTrades()
            End If

            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_TradingSystemResolved", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the add, insert and remove notifications: for the current system it redraws trades
    ''' and statistics using their present counts.
    ''' </summary>
    Private Sub DumpTradesAndStatisticsRecords(ByVal quarevia_trading_system As QUAREVIATradingSystem)
        If (quarevia_trading_system.Id = m_CurTradingSystem.Id) Then
            DumpRecordsTrades(m_CurTradingSystem.TradesRows.Count)
            DumpRecordsStatistics(m_CurTradingSystem.Statistics.Count)
        End If
    End Sub

    ''' <summary>
    ''' Adds, inserts and removes all change the row count, so each one redraws through
    ''' DumpTradesAndStatisticsRecords.
    ''' </summary>
    Private Sub CEL_TradingSystemAddNotification(ByVal quarevia_trading_system As QUAREVIA.QUAREVIATradingSystem, ByVal quarevia_trading_system_add_info As QUAREVIA.QUAREVIATradingSystemAddInfo) Handles CEL.TradingSystemAddNotification
        Try
            DumpTradesAndStatisticsRecords(quarevia_trading_system)
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_TradingSystemAddNotification", ex)
        End Try
    End Sub

    Private Sub CEL_TradingSystemUpdateNotification(ByVal quarevia_trading_system As QUAREVIA.QUAREVIATradingSystem, ByVal quarevia_trading_system_update_info As QUAREVIA.QUAREVIATradingSystemUpdateInfo) Handles CEL.TradingSystemUpdateNotification
        Try
            ' An update changes a single row, so only that row is redrawn instead of the whole
            ' list.
            If quarevia_trading_system.Id = m_CurTradingSystem.Id Then
                Dim index As Integer
                index = quarevia_trading_system_update_info.Index
                ' Rows older than the last MAX_NUMBER_OF_RECORDS are skipped; with 500 rows and a
                ' limit of 100, index 399 exits and index 400 is updated.
                If (index < m_CurTradingSystem.TradesRows.Count - MAX_NUMBER_OF_RECORDS) Then
                    Exit Sub
                End If
                ' 
                UpdateRecordTrades(lvTrades, m_CurTradingSystem.TradesRows(index), quarevia_trading_system_update_info, index + 1)
                If (m_CurTradingSystem.Statistics.Count <> 0) Then
                    ' The statistics row at the same index is updated too, which relies on
                    ' statistics and trade rows sharing indexes once statistics exist.
                    UpdateRecordStatistics(lvStatistics, m_CurTradingSystem.Statistics(index), quarevia_trading_system_update_info, index + 1)
                End If
                '
            End If
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_TradingSystemUpdateNotification", ex)
        End Try
    End Sub

    Private Sub CEL_TradingSystemInsertNotification(ByVal quarevia_trading_system As QUAREVIA.QUAREVIATradingSystem, ByVal quarevia_trading_system_insert_info As QUAREVIA.QUAREVIATradingSystemInsertInfo) Handles CEL.TradingSystemInsertNotification
        Try
            DumpTradesAndStatisticsRecords(quarevia_trading_system)
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_TradingSystemInsertNotification", ex)
        End Try
    End Sub

    Private Sub CEL_TradingSystemRemoveNotification(ByVal quarevia_trading_system As QUAREVIA.QUAREVIATradingSystem, ByVal quarevia_trading_system_remove_info As QUAREVIA.QUAREVIATradingSystemRemoveInfo) Handles CEL.TradingSystemRemoveNotification
        Try
            DumpTradesAndStatisticsRecords(quarevia_trading_system)
            '
        Catch ex As Exception
            ShowError("frmTradingSystem", "CEL_TradingSystemRemoveNotification", ex)
        End Try
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Sets which controls are enabled from three conditions: CEL is started with the data
    ''' connection up, a current system exists, and that system's request status is rsSuccess.
    ''' </summary>
    Private Sub ChangeControlsStatuses()
        Dim DataConnected As Boolean = False
        Dim TradingSystemCreated As Boolean
        Dim StatusEnabled As Boolean = False
        Try
            If CEL.IsStarted Then
                ' Before Startup, or when the status is anything but up, the connection counts as
                ' down.
                DataConnected = CEL.Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp
            End If
            '
            btnReqTradingSystemDefinitions.Enabled = DataConnected
            btnRequest.Enabled = DataConnected
            '
            TradingSystemCreated = (Not m_CurTradingSystem Is Nothing)
            ' Removing needs both a current system and a live data connection.
            btnRemove.Enabled = TradingSystemCreated And DataConnected
            btnRemoveAll.Enabled = TradingSystemCreated And DataConnected
            '
            txtTagName.Enabled = TradingSystemCreated
            txtTagValue.Enabled = TradingSystemCreated
            '
            If TradingSystemCreated Then
                ' The filter and show controls stay disabled until the current system's request
                ' has succeeded, since only then do its records exist.
                StatusEnabled = m_CurTradingSystem.Status = eRequestStatus.rsSuccess
            End If
            '
            dtpEndRangeStatistics.Enabled = StatusEnabled
            dtpStartRangeStatistics.Enabled = StatusEnabled
            nudEndStatistics.Enabled = StatusEnabled
            nudStartStatistics.Enabled = StatusEnabled
            optIndexIntervalStatistics.Enabled = StatusEnabled
            optTimeIntervalStatistics.Enabled = StatusEnabled
            btnShowStatistics.Enabled = StatusEnabled
            '
            nudEndTrades.Enabled = StatusEnabled
            nudStartTrades.Enabled = StatusEnabled
            btnShowTrades.Enabled = StatusEnabled
            '
            optIndexOrTimeIntervalStatistics_CheckedChanged(Nothing, Nothing)
        Catch ex As Exception
            ShowError("frmTradingSystem", "ChangeControlsStatuses", ex)
        End Try
    End Sub

#End Region

End Class
