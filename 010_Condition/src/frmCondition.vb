' Drives a condition-request workflow through the CEL event object. CEL is started on load and
' shut down on close. Fetched definitions fill the definition and parameter combos; the user
' builds a request in a settings dialog, and each returned condition is tracked by Id in
' cmbCondition. m_CurCondition holds the selected condition and is shared by nearly every handler:
' CEL events compare their condition's Id with it and redraw only that one. Dump* methods fill
' labels and list views, Clear* methods blank them, ChangeControlsStatuses enables controls from
' connection state, selection and request status, and btnShow lists a user-chosen record range
' capped by MAX_INDEX_INTERVAL.
Imports System.ComponentModel
Imports QUAREVIA

Public Class frmCondition
    ''' <summary>
    ''' WithEvents is what lets the Handles CEL.* clauses bind; the handlers receive events only
    ''' from the instance assigned in frmCondition_Load.
    ''' </summary>
    Public WithEvents CEL As CQGCEL
    ''' <summary>
    ''' Stays Nothing until a condition is selected in cmbCondition, and is set back to Nothing when
    ''' the last or all conditions are removed; ChangeControlsStatuses uses that Nothing to disable
    ''' the condition controls.
    ''' </summary>
    Private m_CurCondition As QUAREVIACondition
    ''' <summary>
    ''' Replaced on every ConditionDefinitionsResolved event, even one that carries an error; both
    ''' definition and parameter combo handlers look names up in it.
    ''' </summary>
    Private m_ConditionDefinitions As QUAREVIAConditionDefinitions
    Private Const N_A As String = "N/A"
    ''' <summary>
    ''' Count of newest records shown in lvCondition, and also the window of indexes for which
    ''' ConditionUpdated rewrites a row in place.
    ''' </summary>
    Private Const MAX_NUMBER_OF_RECORDS As Integer = 5
    ''' <summary>
    ''' btnShow rejects a range whose end index minus start index reaches this value, so at most 500
    ''' records are listed, e.g. indexes 0 to 499.
    ''' </summary>
    Private Const MAX_INDEX_INTERVAL As Integer = 500

    Private Sub frmCondition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CEL = New CQGCEL
            ' These configuration values are set before Startup so they are in force once CEL
            ' starts.
            CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.rscOff
            CEL.APIConfiguration.CollectionsThrowException = False
            CEL.APIConfiguration.TimeZoneCode = eTimeZone.tzCentral
            ' Calling the handler directly paints the status label as down and, since CEL is not
            ' started yet, disables the connection-dependent buttons before any real event
            ' arrives.
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)
            CEL.Startup()

            cmbCondition.Items.Clear()
            cmbCondition.SelectedIndex = -1
            ClearAllData()
            m_CurCondition = Nothing
        Catch ex As Exception
            ShowError("frmCondition", "frmCondition_Load", ex)
            ' A failure while creating or starting CEL closes the form instead of leaving it half
            ' set up.
            Me.Close()
        End Try
    End Sub

    Private Sub frmCondition_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' CEL can still be Nothing here if its construction failed during load.
        If Not (CEL Is Nothing) Then
            CEL.Shutdown()
        End If
    End Sub

    Private Sub btnReqConditionDefinitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReqConditionDefinitions.Click
        Try
            CEL.RequestConditionDefinitions()
            ' Definition names are appended later by CEL_ConditionDefinitionsResolved, so the
            ' combos are emptied here to keep a new response from adding to an earlier list.
            ClearDefinitionData()
        Catch ex As Exception
            ShowError("frmCondition", "btnReqConditionDefinitions_Click", ex)
        End Try
    End Sub

    Private Sub btnRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRequest.Click
        Try
            Using frm As New frmConditionRequestSettings
                Dim cond As QUAREVIACondition
                ' The request is named from txtConditionName, which
                ' cmbDefinition_SelectedIndexChanged fills with the chosen definition name.
                Dim condRequest As QUAREVIAConditionRequest = CEL.CreateConditionRequest(txtConditionName.Text)
                condRequest.SessionsFilter = 31 'here can be any value
                ' The dialog edits this request object directly, so whatever it sets is what
                ' RequestCondition receives.
                frm.ConditionRequest = condRequest
                frm.LineTime = CEL.Environment.LineTime
                ' The request is sent only when the dialog returns OK; on Cancel it is discarded.
                If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    cond = CEL.RequestCondition(condRequest)
                    ' The combo stores the condition Id as its text, which
                    ' cmbCondition_SelectedIndexChanged later resolves through
                    ' AllConditions.ItemById.
                    cmbCondition.Items.Add(cond.Id)
                    ' Selecting the new entry fires cmbCondition_SelectedIndexChanged, which makes
                    ' it the current condition and dumps its data.
                    cmbCondition.SelectedIndex = cmbCondition.Items.Count - 1 'select the last added condition
                    ChangeControlsStatuses()
                End If
            End Using
        Catch exc As Exception
            ShowError("frmCondition", "btnRequest_Click", exc)
        End Try
    End Sub

    Private Sub cmbCondition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCondition.SelectedIndexChanged
        Try
            With cmbCondition
                ' At -1 (combo emptied) m_CurCondition is left as it is and only the control
                ' states are refreshed.
                If (.SelectedIndex > -1) Then
                    m_CurCondition = CEL.AllConditions.ItemById(.Text)
                    ClearAllData()
                    DumpAllData()
                    DumpFilterInfo()
                End If
            End With
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCondition", "cmbCondition_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub optIndexOrTimeInterval_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeInterval.CheckedChanged, optIndexInterval.CheckedChanged
        Try
            ' Both option buttons share this handler, so exactly the group box of the checked
            ' option is visible.
            gbIndexInterval.Visible = optIndexInterval.Checked
            gbTimeInterval.Visible = optTimeInterval.Checked
        Catch ex As Exception
            ShowError("frmCondition", "optIndexOrTimeInterval_CheckedChanged", ex)
        End Try
    End Sub

    Private Sub cmbDefinition_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDefinition.SelectedIndexChanged
        Dim condDef As QUAREVIAConditionDefinition
        Dim cmbParam As ComboBox
        Try
            condDef = m_ConditionDefinitions.ItemByName(cmbDefinition.Text)
            ' No matching definition, such as while the combo is being cleared, leaves the
            ' parameter display unchanged.
            If (condDef Is Nothing) Then
                Exit Sub
            End If
            cmbParam = cmbParameter
            cmbParam.Items.Clear()
            For Each paramDef As QUAREVIAParameterDefinition In condDef.ParameterDefinitions
                cmbParam.Items.Add(paramDef.Name)
            Next paramDef
            ' Selecting the first parameter fires cmbParameter_SelectedIndexChanged, which fills
            ' the three labels; a definition without parameters blanks them here instead.
            If cmbParam.Items.Count > 0 Then
                cmbParam.SelectedIndex = 0
            Else
                lblParameterComment.Text = ""
                lblParameterType.Text = ""
                lblParameterDefaultValue.Text = ""
            End If
            cmbParam = Nothing
            ' The definition name becomes the default condition name that btnRequest_Click passes
            ' to CreateConditionRequest.
            txtConditionName.Text = cmbDefinition.Text
        Catch e1 As Exception
            ShowError("frmCondition", "cmbDefinition_SelectedIndexChanged", e1)
        End Try
    End Sub

    Private Sub cmbParameter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbParameter.SelectedIndexChanged
        Try
            If (cmbParameter.SelectedIndex > -1) Then
                ' The parameter is looked up afresh from the current texts of both combos rather
                ' than from stored objects.
                Dim paramDef As QUAREVIAParameterDefinition = m_ConditionDefinitions.ItemByName(cmbDefinition.Text).ParameterDefinitions.
                    ItemByName(cmbParameter.Text)
                lblParameterComment.Text = paramDef.Comment
                lblParameterType.Text = paramDef.Type.ToString()
                ' A parameter without a default value shows an empty label instead of failing on
                ' ToString.
                lblParameterDefaultValue.Text = If(paramDef.DefaultValue Is Nothing, "", paramDef.DefaultValue.ToString())
            Else
                lblParameterComment.Text = ""
                lblParameterType.Text = ""
                lblParameterDefaultValue.Text = ""
            End If
        Catch e1 As Exception
            ShowError("frmCondition", "cmbParameter_SelectedIndexChanged", e1)
        End Try
    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Starts an external browser process on a fixed page; a failure to launch is only
            ' reported.
            System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            ShowError("frmCondition", "llWeb_LinkClicked", ex)
        End Try
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try
            ' Earlier results are cleared first, so a rejected range leaves the list empty.
            lvShownCondition.Items.Clear()
            Dim intStart, intEnd As Integer
            If (optIndexInterval.Checked) Then
                ' The numeric boxes are 1-based record numbers; subtracting 1 gives the 0-based
                ' index, e.g. boxes 1 and 10 select indexes 0 to 9.
                intStart = CType(nudStart.Value, Integer) - 1
                intEnd = CType(nudEnd.Value, Integer) - 1
                'Validate range.
                'm_CurCondition.Count contains the quantity of the records,
                'so the last index is equal to m_CurCondition.Count - 1.
                'MAX_INDEX_INTERVAL constant contains the max range between the start and end indexes.
                If ((intStart > intEnd) _
                            Or (intEnd > m_CurCondition.Count - 1) _
                            Or ((intEnd - intStart) >= MAX_INDEX_INTERVAL)) Then
                    ' Example of a rejected range with Count 1000: numbers 1 to 600 give indexes 0
                    ' to 599, a span of 599, which reaches MAX_INDEX_INTERVAL.
                    MessageBox.Show("The start index must be smaller than the end index," & Environment.NewLine & _
                    "their range must indicate to no more than " & MAX_INDEX_INTERVAL & " records," & Environment.NewLine & _
                    "and no more than the returned records count.", "Incorrect range", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                Dim strtRange, endRange As Date
                Dim intervalsOkFlag As Boolean
                ' Subtracting the current seconds truncates the picker value to its minute, e.g.
                ' 10:15:42 becomes 10:15:00, matching the minute precision that GetValueAsString
                ' shows for StartTimestamp and EndTimestamp.
                strtRange = dtpStartRange.Value.AddSeconds(-dtpStartRange.Value.Second)
                endRange = dtpEndRange.Value.AddSeconds(-dtpEndRange.Value.Second)
                ' IndexForDate converts each time into a record index, and CEL.IsValid then
                ' decides whether that index can be used.
                intStart = m_CurCondition.IndexForDate(strtRange)
                intEnd = m_CurCondition.IndexForDate(endRange)
                ' True when at least one of the two indexes fails CEL.IsValid, which rejects the
                ' range below.
                intervalsOkFlag = Not CType(CEL.IsValid(intStart) And CEL.IsValid(intEnd), Boolean)
                'Validate range.
                If ((strtRange > endRange) OrElse (intervalsOkFlag) OrElse ((intEnd - intStart) >= MAX_INDEX_INTERVAL)) Then
                    MessageBox.Show("The start time must be earlier than the end time and their" & Environment.NewLine & _
                    "range must indicate to no more than " & MAX_INDEX_INTERVAL & " records.", "Incorrect range", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
            ' Layout is suspended while rows are added in bulk and resumed without forcing an
            ' immediate layout pass.
            lvShownCondition.SuspendLayout()
            ' Rows are listed newest first, from the end index down to the start, and i + 1 shows
            ' the same 1-based number the user typed in the index boxes.
            For i As Integer = intEnd To intStart Step -1
                DumpRecord(lvShownCondition, m_CurCondition.Item(i), i + 1)
            Next i
            lvShownCondition.ResumeLayout(False)
        Catch ex As Exception
            ShowError("frmCondition", "btnShow_Click", ex)
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            ' The condition is removed from CEL before the combo, so if the call throws, the combo
            ' and the selection stay as they were.
            CEL.RemoveCondition(m_CurCondition)
            ' removing the condition from the control
            With cmbCondition
                .Items.RemoveAt(.SelectedIndex)
                ' Selecting the last remaining entry fires cmbCondition_SelectedIndexChanged,
                ' which loads it as current; e.g. removing the second of three leaves two and
                ' selects index 1.
                .SelectedIndex = .Items.Count - 1
                ' clearing the result if the last item was deleted
                If (.Items.Count = 0) Then
                    .SelectedIndex = -1
                    ClearAllData()
                    m_CurCondition = Nothing
                End If
            End With
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCondition", "btnRemove_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            ' The combo is emptied before CEL drops the conditions, and m_CurCondition is reset so
            ' ChangeControlsStatuses disables every condition-dependent control.
            cmbCondition.Items.Clear()
            cmbCondition.SelectedIndex = -1
            CEL.RemoveAllConditions()
            m_CurCondition = Nothing
            ClearAllData()
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCondition", "btnRemoveAll_Click", ex)
        End Try
    End Sub

    Private Sub txtTagName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagName.KeyDown
        Try
            ' Keys pressed while the tag name is blank are ignored, so no lookup is made with an
            ' empty name.
            If (txtTagName.Text.Trim.Length = 0) Then Exit Sub
            If (e.KeyCode = Keys.Enter) Then
                ' Pressing Enter in the name box reads the stored tag value of the current
                ' condition into the value box.
                txtTagValue.Text = CType(m_CurCondition.Tag(txtTagName.Text), String)
            End If
        Catch ex As Exception
            ShowError("frmCondition", "txtTagName_KeyDown", ex)
        End Try
    End Sub

    Private Sub txtTagValue_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagValue.KeyDown
        Try
            If (txtTagName.Text.Trim.Length = 0) Then Exit Sub
            If (e.KeyCode = Keys.Enter) Then
                ' A blank value stores Nothing under the tag name, any other text stores that
                ' text; both boxes are then cleared for the next tag.
                If Len(Trim(txtTagValue.Text)) = 0 Then
                    m_CurCondition.Tag(txtTagName.Text) = Nothing
                Else
                    m_CurCondition.Tag(txtTagName.Text) = txtTagValue.Text
                End If
                txtTagName.Text = ""
                txtTagValue.Text = ""
            End If
        Catch ex As Exception
            ShowError("frmCondition", "txtTagValue_KeyDown", ex)
        End Try
    End Sub

    Private Sub CEL_DataError(ByVal quarevia_error As Object, ByVal error_description As String) Handles CEL.DataError
        Try
            Dim error_code As QUAREVIAError
            error_code = TryCast(quarevia_error, QUAREVIAError)
            ' Only a QUAREVIAError carries a code; any other error object shows its description
            ' unchanged.
            If CEL.IsValid(error_code) Then
                If error_code.Code = 102 Then
                    error_description = error_description & " Restart the application."
                ElseIf error_code.Code = 125 Then
                    error_description = error_description & " Turn on QUAREVIA Client and restart the application."
                End If
            End If
            ' Every data error is shown, whether or not a code was found and text appended.
            MessageBox.Show(error_description, "Condition", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowError("frmCondition", "CEL_DataError", ex)
        End Try
    End Sub

    Private Sub CEL_DataConnectionStatusChanged(ByVal new_status As QUAREVIA.eConnectionStatus) Handles CEL.DataConnectionStatusChanged
        Try
            Dim statusText As String
            Dim statusBkColor As Color

            ' Only the Up state gets its own color; Delayed and every other state share one color
            ' and differ only by text.
            If new_status = eConnectionStatus.csConnectionUp Then
                statusBkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), _
                                                              CType(CType(209, Byte), Integer), _
                                                              CType(CType(205, Byte), Integer))
                statusText = "DATA Connection is UP"
            ElseIf new_status = eConnectionStatus.csConnectionDelayed Then
                statusBkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), _
                                                              CType(CType(114, Byte), Integer), _
                                                              CType(CType(0, Byte), Integer))
                statusText = "DATA Connection is Delayed"
            Else
                statusBkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), _
                                                              CType(CType(114, Byte), Integer), _
                                                              CType(CType(0, Byte), Integer))
                statusText = "DATA Connection is Down"
            End If

            lblDataConnection.BackColor = statusBkColor
            lblDataConnection.Text = statusText
            ' Control states are refreshed on every status change, because the request and remove
            ' buttons depend on the connection being up.
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCondition", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    Private Sub CEL_ConditionDefinitionsResolved(ByVal quarevia_condition_definitions As QUAREVIA.QUAREVIAConditionDefinitions, ByVal quarevia_error As QUAREVIA.QUAREVIAError) Handles CEL.ConditionDefinitionsResolved
        Try
            ' The collection is stored before the error check, so a failed response still replaces
            ' m_ConditionDefinitions while the combo stays empty.
            m_ConditionDefinitions = quarevia_condition_definitions
            If (CEL.IsValid(quarevia_error)) Then
                MessageBox.Show(quarevia_error.Description, "Condition", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            With cmbDefinition
                ' Names are appended to the combo that btnReqConditionDefinitions_Click emptied
                ' before the request.
                For Each condDef As QUAREVIAConditionDefinition In quarevia_condition_definitions
                    .Items.Add(condDef.Name)
                Next condDef
                ' Selecting the first definition fires cmbDefinition_SelectedIndexChanged, which
                ' fills the parameter combo and txtConditionName in turn.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
        Catch e1 As Exception
            ShowError("frmCondition", "CEL_ConditionDefinitionsResolved", e1)
        End Try
    End Sub

    Private Sub CEL_ConditionResolved(ByVal quarevia_condition As QUAREVIACondition, ByVal quarevia_error As QUAREVIAError) Handles CEL.ConditionResolved
        Try
            ' Only the displayed condition is redrawn; others are dumped when they are selected in
            ' cmbCondition.
            If (quarevia_condition.Id = m_CurCondition.Id) Then
                ClearAllData()
                DumpAllData()
                DumpFilterInfo()
            End If
        Catch exc As Exception
            ShowError("frmCondition", "CEL_ConditionResolved", exc)
        End Try
    End Sub

    Private Sub CEL_ConditionAdded(ByVal quarevia_condition As QUAREVIA.QUAREVIACondition) Handles CEL.ConditionAdded
        Try
            If (quarevia_condition.Id = m_CurCondition.Id) Then
                ' The full Count is passed, so when it equals the current condition's Count,
                ' DumpRecords caps it to MAX_NUMBER_OF_RECORDS and shows only the newest rows.
                ShowChangedData(quarevia_condition.Count)
            End If
        Catch exc As Exception
            ShowError("frmCondition", "CEL_ConditionAdded", exc)
        End Try
    End Sub

    Private Sub CEL_ConditionInserted(ByVal quarevia_condition As QUAREVIA.QUAREVIACondition, ByVal index_ As Integer) Handles CEL.ConditionInserted
        Try
            If (quarevia_condition.Id = m_CurCondition.Id) Then
                ShowChangedData(quarevia_condition.Count)
            End If
        Catch exc As Exception
            ShowError("frmCondition", "CEL_ConditionInserted", exc)
        End Try
    End Sub

    Private Sub CEL_ConditionRemoved(ByVal quarevia_condition As QUAREVIA.QUAREVIACondition, ByVal index_ As Integer) Handles CEL.ConditionRemoved
        Try
            If (quarevia_condition.Id = m_CurCondition.Id) Then
                ShowChangedData(quarevia_condition.Count)
            End If
        Catch exc As Exception
            ShowError("frmCondition", "CEL_ConditionRemoved", exc)
        End Try
    End Sub

    Private Sub CEL_ConditionUpdated(ByVal quarevia_condition As QUAREVIA.QUAREVIACondition, ByVal index_ As Integer) Handles CEL.ConditionUpdated
        Try
            ' if there is an update for the condition currently displayed AND among last 5 results
            ' update appropriate row in the records box
            If (quarevia_condition.Id = m_CurCondition.Id) Then
                ' Only the newest rows shown in lvCondition are refreshed in place. With Count =
                ' 10, updates for indexes 5 to 9 are applied, and index_ + 1 is the 1-based number
                ' UpdateRecord expects.
                If (index_ >= m_CurCondition.Count - MAX_NUMBER_OF_RECORDS) Then
                    UpdateRecord(lvCondition, m_CurCondition.Item(index_), index_ + 1)
                End If
            End If
        Catch exc As Exception
            ShowError("frmCondition", "CEL_ConditionUpdated", exc)
        End Try
    End Sub

    Private Sub DumpRequestParams()
        Try
            Dim sessFltStr As String
            ' Request holds the settings the condition was requested with, so the labels show what
            ' was asked for, not the results.
            With m_CurCondition.Request
                lblRPConditionDefinitionName.Text = .Definition.Name
                Dim name As String
                ' Each parameter value is read from the request by the name taken from its
                ' definition, one list entry per defined parameter.
                For i As Integer = 0 To .Definition.ParameterDefinitions.Count - 1
                    name = .Definition.ParameterDefinitions.Item(i).Name
                    lstRPParameters.Items.Add(name + " - " + .Parameter(name).ToString())
                Next i
                lblRPBaseExpression.Text = .BaseExpression
                lblRPRangeStart.Text = GetValueAsString(.RangeStart)
                lblRPRangeEnd.Text = GetValueAsString(.RangeEnd)
                lblRPIntradayPeriod.Text = .IntradayPeriod.ToString
                lblRPHistoricalPeriod.Text = .HistoricalPeriod.ToString
                lblRPUpdatesEnabled.Text = .UpdatesEnabled.ToString
                lblRPIncludeEnd.Text = .IncludeEnd.ToString
                'SessionsFilter is represented as a bit mask 
                Select Case .SessionsFilter.ToString()
                    Case "0" 'No bits are set
                        sessFltStr = "Primary session only (0)"
                    Case "31" 'esfSections1to5 = 1, esfSections6to10 = 2, esfSections11to15 = 4, esfSections16to20 = 8, esfSectionsExtended = 16
                        sessFltStr = "All sessions (31)"
                    Case Else
                        sessFltStr = .SessionsFilter.ToString()
                End Select
                lblRPSessionsFilter.Text = sessFltStr
                lblRPContinuation.Text = .Continuation.ToString
                lblRPEqualizeCloses.Text = .EqualizeCloses.ToString
                lblRPDaysBeforeExpiration.Text = .DaysBeforeExpiration.ToString
                lblRPSessionFlags.Text = .SessionFlags.ToString
                lblRPSubscriptionLevel.Text = .SubscriptionLevel.ToString
                ' RecalcPeriod is shown only for the each-tick subscription level; otherwise its
                ' label keeps the blank set by ClearRequestParams.
                If .SubscriptionLevel = eTimeSeriesSubscriptionLevel.tslEachTick Then
                    lblRPRecalcPeriod.Text = .RecalcPeriod.ToString()
                End If

                If (CEL.IsValid(m_CurCondition.LastError)) Then
                    'LastError is set also in Request collection
                    lblError.Text = m_CurCondition.LastError.Description
                End If
            End With
        Catch exc As Exception
            ShowError("frmCondition", "DumpRequestParams", exc)
        End Try
    End Sub

    Private Sub DumpOutputParams()
        Try
            ' Timestamps pass through GetValueAsString, so they show to the minute, or N/A when
            ' CEL.IsValid rejects them.
            lblOStart.Text = GetValueAsString(m_CurCondition.StartTimestamp)
            lblOEnd.Text = GetValueAsString(m_CurCondition.EndTimestamp)
        Catch exc As Exception
            ShowError("frmCondition", "DumpOutputParams", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Used by the add, insert and remove events: refreshes the output timestamps and the newest
    ''' records but leaves request parameters and tags as they are.
    ''' </summary>
    Private Sub ShowChangedData(ByVal count As Integer)
        ClearOutputParams()
        DumpOutputParams()
        DumpRecords(count)
    End Sub

    Private Sub DumpRecords(ByVal addedConditionCount As Integer)
        Try
            ' The list is rebuilt from scratch on each call instead of being patched.
            ClearRecords()
            If (m_CurCondition.Count = 0) Then Exit Sub
            ' dumping only few last data to the results list
            If addedConditionCount = m_CurCondition.Count Then
                addedConditionCount = IIf(addedConditionCount >= MAX_NUMBER_OF_RECORDS, MAX_NUMBER_OF_RECORDS, m_CurCondition.Count)
            End If
            ' Iterating downward puts the newest record in row 0, an order UpdateRecord relies on
            ' to find rows.
            For iIndex As Integer = m_CurCondition.Count - 1 To m_CurCondition.Count - addedConditionCount Step -1
                DumpRecord(lvCondition, m_CurCondition.Item(iIndex), iIndex + 1)
            Next iIndex
        Catch exc As Exception
            ShowError("frmCondition", "DumpRecords", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Each SubItems.Add string is replaced by the following Text assignment, and the item's own
    ''' first column stays empty, so data starts in the second column.
    ''' </summary>
    Private Sub DumpRecord(ByVal lv As ListView, ByVal conditionResult As QUAREVIAConditionResult, ByVal recordIndex As Long)
        Try
            With lv.Items.Add(New ListViewItem)
                .SubItems.Add("Index").Text = recordIndex.ToString
                ' Record timestamps are shown with milliseconds, unlike the minute-precision
                ' output labels.
                .SubItems.Add("Timestamp").Text = GetValueAsString(conditionResult.Timestamp, True)
                .SubItems.Add("Value").Text = GetValueAsString(conditionResult.Value)
            End With
        Catch exc As Exception
            ShowError("frmCondition", "DumpRecord", exc)
        End Try
    End Sub

    Private Sub UpdateRecord(ByVal lv As ListView, ByVal conditionResult As QUAREVIAConditionResult, ByVal recordIndex As Integer)
        Try
            'We will update only first 5 resolved condition data
            Dim tmpLst As New ListViewItem
            With tmpLst
                .SubItems.Add("Index").Text = recordIndex.ToString
                .SubItems.Add("Timestamp").Text = GetValueAsString(conditionResult.Timestamp, True)
                .SubItems.Add("Value").Text = GetValueAsString(conditionResult.Value)
            End With
            ' Rows run newest first, so record number Count sits in row 0; e.g. Count 10 and
            ' record number 8 (index 7) map to row 2, the row DumpRecords filled with index 7.
            lv.Items(m_CurCondition.Count - recordIndex) = tmpLst
        Catch exc As Exception
            ShowError("frmCondition", "UpdateRecord", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Status and request parameters are always shown; output timestamps and records only when the
    ''' request succeeded.
    ''' </summary>
    Private Sub DumpAllData()
        Try
            'Request parameters presented also in the QUAREVIACondition
            DumpRequestParams()
            lblStatus.Text = m_CurCondition.Status.ToString
            If (m_CurCondition.Status = eRequestStatus.rsSuccess) Then
                DumpOutputParams()
                DumpRecords(m_CurCondition.Count)
            End If
            ChangeControlsStatuses()
        Catch exc As Exception
            ShowError("frmCondition", "DumpAllData", exc)
        End Try
    End Sub

    Private Sub DumpFilterInfo()
        Try
            ' A successful condition presets both date pickers to the span its data covers;
            ' otherwise they show the current time.
            If (Not m_CurCondition Is Nothing) And (m_CurCondition.Status = eRequestStatus.rsSuccess) Then
                dtpStartRange.Value = m_CurCondition.StartTimestamp
                dtpEndRange.Value = m_CurCondition.EndTimestamp
            Else
                dtpStartRange.Value = Now
                dtpEndRange.Value = Now
            End If
            ' The index boxes are reset to record 1 for each newly dumped condition.
            nudStart.Value = 1
            nudEnd.Value = 1
        Catch exc As Exception
            ShowError("frmCondition", "DumpFilterInfo", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the definition and parameter UI together with the condition name, ready for a new
    ''' definitions response.
    ''' </summary>
    Private Sub ClearDefinitionData()
        Try
            cmbDefinition.Items.Clear()
            cmbDefinition.SelectedIndex = -1
            cmbParameter.Items.Clear()
            cmbParameter.SelectedIndex = -1
            lblParameterComment.Text = ""
            lblParameterType.Text = ""
            lblParameterDefaultValue.Text = ""
            txtConditionName.Text = ""
        Catch exc As Exception
            ShowError("frmCondition", "ClearAllData", exc)
        End Try
    End Sub

    Private Sub ClearAllData()
        Try
            lblStatus.Text = ""
            ClearRequestParams()
            ClearOutputParams()
            ClearTags()
            ClearRecords()
            ' The btnShow results are also cleared, so a range listed for one condition does not
            ' remain after another is selected.
            lvShownCondition.Items.Clear()
        Catch exc As Exception
            ShowError("frmCondition", "ClearAllData", exc)
        End Try
    End Sub

    Private Sub ClearRequestParams()
        Try
            lblRPConditionDefinitionName.Text = ""
            lstRPParameters.Items.Clear()
            lblRPBaseExpression.Text = ""
            lblRPRangeStart.Text = ""
            lblRPRangeEnd.Text = ""
            lblRPIntradayPeriod.Text = ""
            lblRPHistoricalPeriod.Text = ""
            lblRPUpdatesEnabled.Text = ""
            lblRPIncludeEnd.Text = ""
            lblRPSessionsFilter.Text = ""
            lblRPContinuation.Text = ""
            lblRPEqualizeCloses.Text = ""
            lblRPDaysBeforeExpiration.Text = ""
            lblRPSessionFlags.Text = ""
            lblRPSubscriptionLevel.Text = ""
            lblRPRecalcPeriod.Text = ""
            'LastError is set also in Request collection
            lblError.Text = ""
        Catch exc As Exception
            ShowError("frmCondition", "ClearRequestParams", exc)
        End Try
    End Sub

    Private Sub ClearOutputParams()
        Try
            lblOStart.Text = ""
            lblOEnd.Text = ""
        Catch exc As Exception
            ShowError("frmCondition", "ClearOutputParams", exc)
        End Try
    End Sub

    Private Sub ClearTags()
        Try
            txtTagName.Text = ""
            txtTagValue.Text = ""
        Catch exc As Exception
            ShowError("frmCondition", "ClearTags", exc)
        End Try
    End Sub

    Private Sub ClearRecords()
        Try
            lvCondition.Items.Clear()
        Catch exc As Exception
            ShowError("frmCondition", "ClearRecords", exc)
        End Try
    End Sub

    Private Sub ChangeControlsStatuses()
        Dim isDataConnect As Boolean = False
        Dim isConditionSelected As Boolean
        Dim isConditionResolved As Boolean = False
        Try
            ' enabling controls depending on the DATA connection status
            If (CEL.IsStarted) Then
                isDataConnect = CEL.Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp
            End If
            btnReqConditionDefinitions.Enabled = isDataConnect
            btnRequest.Enabled = isDataConnect
            ' enabling controls depending on whether the condition is selected
            isConditionSelected = Not m_CurCondition Is Nothing
            ' Removing needs both a selected condition and a live connection, while the tag boxes
            ' below need only a selection.
            btnRemove.Enabled = isConditionSelected And isDataConnect
            btnRemoveAll.Enabled = isConditionSelected And isDataConnect
            txtTagName.Enabled = isConditionSelected
            txtTagValue.Enabled = isConditionSelected
            ' enabling/disabling controls depending on condition status
            'If a condition is selected and it is in 'Resolved' status then
            'enabling of requesting conditions by time or index intervals.
            If (isConditionSelected) Then
                ' The range controls and btnShow are enabled only for a condition whose request
                ' status is success, since only then are records dumped.
                isConditionResolved = CBool(m_CurCondition.Status = eRequestStatus.rsSuccess)
            End If
            dtpEndRange.Enabled = isConditionResolved
            dtpStartRange.Enabled = isConditionResolved
            nudEnd.Enabled = isConditionResolved
            nudStart.Enabled = isConditionResolved
            optIndexInterval.Enabled = isConditionResolved
            optTimeInterval.Enabled = isConditionResolved
            btnShow.Enabled = isConditionResolved
        Catch ex As Exception
            ShowError("frmCondition", "ChangeControlsStatuses", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns N/A for values CEL.IsValid rejects and for any exception; a DateTime is formatted
    ''' day first, to the minute or with milliseconds when requested, and any other value uses its
    ''' own ToString.
    ''' </summary>
    Private Function GetValueAsString(ByVal val As Object, Optional ByVal includeMilliseconds As Boolean = False) As String
        Dim result As String = ""
        Try
            If (CEL.IsValid(val)) Then
                ' The type is compared by full name, so only DateTime values get the date format.
                If val.GetType().FullName = "System.DateTime" Then
                    Dim formatStr As String = If(includeMilliseconds, "dd/MM/yyyy HH:mm:ss.fff", "dd/MM/yyyy HH:mm")
                    result = CDate(val).ToString(formatStr)
                Else
                    result = val.ToString()
                End If
            Else
                result = N_A
            End If
        Catch
            result = N_A
        End Try
        Return result
    End Function
End Class
