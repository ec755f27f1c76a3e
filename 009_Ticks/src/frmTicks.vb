' Shows tick data requested through the CEL object. The form starts the API on load, builds a
' ticks request through a settings dialog, and lists each returned tick set by id in a combo box.
' Choosing an entry loads it into m_CurTicks, the shared state that every display and edit routine
' reads, and then fills the request, output, status and recent-records panels. CEL events keep the
' view current: TicksResolved redraws the selected set, TicksAdded appends new ticks up to
' MAX_NUMBER_OF_RECORDS rows, and connection changes re-run ChangeControlsStatuses so that only
' the actions the current state allows are enabled. A second list shows a range the user picks by
' index or by time.
Imports QUAREVIA

Public Class frmTicks
    ''' <summary>
    ''' Declared WithEvents so the Handles CEL.* methods below receive data errors, connection
    ''' changes and tick events; it is created in frmTicks_Load and shut down when the form closes.
    ''' </summary>
    Public WithEvents CEL As CQGCEL
    ''' <summary>
    ''' The tick set currently selected in cmbTicks, or Nothing when none is selected; every dump,
    ''' tag and range routine works on this one object.
    ''' </summary>
    Private m_CurTicks As QUAREVIATicks
    Private Const N_A As String = "N/A"
    ''' <summary>
    ''' Upper bound on rows kept in lvTicks; DumpRecords drops the oldest rows to stay within it.
    ''' </summary>
    Private Const MAX_NUMBER_OF_RECORDS As Integer = 100
    ''' <summary>
    ''' Largest number of records btnShow_Click lists for an index range: nudStart 1 and nudEnd 500
    ''' pass (indices 0 to 499), while nudEnd 501 is rejected.
    ''' </summary>
    Private Const MAX_INDEX_INTERVAL As Integer = 500
    ''' <summary>
    ''' Time ranges in btnShow_Click must span fewer than this many whole minutes.
    ''' </summary>
    Private Const MAX_TIME_INTERVAL As Integer = 3

    ''' <summary>
    ''' Entry point: runs the default instance of this form as the main window on an STA thread,
    ''' which Windows Forms requires.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmTicks)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmTicks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CEL = New CQGCELClass
            ' Collection lookups are set not to throw, and timestamps come in local time, which is
            ' the time the date pickers in btnShow_Click are compared in.
            CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.rscOff
            CEL.APIConfiguration.CollectionsThrowException = False
            CEL.APIConfiguration.TimeZoneCode = eTimeZone.tzLocal
            ' Called by hand before Startup so the status label reads Down and
            ' ChangeControlsStatuses disables the request and edit controls until a real status
            ' event arrives.
            Call Me.CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)
            CEL.Startup()
            ' The combo starts empty with no selection and m_CurTicks is Nothing, so no tick set
            ' is shown.
            Me.cmbTicks.Items.Clear()
            Me.cmbTicks.SelectedIndex = -1
            Call ClearAllData()
            m_CurTicks = Nothing
        Catch ex As Exception
            ' On any startup failure the error is shown and the form closes.
            Call ShowError("frmTicks", "frmTicks_Load", ex)
            Me.Close()
        End Try
    End Sub

    Private Sub frmTicks_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' CEL stays Nothing if its creation in frmTicks_Load failed, so Shutdown is called only on
        ' an object that exists.
        If Not IsNothing(CEL) Then CEL.Shutdown()
    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    Private Sub btnRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRequest.Click
        Try
            Using dlg As frmTicksRequestSettings = New frmTicksRequestSettings
                Dim ticks As QUAREVIATicks
                ' CEL creates the request, and its sessions filter is preset to 31, which
                ' DumpRequestParams labels as all sessions; the dialog then edits this same object
                ' before it is sent.
                Dim tr As QUAREVIATicksRequest = CEL.CreateTicksRequest()
                tr.SessionsFilter = 31
                dlg.TicksRequest = tr
                dlg.LineTime = CEL.Environment.LineTime
                Dim res As DialogResult = dlg.ShowDialog(Me)
                If res = DialogResult.OK Then
                    ' Only an OK result sends the request. The new set's Id goes into the combo,
                    ' and selecting it fires cmbTicks_SelectedIndexChanged, which loads and
                    ' displays the set.
                    ticks = CEL.RequestTicks(tr)
                    Me.cmbTicks.Items.Add(ticks.Id)
                    Me.cmbTicks.SelectedIndex = Me.cmbTicks.Items.Count - 1
                    Call ChangeControlsStatuses()
                End If
            End Using
        Catch ex As Exception
            Call ShowError("frmTicks", "btnRequest_Click", ex)
        End Try
    End Sub

    Private Sub cmbTicks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTicks.SelectedIndexChanged
        Try
            With Me.cmbTicks
                If (.SelectedIndex > -1) Then
                    ' The combo text is the Id added in btnRequest_Click, so the lookup by id
                    ' returns the matching tick set.
                    m_CurTicks = CEL.AllTicks.ItemById(.Text)
                    Call ClearAllData()
                    Call DumpAllData()
                    Call DumpFilterInfo()
                End If
            End With
            ' Runs on every change, including SelectedIndex -1 after a clear, so the controls
            ' follow the current m_CurTicks.
            Call ChangeControlsStatuses()
        Catch ex As Exception
            Call ShowError("frmTicks", "cmbTicks_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub optIndexOrTimeInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIndexInterval.CheckedChanged, optTimeInterval.CheckedChanged
        Try
            ' One handler serves both radio buttons, and only the group box of the checked option
            ' is visible.
            Me.gbIndexInterval.Visible = Me.optIndexInterval.Checked
            Me.gbTimeInterval.Visible = Me.optTimeInterval.Checked
        Catch ex As Exception
            Call ShowError("frmTicks", "optIndexOrTimeInterval_CheckedChanged", ex)
        End Try
    End Sub
    'There are 2 ways we can define the interval we request.
    'User either sets indexes or set datetime in order to implement the interval range.
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try
            Me.lvShownTicks.Items.Clear()
            Dim indexStart As Integer
            Dim indexEnd As Integer
            If Me.optIndexInterval.Checked = True Then 'User choose index interval.
                ' The spinners are one-based while tick indices are zero-based, hence the minus
                ' one. With 300 records, nudEnd 301 gives indexEnd 300, which is past the last
                ' index 299 and is rejected.
                indexStart = CInt(Me.nudStart.Value) - 1
                indexEnd = CInt(Me.nudEnd.Value) - 1
                'Check if the indexes that were inserted define a valid interval.
                If (indexStart > indexEnd) Or (indexEnd > m_CurTicks.Count - 1) _
                Or (indexEnd - indexStart >= MAX_INDEX_INTERVAL) Then
                    Dim warningMsg As String = "The start index must be smaller than the end index," _
                    & Environment.NewLine & "their range must indicate to no more than " & MAX_INDEX_INTERVAL & " messages," _
                    & Environment.NewLine & "and no more than the returned records count."
                    MessageBox.Show(warningMsg, "Incorrect range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else 'User choose time interval
                ' Seconds and milliseconds are dropped to match the pickers' minute-only "dd/MM/yyyy HH:mm" format.
                Dim startRange As DateTime = Me.dtpStartRange.Value.AddSeconds(-Me.dtpStartRange.Value.Second).AddMilliseconds(-Me.dtpStartRange.Value.Millisecond)
                ' After truncation, DateDiff counts whole minutes: 10:00 to 10:02 gives 2 and
                ' passes, while 10:00 to 10:03 gives 3 and is rejected.
                Dim endRange As DateTime = Me.dtpEndRange.Value.AddSeconds(-Me.dtpEndRange.Value.Second).AddMilliseconds(-Me.dtpEndRange.Value.Millisecond)
                'Check if start time smaller than end time and their time diff is less than 3minutes
                If (startRange > endRange) Or (DateDiff(DateInterval.Minute, startRange, endRange) >= MAX_TIME_INTERVAL) Then
                    Dim warningMsg As String = "The start time must be earlier than the end time and their" _
                    & Environment.NewLine & "time range must indicate to no more than " & MAX_TIME_INTERVAL & " minutes."
                    MessageBox.Show(warningMsg, "Incorrect range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' IndicesForDates fills indexStart and indexEnd through its arguments. The end is
                ' pushed one minute later so that ticks inside the chosen end minute, such as
                ' 10:02:40 for an end of 10:02, fall within the range.
                m_CurTicks.IndicesForDates(startRange, endRange.AddMinutes(1), indexStart, indexEnd)
                ' If either bound fails CEL.IsValid, no ticks fall in the range and nothing is
                ' listed.
                If Not (CEL.IsValid(indexStart) And CEL.IsValid(indexEnd)) Then
                    MessageBox.Show("There is no data to be shown for the given interval.", "No data to be shown", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            ' Layout is suspended while rows are added. DumpRecord inserts each row at the top, so
            ' the highest index ends up first.
            Me.lvShownTicks.SuspendLayout()
            For i As Integer = indexStart To indexEnd
                Call DumpRecord(Me.lvShownTicks, m_CurTicks.Item(i), i + 1)
            Next
            Me.lvShownTicks.ResumeLayout(False)
        Catch ex As Exception
            Call ShowError("frmTicks", "btnShow_Click", ex)
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            ' The set is removed from CEL before its combo entry. Selecting the last remaining
            ' entry then fires cmbTicks_SelectedIndexChanged, which loads that entry as
            ' m_CurTicks.
            CEL.RemoveTicks(m_CurTicks)
            With Me.cmbTicks
                .Items.RemoveAt(.SelectedIndex)
                .SelectedIndex = .Items.Count - 1
                ' With the list empty there is nothing to select, so the display is cleared and
                ' m_CurTicks is reset, which ChangeControlsStatuses uses to disable the tick
                ' controls.
                If .Items.Count = 0 Then
                    .SelectedIndex = -1
                    Call ClearAllData()
                    m_CurTicks = Nothing
                End If
            End With
            Call ChangeControlsStatuses()
        Catch ex As Exception
            Call ShowError("frmTicks", "btnRemove_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            ' The combo is emptied before RemoveAllTicks, so the selection change it raises sees
            ' index -1 and looks nothing up.
            Me.cmbTicks.Items.Clear()
            Me.cmbTicks.SelectedIndex = -1
            CEL.RemoveAllTicks()
            m_CurTicks = Nothing
            Call ClearAllData()
            Call ChangeControlsStatuses()
        Catch ex As Exception
            Call ShowError("frmTicks", "btnRemoveAll_Click", ex)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------

    Private Sub llWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Launches iexplore.exe on the product page; any failure to start the process is
            ' reported through ShowError.
            System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            Call ShowError("frmTicks", "llWeb_LinkClicked", ex)
        End Try
    End Sub

    Private Sub txtTagName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagName.KeyDown
        Try
            ' A blank tag name makes the key do nothing; pressing Enter reads the named tag from
            ' m_CurTicks into the value box.
            If (Me.txtTagName.Text.Trim.Length = 0) Then Exit Sub
            If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
                Me.txtTagValue.Text = CStr(m_CurTicks.Tag(Me.txtTagName.Text))
            End If
        Catch ex As Exception
            Call ShowError("frmTicks", "txtTagName_KeyDown", ex)
        End Try
    End Sub

    Private Sub txtTagValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagValue.KeyDown
        Try
            If (Me.txtTagName.Text.Trim.Length = 0) Then Exit Sub
            If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
                ' Enter in the value box writes the tag. A blank or whitespace value stores
                ' Nothing under that name, and anything else stores the text as typed; both boxes
                ' then clear.
                If Len(Trim(Me.txtTagValue.Text)) = 0 Then
                    m_CurTicks.Tag(Me.txtTagName.Text) = Nothing
                Else
                    m_CurTicks.Tag(Me.txtTagName.Text) = Me.txtTagValue.Text
                End If
                Me.txtTagName.Text = ""
                Me.txtTagValue.Text = ""
            End If
        Catch ex As Exception
            Call ShowError("frmTicks", "txtTagValue_KeyDown", ex)
        End Try
    End Sub

    Private Sub CEL_DataError(ByVal quarevia_error As Object, ByVal error_description As String) Handles CEL.DataError
        Try
            ' quarevia_error arrives as Object. If it is not a QUAREVIAError the cast gives Nothing, the
            ' code checks are skipped, and the plain description is still shown.
            Dim e As QUAREVIAError = TryCast(quarevia_error, QUAREVIAError)
            If CEL.IsValid(e) Then
                ' Codes 102 and 125 get an extra instruction appended; any other code, or a
                ' non-error object, shows the description as given.
                If e.Code = 102 Then
                    error_description = error_description & " Restart the application."
                ElseIf e.Code = 125 Then
                    error_description = error_description & " Turn on QUAREVIA Client and restart the application."
                End If
            End If
            MessageBox.Show(error_description, "Ticks", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
        Catch ex As Exception
            Call ShowError("frmTicks", "CEL_DataError", ex)
        End Try
    End Sub

    Private Sub CEL_DataConnectionStatusChanged(ByVal new_status As eConnectionStatus) _
    Handles CEL.DataConnectionStatusChanged
        Try
            Dim statusText As String
            Dim statusColor As Color
            ' Only csConnectionUp gets the light colour. Delayed and every other status share the
            ' orange colour, and anything but Up or Delayed reads as Down.
            If new_status = eConnectionStatus.csConnectionUp Then
                statusColor = Color.FromArgb(192, 209, 205)
                statusText = "DATA Connection is UP"
            ElseIf new_status = eConnectionStatus.csConnectionDelayed Then
                statusColor = Color.FromArgb(255, 114, 0)
                statusText = "DATA Connection is Delayed"
            Else
                statusColor = Color.FromArgb(255, 114, 0)
                statusText = "DATA Connection is Down"
            End If
            Me.lblDataConnection.BackColor = statusColor
            Me.lblDataConnection.Text = statusText
            ' Refreshing the control states here is what enables Request once the connection is
            ' up.
            Call ChangeControlsStatuses()
        Catch ex As Exception
            Call ShowError("frmTicks", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    Private Sub CEL_TicksResolved(ByVal quarevia_ticks As QUAREVIATicks, ByVal quarevia_error As QUAREVIAError) Handles CEL.TicksResolved
        Try
            ' A resolved set is redrawn only if it matches the one on screen. A full clear and
            ' dump replaces any rows shown before resolution, and the range inputs reset to the
            ' new timestamps.
            If (quarevia_ticks.Id = m_CurTicks.Id) Then
                Call ClearAllData()
                Call DumpAllData()
                Call DumpFilterInfo()
            End If
        Catch ex As Exception
            Call ShowError("frmTicks", "CEL_TicksResolved", ex)
        End Try
    End Sub

    Private Sub CEL_TicksAdded(ByVal quarevia_ticks As QUAREVIATicks, ByVal added_ticks_count As Integer) Handles CEL.TicksAdded
        Try
            ' Ticks for other sets are ignored. For the shown set, only the new ticks are appended
            ' and the output start and end timestamps are refreshed.
            If (quarevia_ticks.Id <> m_CurTicks.Id) Then Exit Sub
            Call DumpRecords(added_ticks_count)
            Call DumpOutputParams()
        Catch ex As Exception
            Call ShowError("frmTicks", "CEL_TicksAdded", ex)
        End Try
    End Sub

    Private Sub DumpRequestParams()
        Try
            Dim tr As QUAREVIATicksRequest = m_CurTicks.Request
            Me.lblRPSymbol.Text = tr.Symbol
            Me.lblRPType.Text = tr.Type.ToString
            Me.lblRPRangeStart.Text = GetValueAsString(tr.RangeStart)
            Me.lblRPRangeEnd.Text = GetValueAsString(tr.RangeEnd)
            ' Filter values 0 and 31 get a readable label; any other value is shown as the bare
            ' number.
            Dim stmp As String = tr.SessionsFilter.ToString
            Select Case stmp
                Case "0" : stmp = "Primary session only (0)"
                Case "31" : stmp = "All sessions (31)"
            End Select
            Me.lblRPSessionsFilter.Text = stmp
            Me.lblRPTicksFilter.Text = tr.TickFilter.ToString()
            ' The last error, if there is one, replaces the blank error label.
            If Not (m_CurTicks.LastError Is Nothing) Then
                Me.lblError.Text = m_CurTicks.LastError.Description
            End If
        Catch ex As Exception
            Call ShowError("frmTicks", "DumpRequestParams", ex)
        End Try
    End Sub

    Private Sub DumpOutputParams()
        Try
            Me.lblOStart.Text = GetValueAsString(m_CurTicks.StartTimestamp)
            Me.lblOEnd.Text = GetValueAsString(m_CurTicks.EndTimestamp)
        Catch ex As Exception
            Call ShowError("frmTicks", "DumpOutputParams", ex)
        End Try
    End Sub

    Private Sub DumpRecords(ByVal addedTicksCount As Integer)
        Try
            ' With no ticks there is nothing to add.
            If m_CurTicks.Count = 0 Then Exit Sub
            ' Adding 150 ticks exceeds the cap, so the list is cleared and only the last 100 ticks
            ' are dumped. With 95 rows and 8 new ticks, freeNumber is 5, so the 3 bottom rows,
            ' which are the oldest, are removed before the 8 new rows go in.
            If addedTicksCount > MAX_NUMBER_OF_RECORDS Then
                addedTicksCount = MAX_NUMBER_OF_RECORDS
                Call ClearRecords()
            Else
                Dim freeNumber As Integer
                freeNumber = MAX_NUMBER_OF_RECORDS - Me.lvTicks.Items.Count
                If (addedTicksCount > freeNumber) Then
                    For i As Integer = 0 To (addedTicksCount - freeNumber - 1)
                        Me.lvTicks.Items.RemoveAt(Me.lvTicks.Items.Count - 1)
                    Next
                End If
            End If

            ' The newest addedTicksCount ticks are dumped in ascending order. Because DumpRecord
            ' inserts at the top, the latest tick ends up first; the index shown is one-based.
            For i As Integer = m_CurTicks.Count - addedTicksCount To m_CurTicks.Count - 1
                Call DumpRecord(Me.lvTicks, m_CurTicks.Item(i), i + 1)
            Next
        Catch ex As Exception
            Call ShowError("frmTicks", "DumpRecords", ex)
        End Try
    End Sub

    Private Sub DumpRecord(ByVal lv As ListView, ByVal tick As QUAREVIATick, ByVal recordIndex As Long)
        Try
            ' Each row is inserted at position 0. The new item already holds one empty subitem, so
            ' the first column stays blank and the values begin in the second; each Add's string
            ' is replaced at once by the assigned Text.
            Dim lvi As ListViewItem = lv.Items.Insert(0, New ListViewItem)
            lvi.SubItems.Add("Index").Text = recordIndex.ToString
            ' Timestamps in both tick lists include milliseconds, and any value that fails
            ' CEL.IsValid shows as N/A.
            lvi.SubItems.Add("Timestamp").Text = GetValueAsString(tick.Timestamp, True)
            lvi.SubItems.Add("Price").Text = GetValueAsString(tick.Price)
            lvi.SubItems.Add("Volume").Text = GetValueAsString(tick.Volume)
            lvi.SubItems.Add("PriceType").Text = tick.PriceType.ToString
            lvi.SubItems.Add("CorrectionType").Text = tick.CorrectionType.ToString
            lvi.SubItems.Add("SalesConditionLabel").Text = tick.SalesConditionLabel
            lvi.SubItems.Add("SalesConditionCode").Text = tick.SalesConditionCode.ToString
            lvi.SubItems.Add("ContributorId").Text = tick.ContributorId
            lvi.SubItems.Add("ContributorIdCode").Text = tick.ContributorIdCode.ToString
            lvi.SubItems.Add("MarketState").Text = tick.MarketState.ToString
        Catch ex As Exception
            Call ShowError("frmTicks", "DumpRecord", ex)
        End Try
    End Sub

    Private Sub DumpAllData()
        Try
            Call DumpRequestParams()
            ' Status is always shown, but output timestamps and records appear only when the
            ' request succeeded; ChangeControlsStatuses then enables the range controls only in
            ' that case as well.
            Me.lblStatus.Text = m_CurTicks.Status.ToString
            If m_CurTicks.Status = eRequestStatus.rsSuccess Then
                Call DumpOutputParams()
                Call DumpRecords(m_CurTicks.Count)
            End If
            Call ChangeControlsStatuses()
        Catch ex As Exception
            Call ShowError("frmTicks", "DumpAllData", ex)
        End Try
    End Sub
    'Sets default the interval inputs values.
    Private Sub DumpFilterInfo()
        Try
            ' On success, the date pickers default to the span the returned ticks cover; otherwise
            ' both show the current time. The index spinners reset to 1 either way.
            If Not (m_CurTicks Is Nothing) And m_CurTicks.Status = eRequestStatus.rsSuccess Then
                Me.dtpStartRange.Value = m_CurTicks.StartTimestamp
                Me.dtpEndRange.Value = m_CurTicks.EndTimestamp
            Else
                Me.dtpStartRange.Value = Now()
                Me.dtpEndRange.Value = Now()
            End If
            Me.nudStart.Value = 1
            Me.nudEnd.Value = 1
        Catch ex As Exception
            Call ShowError("frmTicks", "DumpFilterInfo", ex)
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------
    Private Sub ClearAllData()
        Try
            ' Clears every panel, including both tick lists, before a new set is shown or after
            ' sets are removed.
            Me.lblStatus.Text = ""
            Call ClearRequestParams()
            Call ClearOutputParams()
            Call ClearTags()
            Call ClearRecords()
            Call Me.lvShownTicks.Items.Clear()
        Catch ex As Exception
            Call ShowError("frmTicks", "ClearAllData", ex)
        End Try
    End Sub

    Private Sub ClearRequestParams()
        Try
            Me.lblRPSymbol.Text = ""
            Me.lblRPType.Text = ""
            Me.lblRPRangeStart.Text = ""
            Me.lblRPRangeEnd.Text = ""
            Me.lblRPSessionsFilter.Text = ""
            Me.lblRPTicksFilter.Text = ""
            Me.lblError.Text = ""
        Catch ex As Exception
            Call ShowError("frmTicks", "ClearRequestParams", ex)
        End Try
    End Sub

    Private Sub ClearOutputParams()
        Try
            Me.lblOStart.Text = ""
            Me.lblOEnd.Text = ""
        Catch ex As Exception
            Call ShowError("frmTicks", "ClearOutputParams", ex)
        End Try
    End Sub

    Private Sub ClearTags()
        Try
            Me.txtTagName.Text = ""
            Me.txtTagValue.Text = ""
        Catch ex As Exception
            Call ShowError("frmTicks", "ClearTags", ex)
        End Try
    End Sub

    Private Sub ClearRecords()
        Try
            Me.lvTicks.Items.Clear()
        Catch ex As Exception
            Call ShowError("frmTicks", "ClearRecords", ex)
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------------------

    Private Sub ChangeControlsStatuses()
        Dim flAPIStarted As Boolean = False
        Dim flTicksPresent As Boolean
        Dim flCanWork As Boolean = False
        Try
            ' Request needs the API started and the data connection up.
            If CEL.IsStarted Then _
            flAPIStarted = (CEL.Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp)
            Me.btnRequest.Enabled = flAPIStarted

            ' The remove buttons need both a selected set and the connection, while the tag boxes
            ' need only a selected set.
            flTicksPresent = Not IsNothing(m_CurTicks)
            Me.btnRemove.Enabled = flTicksPresent And flAPIStarted
            Me.btnRemoveAll.Enabled = flTicksPresent And flAPIStarted

            Me.txtTagName.Enabled = flTicksPresent
            Me.txtTagValue.Enabled = flTicksPresent

            ' The range controls and Show need a selected set whose status is rsSuccess; any other
            ' status leaves them disabled until a later call finds success.
            If (flTicksPresent) Then flCanWork = m_CurTicks.Status = eRequestStatus.rsSuccess

            Me.dtpEndRange.Enabled = flCanWork
            Me.dtpStartRange.Enabled = flCanWork
            Me.nudEnd.Enabled = flCanWork
            Me.nudStart.Enabled = flCanWork
            Me.optIndexInterval.Enabled = flCanWork
            Me.optTimeInterval.Enabled = flCanWork
            Me.btnShow.Enabled = flCanWork
        Catch ex As Exception
            Call ShowError("frmTicks", "ChangeControlsStatuses", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a QUAREVIA value into display text. A value failing CEL.IsValid, or any error while
    ''' converting, gives "N/A". A DateTime of 14:05:07.250 shows as "14:05" normally and as
    ''' "14:05:07.250" with includeMilliseconds, after the date.
    ''' </summary>
    Private Function GetValueAsString(ByVal val As Object, Optional ByVal includeMilliseconds As Boolean = False) As String
        GetValueAsString = ""
        Try
            If Me.CEL.IsValid(val) Then
                ' The runtime type name is compared, so only DateTime values get the date format;
                ' prices, volumes and other values use their own ToString.
                If val.GetType.FullName = "System.DateTime" Then
                    Dim format As String = If(includeMilliseconds, "dd/MM/yyyy HH:mm:ss.fff", "dd/MM/yyyy HH:mm")
                    GetValueAsString = CDate(val).ToString(format)
                Else
                    GetValueAsString = val.ToString
                End If
            Else
                GetValueAsString = N_A
            End If
        Catch
            GetValueAsString = N_A
        End Try
    End Function

End Class
