Imports QUAREVIA
Public Class frmCustomStudy
    ' The CQGCEL object that implements the QUAREVIA COM API is the
    ' central point of access to features of the QUAREVIA COM API.
    Public WithEvents CEL As CQGCEL

#Region "Fields"
    ' Current selected CustomStudy. It is used to allow different actions without new request.
    Private m_CurCustomStudy As QUAREVIACustomStudy
    ''' <summary>
    ''' This is Nothing until the first CustomStudyDefinitionsResolved event.
    ''' </summary>
    Private m_CustomStudyDefinitions As QUAREVIACustomStudyDefinitions
#End Region

#Region "Constants"
    ' Constant values are defined there for use in the application
    ' without their multiple specific assignment.
    ' N/A constant is used for showing of any parameters before values
    ' are resolved for them. It prevents from showing of invalid values.
    Private Const N_A As String = "N/A"
    ''' <summary>
    ''' These are used both as column titles and as subitem names in the list views.
    ''' </summary>
    Private Const INDEX_HEADER As String = "Index"
    Private Const TIMESTAMP_HEADER As String = "Timestamp"
    ' Maximum number of the last resolved records which will be shown in the user interface.
    Private Const MAX_NUMBER_OF_RECORDS As Integer = 5
    ' Maximum number of the shown records.
    Private Const MAX_INDEX_INTERVAL As Integer = 500
#End Region

    ''' <summary>
    ''' Entry point fo application.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(frmCustomStudy)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' CEL startup before its use and making preliminary settings.
    ''' </summary>
    Private Sub frmCustomStudy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Instantiation of the CQGCEL instance required before use of the QUAREVIA COM API.
            CEL = New CQGCELClass()

            '  Setting explicitly this program option to eReadyStatusCheck_None. 
            '  Don't throw exception if System or DataConnectionStatus is not ready.
            CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.eReadyStatusCheck_None
            ' Setting explicitly this program option to False. 
            ' Don't throw exception if returned by Collection object is invalid. 
            CEL.APIConfiguration.CollectionsThrowException = False
            ' Study timestamps are reported in UTC. DumpFilterInfo fills the pickers from them, so
            ' the time range the user enters is read against UTC values.
            CEL.APIConfiguration.TimeZoneCode = eTimeZone.eTZ_UTC

            ' Setting default status in connection field.
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)

            ' Preliminary initialization of the QUAREVIA COM API.
            CEL.Startup()

            cmbCustomStudy.Items.Clear()
            cmbCustomStudy.SelectedIndex = -1
            ClearAllData()
            m_CurCustomStudy = Nothing
        Catch ex As Exception
            ShowError("frmCustomStudy", "frmCustomStudy_Load", ex)
            ' Closing still reaches frmCustomStudy_Closing, which shuts CEL down if it was
            ' created.
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shutting down the CEL (object model) and free allocated resources.
    ''' </summary>
    Private Sub frmCustomStudy_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' CEL stays Nothing only if creating CQGCELClass threw in the load handler. Once created,
        ' Shutdown is called even when Startup failed.
        If CEL IsNot Nothing Then
            ' Shuting down the QUAREVIA COM API and free allocated resources.
            CEL.Shutdown()
        End If
    End Sub

    ''' <summary>
    ''' Send a request for a list of the available CustomStudy definitions.
    ''' </summary>
    Private Sub btnReqCustomStudyDefinitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReqCustomStudyDefinitions.Click
        Try
            CEL.RequestCustomStudyDefinitions()
            ' CEL_CustomStudyDefinitionsResolved appends names without clearing the list, so the
            ' definition view is emptied here to keep repeated requests from piling up.
            ClearDefinitionData()
        Catch ex As Exception
            ShowError("frmCustomStudy", "btnReqCustomStudyDefinitions_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Request CustomStudy after changes of its properties.
    ''' </summary>
    Private Sub btnRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRequest.Click
        Try
            Using frmChangeCustomStudyRequest As New frmCustomStudyRequestSettings()

                ' Get CustomStudyRequest from CEL
                Dim quareviaCustomStudy As QUAREVIACustomStudy
                Dim quareviaCurCustomStudyRequest As QUAREVIACustomStudyRequest = CEL.CreateCustomStudyRequest(txtCustomStudyName.Text)
                ' DumpRequestParams labels 31 as "All sessions (31)".
                quareviaCurCustomStudyRequest.SessionsFilter = 31   ' This form doesn't support sessions filter differen from 31 - All trading sessions requests. 
                frmChangeCustomStudyRequest.CustomStudyRequest = quareviaCurCustomStudyRequest
                frmChangeCustomStudyRequest.LineTime = CEL.Environment.LineTime()

                ' The dialog edits this request object in place. Only on OK is it sent, and on Cancel
                ' it is simply dropped.
                If frmChangeCustomStudyRequest.ShowDialog(Me) = DialogResult.OK Then
                    quareviaCustomStudy = CEL.RequestCustomStudy(quareviaCurCustomStudyRequest)
                    ' The combo keeps the study Id as its text, because
                    ' cmbCustomStudy_SelectedIndexChanged looks the study up with ItemById(.Text).
                    cmbCustomStudy.Items.Add(quareviaCustomStudy.Id) 'add the request to the list
                    ' Selecting the new entry raises cmbCustomStudy_SelectedIndexChanged, which makes
                    ' it the current study and dumps its data.
                    cmbCustomStudy.SelectedIndex = cmbCustomStudy.Items.Count - 1
                    ChangeControlsStatuses()
                End If
            End Using
        Catch ex As Exception
            ShowError("frmCustomStudy", "btnRequest_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Start of the selected CustomStudy dump.
    ''' </summary>
    Private Sub cmbCustomStudy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomStudy.SelectedIndexChanged
        Try
            With cmbCustomStudy
                If .SelectedIndex > -1 Then
                    ' The combo text is the Id stored in btnRequest_Click.
                    m_CurCustomStudy = CEL.AllCustomStudies.ItemById(.Text)
                    ClearAllData()
                    DumpAllData()
                    DumpFilterInfo()
                End If
            End With

            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCustomStudy", "cmbCustomStudy_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. gbIndexInterval and gbTimeInterval sit at the same
    ''' location, so only one is visible at a time.
    ''' </summary>
    Private Sub optIndexOrTimeInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIndexInterval.CheckedChanged, optTimeInterval.CheckedChanged
        Try
            gbIndexInterval.Visible = optIndexInterval.Checked
            gbTimeInterval.Visible = optTimeInterval.Checked
        Catch ex As Exception
            ShowError("frmCustomStudy", "optIndexOrTimeInterval_CheckedChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Indication of the selected Definition parameters.
    ''' </summary>
    Private Sub cmbDefinition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDefinition.SelectedIndexChanged
        Try
            ' With CollectionsThrowException set to False, an unknown or empty name gives Nothing
            ' here instead of an exception.
            Dim customStudyDefinition As QUAREVIACustomStudyDefinition = m_CustomStudyDefinitions.ItemByName(cmbDefinition.Text)
            If customStudyDefinition Is Nothing Then      ' cmbDefinition.SelectedIndex = -1 or invalid
                Return
            End If
            lblAbbreviation.Text = customStudyDefinition.Abbreviation
            With cmbParameter
                .Items.Clear()
                For Each parameterDefinition As QUAREVIAParameterDefinition In customStudyDefinition.ParameterDefinitions
                    .Items.Add(parameterDefinition.Name)
                Next
                If .Items.Count > 0 Then
                    ' Selecting index 0 raises cmbParameter_SelectedIndexChanged to fill the
                    ' labels. With no parameters, the labels are cleared directly instead.
                    .SelectedIndex = 0
                Else
                    lblParameterComment.Text = ""
                    lblParameterType.Text = ""
                    lblParameterDefaultValue.Text = ""
                End If
            End With
            With lstCurve.Items
                .Clear()
                For Each curveDefinition As QUAREVIACurveDefinition In customStudyDefinition.CurveDefinitions
                    .Add(curveDefinition.Name)
                Next
            End With
            ' When Definition is changed and new CustomStudy isn't requested yet,
            ' the name of CustomStudy is initialed definition name.
            txtCustomStudyName.Text = cmbDefinition.Text
        Catch ex As Exception
            ShowError("frmCustomStudy", "cmbDefinition_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Indication of the selected Parameter value.
    ''' </summary>
    Private Sub cmbParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParameter.SelectedIndexChanged
        Try
            If cmbParameter.SelectedIndex > -1 Then
                ' defaultValue is null or system.DateTime or Double or Int32 or String;
                Dim parameterDefinition As QUAREVIAParameterDefinition = m_CustomStudyDefinitions.ItemByName(cmbDefinition.Text).ParameterDefinitions.ItemByName(cmbParameter.Text)
                lblParameterComment.Text = parameterDefinition.Comment
                lblParameterType.Text = parameterDefinition.Type.ToString()
                lblParameterDefaultValue.Text = If(parameterDefinition.DefaultValue Is Nothing, "", parameterDefinition.DefaultValue.ToString())
            Else
                lblParameterComment.Text = ""
                lblParameterType.Text = ""
                lblParameterDefaultValue.Text = ""
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "cmbParameter_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Start browser with specified page.
    ''' </summary>
    Private Sub llWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            System.Diagnostics.Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            ShowError("frmCustomStudy", "llWeb_LinkClicked", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Start of the showing records with appropriate index or timestamp.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try
            ' The list is cleared before validation, so a rejected range leaves it empty.
            lvShownCustomStudy.Items.Clear()
            Dim startIndex, endIndex As Integer
            If optIndexInterval.Checked Then
                ' The range of index intervals must indicate to no more than MAX_INDEX_INTERVAL different values so that it doesn't
                ' impact negatively on application performance. Also their interval must not indicate to values beyond already resolved
                startIndex = Convert.ToInt32(nudStart.Value) - 1
                endIndex = Convert.ToInt32(nudEnd.Value) - 1
                ' nudStart and nudEnd are 1-based (their Minimum is 1) and were just shifted to
                ' 0-based. The span check is inclusive. For example, Start 1 and End 500 give
                ' indices 0 to 499, a difference of 499, which passes and shows 500 records. End
                ' 501 gives 500, which is rejected.
                If (startIndex > endIndex Or endIndex > m_CurCustomStudy.Count - 1 Or endIndex - startIndex >= MAX_INDEX_INTERVAL) Then
                    MessageBox.Show("The start index must be smaller than the end index," & System.Environment.NewLine & "their range must indicate to no more than " & MAX_INDEX_INTERVAL & " records," & System.Environment.NewLine & "and no more than the returned records count.", "Incorrect range", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Else
                Dim start, [end] As DateTime
                ' Whole seconds are dropped so the value matches the minute precision of the
                ' pickers' "dd/MM/yyyy HH:mm" format before IndexForDate looks it up.
                start = dtpStartRange.Value.AddSeconds(-dtpStartRange.Value.Second)
                [end] = dtpEndRange.Value.AddSeconds(-dtpEndRange.Value.Second)
                startIndex = m_CurCustomStudy.IndexForDate(start)
                endIndex = m_CurCustomStudy.IndexForDate([end])
                ' Both looked-up indices must be valid, and the same 500-record span limit applies
                ' as for the index interval.
                If (start > [end] OrElse Not (CEL.IsValid(startIndex) And CEL.IsValid(endIndex)) OrElse endIndex - startIndex >= MAX_INDEX_INTERVAL) Then
                    MessageBox.Show("The start time must be earlier than the end time and their" & System.Environment.NewLine & "range must indicate to no more than " & MAX_INDEX_INTERVAL & " records.", "Incorrect range", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If

            ' this way of the dump is optimal comparing with one by one line fill 
            lvShownCustomStudy.SuspendLayout()  '  locked components update
            For i As Integer = endIndex To startIndex Step -1    '  dump resolved records from end to start to keep chronological order
                DumpRecord(lvShownCustomStudy, m_CurCustomStudy.Item(i), i + 1)   '  index: 1,2... 
            Next
            lvShownCustomStudy.ResumeLayout(False) ' unlocked components update

        Catch ex As Exception
            ShowError("frmCustomStudy", "btnShow_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removing the selected CustomStudy.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            ' The study is removed from CEL while m_CurCustomStudy still refers to it, before the
            ' combo selection moves on.
            CEL.RemoveCustomStudy(m_CurCustomStudy)
            With cmbCustomStudy
                .Items.RemoveAt(.SelectedIndex)
                ' Selecting another entry raises the selection handler, which replaces
                ' m_CurCustomStudy. With an empty list this gives -1, which the handler ignores,
                ' so the field is reset below.
                .SelectedIndex = .Items.Count - 1
                If .Items.Count = 0 Then
                    .SelectedIndex = -1
                    ClearAllData()
                    m_CurCustomStudy = Nothing
                End If
            End With
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCustomStudy", "btnRemove_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removing all CustomStudies.
    ''' </summary>
    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            ' Clearing the combo first leaves SelectedIndex at -1, so the selection handler does
            ' not look up a study that is about to be removed.
            cmbCustomStudy.Items.Clear()
            cmbCustomStudy.SelectedIndex = -1
            CEL.RemoveAllCustomStudies()
            m_CurCustomStudy = Nothing
            ClearAllData()
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCustomStudy", "btnRemoveAll_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Defining the required tag value by tag name.
    ''' </summary>
    Private Sub txtTagName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagName.KeyDown
        Try
            ' An empty or blank tag name is ignored for both read and write.
            If txtTagName.Text.Trim().Length = 0 Then
                Return
            End If
            If e.KeyCode = Keys.Enter Then
                ' Get the CustomStudy Tag value as the input TagName
                txtTagValue.Text = CStr(m_CurCustomStudy.Tag(txtTagName.Text))
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "txtTagName_KeyDown", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Defining the required tags value.
    ''' </summary>
    Private Sub txtTagValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTagValue.KeyDown
        Try
            If txtTagName.Text.Trim().Length = 0 Then
                Return
            End If
            If e.KeyCode = Keys.Enter Then
                ' If tagValue is empty then tag is removed
                If Len(Trim(txtTagValue.Text)) = 0 Then
                    m_CurCustomStudy.Tag(txtTagName.Text) = Nothing
                Else
                    ' Set the CustomStudy Tag value for the input TagName and TagValue
                    m_CurCustomStudy.Tag(txtTagName.Text) = txtTagValue.Text
                End If
                ' Both fields are cleared after a write, so the next Enter in txtTagName reads the
                ' stored value back.
                txtTagName.Text = ""
                txtTagValue.Text = ""
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "txtTagValue_KeyDown", ex)
        End Try
    End Sub

#Region "CEL Events"
    ''' <summary>
    ''' The event is triggered by erroneous condition to show the error description.
    ''' </summary>
    Private Sub CEL_DataError(ByVal quarevia_error As Object, ByVal error_description As String) Handles CEL.DataError
        Try
            Dim objQUAREVIAError As QUAREVIAError = TryCast(quarevia_error, QUAREVIAError)
            If CEL.IsValid(objQUAREVIAError) Then
                If objQUAREVIAError.Code = 102 Then
                    error_description += " Restart the application."
                ElseIf objQUAREVIAError.Code = 125 Then
                    error_description += " Turn on QUAREVIA Client and restart the application."
                End If
            End If
            MessageBox.Show(error_description, "CustomStudy", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_DataError", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The event is triggered when the connection status changes. We receive this event only when the API configuration ReadyStatusCheck option is set to eReadyStatusCheck_None.
    ''' </summary>
    Private Sub CEL_DataConnectionStatusChanged(ByVal new_status As eConnectionStatus) Handles CEL.DataConnectionStatusChanged
        Try
            Dim color As System.Drawing.Color
            Dim text As String
            ' Delayed and Down share one color. ChangeControlsStatuses enables the request buttons
            ' only for csConnectionUp.
            If new_status = eConnectionStatus.csConnectionUp Then
                color = System.Drawing.Color.FromArgb(192, 209, 205)
                text = "DATA Connection is UP"
            ElseIf new_status = eConnectionStatus.csConnectionDelayed Then
                color = System.Drawing.Color.FromArgb(255, 114, 0)
                text = "DATA Connection is Delayed"
            Else
                color = System.Drawing.Color.FromArgb(255, 114, 0)
                text = "DATA Connection is Down"
            End If

            lblDataConnection.BackColor = color
            lblDataConnection.Text = text

            ' ChangeControlsStatuses reads the status from CEL.Environment rather than from
            ' new_status.
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The general event is triggered for CustomStudyDefinitions from CEL. It sendes the last known objects every time the event is invoked.
    ''' It should be called after RequestCustomStudyDefinitions method to receive resolved CustomStudyDefinitions from CEL.
    ''' </summary>
    Private Sub CEL_CustomStudyDefinitionsResolved(ByVal quarevia_custom_study_definitions As QUAREVIACustomStudyDefinitions, ByVal quarevia_error As QUAREVIAError) Handles CEL.CustomStudyDefinitionsResolved
        Try
            ' This is stored before the error check, so the field always holds the latest object
            ' the event delivered, even on error.
            m_CustomStudyDefinitions = quarevia_custom_study_definitions

            If CEL.IsValid(quarevia_error) Then
                MessageBox.Show(quarevia_error.Description, "CustomStudy", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            With cmbDefinition
                For Each customStudyDefinition As QUAREVIACustomStudyDefinition In quarevia_custom_study_definitions
                    .Items.Add(customStudyDefinition.Name)
                Next
                If .Items.Count > 0 Then
                    ' Selecting index 0 raises cmbDefinition_SelectedIndexChanged, which fills the
                    ' parameter, curve and name fields for the first definition.
                    .SelectedIndex = 0
                End If
            End With
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_CustomStudyDefinitionsResolved", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The general event is triggered for CustomStudy from CEL. It sends a single resolved object. 
    ''' </summary>
    Private Sub CEL_CustomStudyResolved(ByVal quarevia_custom_study As QUAREVIACustomStudy, ByVal quarevia_error As QUAREVIAError) Handles CEL.CustomStudyResolved
        Try
            ' Showing the data user interface only last resolved CustomStudy
            ' because its data fields are invalid after calculation.
            If quarevia_custom_study.Id = m_CurCustomStudy.Id Then
                ClearAllData()
                DumpAllData()
                DumpFilterInfo()
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_CustomStudyResolved", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Invoked when CustomStudy is added to collection of CustomStudies.
    ''' </summary>
    Private Sub CEL_CustomStudyAdded(ByVal quarevia_custom_study As QUAREVIACustomStudy) Handles CEL.CustomStudyAdded
        Try
            If quarevia_custom_study.Id = m_CurCustomStudy.Id Then
                ' ShowChangedData receives the full count, so DumpRecords takes its refill path
                ' and redraws the last records.
                ShowChangedData(quarevia_custom_study.Count)
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_CustomStudyAdded", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Invoked when CustomStudy is inserted into collection of CustomStudies.
    ''' </summary>
    Private Sub CEL_CustomStudyInserted(ByVal quarevia_custom_study As QUAREVIACustomStudy, ByVal index_ As Integer) Handles CEL.CustomStudyInserted
        Try
            If quarevia_custom_study.Id = m_CurCustomStudy.Id Then
                ShowChangedData(quarevia_custom_study.Count)
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_CustomStudyInserted", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Invoked when CustomStudy is deleted from collection of CustomStudies.
    ''' </summary>
    Private Sub CEL_CustomStudyRemoved(ByVal quarevia_custom_study As QUAREVIACustomStudy, ByVal index_ As Integer) Handles CEL.CustomStudyRemoved
        Try
            If quarevia_custom_study.Id = m_CurCustomStudy.Id Then
                ShowChangedData(quarevia_custom_study.Count)
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_CustomStudyRemoved", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Invoked when CustomStudy is updated in collection of CustomStudies.
    ''' </summary>
    Private Sub CEL_CustomStudyUpdated(ByVal quarevia_custom_study As QUAREVIACustomStudy, ByVal index_ As Integer) Handles CEL.CustomStudyUpdated
        Try
            If quarevia_custom_study.Id = m_CurCustomStudy.Id Then
                ' Only indices from Count - MAX_NUMBER_OF_RECORDS up are redrawn. For example, with
                ' Count 12 only index_ 7 to 11 pass. Records outside the last-records view are not
                ' touched.
                If index_ >= m_CurCustomStudy.Count - MAX_NUMBER_OF_RECORDS Then
                    UpdateRecord(lvCustomStudy, m_CurCustomStudy.Item(index_), index_ + 1)
                End If
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "CEL_CustomStudyUpdated", ex)
        End Try
    End Sub
#End Region

#Region "Data Dump"
    ''' <summary>
    ''' Show the CustomStudy request parameters.
    ''' </summary>
    Private Sub DumpRequestParams()
        Try
            Dim quareviaCustomStudyRequest As QUAREVIACustomStudyRequest = m_CurCustomStudy.Request

            ' -----   Definition name
            lblRPCustomStudyDefinitionName.Text = quareviaCustomStudyRequest.Definition.Name

            ' -----    Parameters
            Dim paramName As String
            ' Each parameter value is read from the request by its definition name.
            For i As Integer = 0 To quareviaCustomStudyRequest.Definition.ParameterDefinitions.Count - 1
                paramName = quareviaCustomStudyRequest.Definition.ParameterDefinitions.Item(i).Name
                lstRPParameters.Items.Add(paramName & " - " & quareviaCustomStudyRequest.Parameter(paramName).ToString())
            Next

            ' -----     Base expression
            lblRPBaseExpression.Text = quareviaCustomStudyRequest.BaseExpression

            ' -----    Range Start
            lblRPRangeStart.Text = GetValueAsString(quareviaCustomStudyRequest.RangeStart)

            ' -----    Range End
            lblRPRangeEnd.Text = GetValueAsString(quareviaCustomStudyRequest.RangeEnd)

            ' -----   Intraday Period
            lblRPIntradayPeriod.Text = quareviaCustomStudyRequest.IntradayPeriod.ToString()

            ' -----   Historical Period
            lblRPHistoricalPeriod.Text = quareviaCustomStudyRequest.HistoricalPeriod.ToString()

            ' -----    Updates Enabled
            lblRPUpdatesEnabled.Text = quareviaCustomStudyRequest.UpdatesEnabled.ToString()

            ' -----   Include End
            lblRPIncludeEnd.Text = quareviaCustomStudyRequest.IncludeEnd.ToString()

            ' -----   Sessions Filter
            Dim filterValue As String = quareviaCustomStudyRequest.SessionsFilter.ToString()
            ' Only 0 and 31 get a readable label. Any other filter value is shown as its raw
            ' number.
            Select Case filterValue
                Case "0"
                    filterValue = "Primary session only (0)"
                Case "31"
                    filterValue = "All sessions (31)"
            End Select
            lblRPSessionsFilter.Text = filterValue

            ' -----   Continuation
            lblRPContinuation.Text = quareviaCustomStudyRequest.Continuation.ToString()

            ' -----   Equalize Closes
            lblRPEqualizeCloses.Text = quareviaCustomStudyRequest.EqualizeCloses.ToString()

            ' -----   Days Before Expiration
            lblRPDaysBeforeExpiration.Text = quareviaCustomStudyRequest.DaysBeforeExpiration.ToString()

            ' -----   Session Flags
            lblRPSessionFlags.Text = quareviaCustomStudyRequest.SessionFlags.ToString()

            ' -----   Subscription Level
            lblRPSubscriptionLevel.Text = quareviaCustomStudyRequest.SubscriptionLevel.ToString()

            ' -----   Recalc Period
            If quareviaCustomStudyRequest.SubscriptionLevel = eTimeSeriesSubscriptionLevel.tsslUpdateSnapshotsPerRecalcPeriod Then
                lblRPRecalcPeriod.Text = quareviaCustomStudyRequest.RecalcPeriod.ToString()
            End If

            '   Last Error
            If m_CurCustomStudy.LastError IsNot Nothing Then
                lblError.Text = m_CurCustomStudy.LastError.Description
            End If
        Catch ex As Exception
            ShowError("frmCustomStudy", "DumpRequestParams", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Show the CustomStudy output parameters.
    ''' </summary>
    Private Sub DumpOutputParams()
        Try
            ' -----   Start Timestamp
            lblOStart.Text = GetValueAsString(m_CurCustomStudy.StartTimestamp)

            ' -----   End Timestamp
            lblOEnd.Text = GetValueAsString(m_CurCustomStudy.EndTimestamp)

        Catch ex As Exception
            ShowError("frmCustomStudy", "DumpOutputParams", ex)
        End Try
    End Sub

    ''' <summary>
    ''' This rebuilds the output labels and the last-records view, including the column headers of
    ''' both list views, on every Added, Inserted or Removed event.
    ''' </summary>
    Private Sub ShowChangedData(ByVal count As Integer)
        ' Update the "Output Params" and the "Last 5 Resolved Records" as CustomStudies changes.
        ClearOutputParams()
        DumpOutputParams()
        DumpRecords(count)
    End Sub

    ''' <summary>
    ''' Dump of the last resolved records.
    ''' </summary>
    ''' <param name="addedCustomStudyCount">Real number of the added CustomStudies for showing.</param>
    Private Sub DumpRecords(ByVal addedCustomStudyCount As Integer)
        ' Headers are rebuilt here because the curve columns come from the current study's
        ' CurveHeaders.
        Try
            ClearRecords()
            ClearHeaders(lvCustomStudy)
            ClearHeaders(lvShownCustomStudy)
            DumpHeaders(lvCustomStudy)
            DumpHeaders(lvShownCustomStudy)

            ' With no records, only the headers are rebuilt.
            If m_CurCustomStudy.Count = 0 Then
                Return
            End If
            ' If count of added records is the same as current count of records it 
            ' indicates that this is the start of the recalculation and records must be
            ' fully filled. 
            ' If count of resolved records is more than needed insert only required ones.
            If addedCustomStudyCount = m_CurCustomStudy.Count Then
                ' When the caller passes the full record count, the view is refilled from scratch
                ' and capped at MAX_NUMBER_OF_RECORDS. For example, Count 12 shows 5 rows, while
                ' Count 3 shows all 3.
                addedCustomStudyCount = CInt(IIf(addedCustomStudyCount >= MAX_NUMBER_OF_RECORDS, MAX_NUMBER_OF_RECORDS, m_CurCustomStudy.Count))
            End If

            ' Dumping records from the last one.
            For i As Integer = m_CurCustomStudy.Count - 1 To m_CurCustomStudy.Count - addedCustomStudyCount Step -1
                DumpRecord(lvCustomStudy, m_CurCustomStudy.Item(i), i + 1)
            Next

        Catch ex As Exception
            ShowError("frmCustomStudy", "DumpRecords", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Add new record to the last resolved CustomStudies data View.
    ''' </summary>
    ''' <param name="lv">ListView added to.</param>
    ''' <param name="curves">CustomStudy record for add.</param>
    ''' <param name="recordIndex">Record index in CustomStudy collection (starting with 1).</param>
    Private Sub DumpRecord(ByVal lv As ListView, ByVal curves As QUAREVIACurves, ByVal recordIndex As Long)
        Try
            ' The item's own empty text fills the hidden "ID" column added by ClearHeaders. The
            ' subitems below must follow the column order Index, Timestamp, then curves.
            Dim lvTC As ListViewItem = lv.Items.Add(New ListViewItem)

            ' -----   Index
            lvTC.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString()
            ' -----   Timestamp
            lvTC.SubItems.Add(TIMESTAMP_HEADER).Text = GetValueAsString(curves.Timestamp, True)

            For i As Integer = 0 To curves.Count - 1
                ' -----   Curve value
                lvTC.SubItems.Add(m_CurCustomStudy.CurveHeaders(i)).Text = GetValueAsString(curves(i))
            Next
        Catch ex As Exception
            ShowError("frmCustomStudy", "DumpRecord", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update existed record in the last resolved CustomStudies data View.
    ''' </summary>
    ''' <param name="lv">ListView added to.</param>
    ''' <param name="curves">CustomStudy record for update.</param>
    ''' <param name="recordIndex">Record index in CustomStudy collection (starting with 1).</param>
    Private Sub UpdateRecord(ByVal lv As ListView, ByVal curves As QUAREVIACurves, ByVal recordIndex As Integer)
        Try
            ' A new ListViewItem starts with one empty subitem, which lands in the zero-width "ID"
            ' column. Index and Timestamp therefore fall into columns 1 and 2, as in DumpRecord.
            Dim lvTC As New ListViewItem ' fresh new item
            lvTC.SubItems.Add(INDEX_HEADER).Text = recordIndex.ToString()
            lvTC.SubItems.Add(TIMESTAMP_HEADER).Text = GetValueAsString(curves.Timestamp, True)
            For i As Integer = 0 To curves.Count - 1
                lvTC.SubItems.Add(m_CurCustomStudy.CurveHeaders(i)).Text = GetValueAsString(curves(i))
            Next
            ' We have to subtract because of the reverse order
            lv.Items(m_CurCustomStudy.Count - recordIndex) = lvTC
        Catch ex As Exception
            ShowError("frmCustomStudy", "UpdateRecord", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Dump all CustomStudy about request parameters and output parameters.
    ''' </summary>
    Private Sub DumpAllData()
        Try
            DumpRequestParams()
            lblStatus.Text = m_CurCustomStudy.Status.ToString()
            ' Output parameters and records are shown only for a successful request.
            If m_CurCustomStudy.Status = eRequestStatus.rsSuccess Then
                DumpOutputParams()
                DumpRecords(m_CurCustomStudy.Count)
            End If
            ChangeControlsStatuses()
        Catch ex As Exception
            ShowError("frmCustomStudy", "DumpAllData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Showing selected CustomStudy filter settings.
    ''' </summary>
    Private Sub DumpFilterInfo()
        Try
            ' On success the pickers start at the study's own time span. Otherwise they start at
            ' the current time.
            If (m_CurCustomStudy IsNot Nothing And m_CurCustomStudy.Status = eRequestStatus.rsSuccess) Then
                dtpStartRange.Value = m_CurCustomStudy.StartTimestamp
                dtpEndRange.Value = m_CurCustomStudy.EndTimestamp
            Else
                dtpStartRange.Value = Now
                dtpEndRange.Value = Now
            End If

            ' 1 is the Minimum of both controls and points to the first record.
            nudStart.Value = 1
            nudEnd.Value = 1
        Catch ex As Exception
            ShowError("frmCustomStudy", "DumpFilterInfo", ex)
        End Try
    End Sub

#End Region

#Region "Clear Data"
    ''' <summary>
    ''' Clear the CustomStudy Definitions view.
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

            txtCustomStudyName.Text = ""
        Catch ex As Exception
            ShowError("frmCustomStudy", "ClearDefinitionData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clear the all CustomStudy data views.
    ''' </summary>
    Private Sub ClearAllData()
        Try
            lblStatus.Text = ""
            ClearRequestParams()
            ClearOutputParams()
            ClearTags()
            ClearHeaders(lvCustomStudy)
            ClearHeaders(lvShownCustomStudy)
            ClearRecords()
            ' ClearRecords empties only lvCustomStudy, so the filtered view is emptied here.
            lvShownCustomStudy.Items.Clear()
        Catch ex As Exception
            ShowError("frmCustomStudy", "ClearAllData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clear the request parameters data view.
    ''' </summary>
    Private Sub ClearRequestParams()
        Try
            lblRPCustomStudyDefinitionName.Text = ""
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
            lblError.Text = ""
        Catch ex As Exception
            ShowError("frmCustomStudy", "ClearRequestParams", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clear the output parameters data view.
    ''' </summary>
    Private Sub ClearOutputParams()
        Try
            lblOStart.Text = ""
            lblOEnd.Text = ""
        Catch ex As Exception
            ShowError("frmCustomStudy", "ClearOutputParams", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clear custom user tags data fields on the form.
    ''' </summary>
    Private Sub ClearTags()
        Try
            txtTagName.Text = ""
            txtTagValue.Text = ""
        Catch ex As Exception
            ShowError("frmCustomStudy", "ClearTags", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clear the records data view.
    ''' </summary>
    Private Sub ClearRecords()
        Try
            lvCustomStudy.Items.Clear()
        Catch ex As Exception
            ShowError("frmCustomStudy", "ClearRecords", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clear headers of views.
    ''' </summary>
    Private Sub ClearHeaders(ByVal lv As ListView)
        Try
            lv.Columns.Clear()
            ' The zero-width "ID" column hides the item's own text. DumpHeaders appends one column
            ' per curve after Timestamp, so the subitem order in DumpRecord and UpdateRecord must
            ' match this order.
            lv.Columns.Add("ID", 0, System.Windows.Forms.HorizontalAlignment.Center)
            lv.Columns.Add(INDEX_HEADER, 49, System.Windows.Forms.HorizontalAlignment.Center)
            lv.Columns.Add(TIMESTAMP_HEADER, 162, System.Windows.Forms.HorizontalAlignment.Center)
        Catch ex As Exception
            ShowError("frmExpression", "ClearHeaders", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Dump headers of views.
    ''' </summary>
    Private Sub DumpHeaders(ByVal lv As ListView)
        Try
            For i As Integer = 0 To m_CurCustomStudy.CurveHeaders.Count - 1
                lv.Columns.Add(m_CurCustomStudy.CurveHeaders(i), 60, System.Windows.Forms.HorizontalAlignment.Center)
            Next
        Catch ex As Exception
            ShowError("frmExpression", "DumpHeaders", ex)
        End Try
    End Sub
#End Region

#Region "Control Methods"

    ''' <summary>
    ''' Change enable statuses of controls depending on the CEL and CustomStudy states.
    ''' </summary>
    Private Sub ChangeControlsStatuses()
        Dim bDataUp As Boolean = False
        Dim bCSEx As Boolean
        Dim bCSAck As Boolean = False

        Try
            ' Common checkings.
            If CEL.IsStarted Then
                ' CEL.Environment is read only after Startup. Before that, bDataUp stays False.
                bDataUp = CEL.Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp
            End If

            btnReqCustomStudyDefinitions.Enabled = bDataUp

            btnRequest.Enabled = bDataUp

            bCSEx = (m_CurCustomStudy IsNot Nothing)
            btnRemove.Enabled = bCSEx And bDataUp
            btnRemoveAll.Enabled = bCSEx And bDataUp

            ' Tags can be edited whenever a study is selected, whatever the connection state.
            txtTagName.Enabled = bCSEx
            txtTagValue.Enabled = bCSEx

            ' Check whether the request succeeded - we can know this
            ' by inspecting the Status method of the CustomStudy object.
            If bCSEx Then
                ' The filter and Show controls need a successful request, because btnShow_Click
                ' reads Count and IndexForDate from the study.
                bCSAck = (m_CurCustomStudy.Status = eRequestStatus.rsSuccess)
            End If
            ' Check if CustomStudy output values can be set. The CustomStudy filter properties 
            ' indicate to resolved values.
            dtpEndRange.Enabled = bCSAck
            dtpStartRange.Enabled = bCSAck
            nudEnd.Enabled = bCSAck
            nudStart.Enabled = bCSAck
            optIndexInterval.Enabled = bCSAck
            optTimeInterval.Enabled = bCSAck

            btnShow.Enabled = bCSAck
        Catch ex As Exception
            ShowError("frmCustomStudy", "ChangeControlsStatuses", ex)
        End Try
    End Sub
#End Region

#Region "Interactions Methods"
    ''' <summary>
    '''  Dump the value as string in appropriate format.
    ''' </summary>
    Private Function GetValueAsString(ByVal val As Object, Optional ByVal includeMilliseconds As Boolean = False) As String
        Dim res As String = ""
        Try
            ' Values CEL reports as invalid, and any formatting failure, are shown as N_A.
            If CEL.IsValid(val) Then
                Dim fullTypeName As String = val.GetType().FullName
                If fullTypeName = "System.DateTime" Then ' if the value is DateTime type.
                    ' The short format matches the pickers' CustomFormat. Record timestamps add
                    ' milliseconds.
                    Dim formatTimestamp As String = If(includeMilliseconds, "dd/MM/yyyy HH:mm:ss.fff", "dd/MM/yyyy HH:mm")
                    res = CDate(val).ToString(formatTimestamp)
                Else
                    res = val.ToString()
                End If
            Else
                res = N_A
            End If
        Catch
            res = N_A
        End Try
        Return res
    End Function
#End Region

End Class
