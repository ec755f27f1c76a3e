' A Windows form that starts the API object, asks it for custom trading sessions and shows them in
' two levels of combo boxes with detail labels. Connection status events update a status label and
' enable the query button only when the API is started and data is up. The query button clears the
' display and sends a request. The answer comes back through the CustomSessionsResolved event,
' which fills the first combo. Selecting an item there fills the second combo, and selecting an
' item in the second fills the labels, each level reading the collection kept in
' m_SessionsCollection.
Option Strict Off
Option Explicit On

Imports QUAREVIA

Public Class frmCustomSessions

    <STAThread()> _
    Shared Sub Main()
        ' Uses the form's default instance as the application's main window.
        Application.Run(frmCustomSessions)
    End Sub

    ' API object
    Public WithEvents CEL As CQGCEL

    ''' <summary>
    ''' Holds the last successful answer from CustomSessionsResolved and is Nothing whenever the
    ''' display is cleared; both selection handlers index into it.
    ''' </summary>
    Private m_SessionsCollection As QUAREVIASessionsCollection

    ''' <summary>
    ''' Shown by GetValueAsString when a value cannot be formatted.
    ''' </summary>
    Private Const N_A = "N/A"

    Private Sub frmCustomSessions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Create object
            CEL = New CQGCEL()

            ' Configuration is set before Startup so that it applies from the start.
            CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.rscOff

            ' Turn off collections throwing on Count access
            CEL.APIConfiguration.CollectionsThrowException = False

            ' Session times read later are shown in this time zone.
            CEL.APIConfiguration.TimeZoneCode = eTimeZone.tzCentral

            ' Show connection status at form start
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)

            ' Start CEL
            CEL.Startup()

            ClearSessions()
            m_SessionsCollection = Nothing

            ' Enable buttons
            EnableControls()
        Catch ex As Exception
            ' Any failure during setup is reported, then the form closes, which runs the Closing
            ' handler.
            ShowError("frmCustomSessions", "frmCustomSessions_Load", ex)
            Me.Close()
        End Try

    End Sub

    Private Sub frmCustomSessions_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' CEL is Nothing only if its constructor failed in Load, so Shutdown runs only on an
        ' object that was created.
        If CEL IsNot Nothing Then CEL.Shutdown()

    End Sub

    Private Sub CEL_DataError(ByVal quarevia_error As Object, ByVal error_description As String) Handles CEL.DataError

        Try
            Dim error_quarevia As QUAREVIAError = TryCast(quarevia_error, QUAREVIAError)

            ' TryCast gives Nothing when the object is not a QUAREVIAError, so Code is read only after
            ' IsValid confirms it.
            If CEL.IsValid(quarevia_error) Then
                ' Codes 102 and 125 get extra advice added to the text; any other code shows the
                ' description unchanged.
                If error_quarevia.Code = 102 Then
                    error_description += " Restart the application."
                ElseIf error_quarevia.Code = 125 Then
                    error_description += " Turn on QUAREVIA Client and restart the application."
                End If
            End If

            ' Show message
            MessageBox.Show(error_description, "CustomSessions", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowError("frmCustomSessions", "CEL_DataError", ex)
        End Try

    End Sub

    Private Sub CEL_DataConnectionStatusChanged(ByVal new_status As eConnectionStatus) Handles CEL.DataConnectionStatusChanged

        Try
            Dim strValue As String
            Dim color As System.Drawing.Color

            ' Delayed and Down share the same warning colour, and any status that is neither Up
            ' nor Delayed is shown as Down.
            If new_status = eConnectionStatus.csConnectionUp Then
                color = Drawing.Color.FromArgb(192, 209, 205)
                strValue = "DATA Connection is UP"
            ElseIf new_status = eConnectionStatus.csConnectionDelayed Then
                color = Drawing.Color.FromArgb(255, 114, 0)
                strValue = "DATA Connection is Delayed"
            Else
                color = Drawing.Color.FromArgb(255, 114, 0)
                strValue = "DATA Connection is Down"
            End If

            lblDataConnection.BackColor = color
            lblDataConnection.Text = strValue

            ' Enable buttons
            EnableControls()
        Catch ex As Exception
            ShowError("frmCustomSessions", "CEL_DataConnectionStatusChanged", ex)
        End Try

    End Sub

    Private Sub CEL_CustomSessionsResolved(ByVal quarevia_sessions_collection As QUAREVIASessionsCollection, ByVal quarevia_error As QUAREVIAError) Handles CEL.CustomSessionsResolved

        Try
            ' Clear sessions fields
            ClearSessions()

            ' Check error
            If CEL.IsValid(quarevia_error) Then
                ' On error the fields stay cleared and m_SessionsCollection stays Nothing, so
                ' neither selection handler has data to read.
                MessageBox.Show(quarevia_error.Description, "CustomSessions", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                Exit Sub
            End If

            ' Stored before filling the combo, because setting SelectedIndex below raises the
            ' selection handler, which reads this field.
            m_SessionsCollection = quarevia_sessions_collection

            ' No sessions
            If m_SessionsCollection.Count = 0 Then
                Exit Sub
            End If

            Dim indexSessionsCollection As Integer
            For indexSessionsCollection = 0 To m_SessionsCollection.Count - 1
                ' Items are added in index order, so a combo index is also the collection index
                ' that the selection handlers use.
                cmbSessionsCollection.Items.Add(m_SessionsCollection(indexSessionsCollection).Name)
            Next indexSessionsCollection

            ' Select the first item in combo box
            cmbSessionsCollection.SelectedIndex = 0
        Catch ex As Exception
            ShowError("frmCustomSessions", "CEL_CustomSessionsResolved", ex)
        End Try

    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked

        Try
            Dim strWebSiteAddress As String

            strWebSiteAddress = "http://www.quarevia.com/Products/QUAREVIA-API.aspx"

            ' Opens the product page in a separate browser process; a failed launch is reported
            ' through ShowError.
            Process.Start("iexplore.exe", strWebSiteAddress)
        Catch ex As Exception
            ShowError("frmCustomSessions", "llWeb_LinkClicked", ex)
        End Try

    End Sub

    Private Sub btnQueryCustomSessions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQueryCustomSessions.Click

        Try
            ' Clear sessions fields
            ClearSessions()

            ' The answer arrives later through CustomSessionsResolved, not as a return value.
            CEL.RequestCustomSessions()
        Catch ex As Exception
            ShowError("frmCustomSessions", "btnQueryCustomSessions_Click", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Raised by the SelectedIndex = 0 assignment in CustomSessionsResolved and by user choice. It
    ''' rebuilds the name combo for the chosen session set.
    ''' </summary>
    Private Sub cmbSessionsCollection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSessionsCollection.SelectedIndexChanged

        Try
            ' Clear session fields
            ClearSession()

            ' Selected item isn't selected in combo box 
            If cmbSessionsCollection.SelectedIndex = -1 Then
                ' The -1 guard covers an empty or cleared combo, when there is nothing to index.
                Exit Sub
            End If

            ' Display information regarding selected sessions
            Dim sessions As QUAREVIASessions = m_SessionsCollection.Item(cmbSessionsCollection.SelectedIndex)
            lblType.Text = sessions.Type.ToString()

            If sessions.Count = 0 Then
                Exit Sub
            End If

            Dim indexSession As Integer
            For indexSession = 0 To sessions.Count - 1
                ' Setting cmbName.SelectedIndex below then raises cmbName_SelectedIndexChanged, so
                ' one selection fills every field at once.
                cmbName.Items.Add(sessions.Item(indexSession).Name)
            Next indexSession

            ' Select first item in combo box
            cmbName.SelectedIndex = 0
        Catch ex As Exception
            ShowError("frmCustomSessions", "cmbSessionsCollection_SelectedIndexChanged", ex)
        End Try

    End Sub

    Private Sub cmbName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbName.SelectedIndexChanged

        Try
            ' Clear session separate fields
            ClearSessionData()

            ' Selected item isn't selected in combo box 
            If cmbName.SelectedIndex = -1 Then
                Exit Sub
            End If

            ' Display information regarding selected session
            Dim session As QUAREVIASession = m_SessionsCollection.Item(cmbSessionsCollection.SelectedIndex).Item(cmbName.SelectedIndex)
            lblNumber.Text = session.Number.ToString()
            lblPrimaryFlag.Text = session.PrimaryFlag.ToString()
            ' Only the activation date shows the date part; start and end show only hours and
            ' minutes.
            lblActivationDate.Text = GetValueAsString(session.ActivationDate, True)
            lblStart.Text = GetValueAsString(session.StartTime, False)
            lblEnd.Text = GetValueAsString(session.EndTime, False)

            lblWorkingDays.Text = GetSessionWorkingDays(session.WorkingWeekDays)
        Catch ex As Exception
            ShowError("frmCustomSessions", "cmbName_SelectedIndexChanged", ex)
        End Try

    End Sub

    ''' <summary>
    ''' The outermost of three nested clear routines: ClearSessions calls ClearSession, which calls
    ''' ClearSessionData, so each level also empties every level below it.
    ''' </summary>
    Private Sub ClearSessions()

        Try
            ' Remove stored collection
            m_SessionsCollection = Nothing

            ' Clear sessions combo box
            cmbSessionsCollection.Items.Clear()

            ' Clear sessions separate fields
            lblType.Text = ""

            ' Clear session fields
            ClearSession()
        Catch ex As Exception
            ShowError("frmCustomSessions", "ClearSessions", ex)
        End Try

    End Sub

    Private Sub ClearSession()

        Try
            ' Clear sessions combo box
            cmbName.Items.Clear()

            ' Clear session separate fields
            ClearSessionData()
        Catch ex As Exception
            ShowError("frmCustomSessions", "ClearSession", ex)
        End Try

    End Sub

    Private Sub ClearSessionData()

        Try
            ' Clear session separate fields
            lblNumber.Text = ""
            lblActivationDate.Text = ""
            lblPrimaryFlag.Text = ""

            lblStart.Text = ""
            lblEnd.Text = ""

            lblWorkingDays.Text = ""
        Catch ex As Exception
            ShowError("frmCustomSessions", "ClearSessionData", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Called at load and on each connection status change. The button is enabled only when the API
    ''' is started and data is up; a status read on an object not yet started is skipped.
    ''' </summary>
    Private Sub EnableControls()

        Try
            Dim isStarted As Boolean = False
            If CEL.IsStarted Then
                isStarted = CEL.Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp
            End If

            btnQueryCustomSessions.Enabled = isStarted
        Catch ex As Exception
            ShowError("frmCustomSessions", "EnableControls", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a seven-character mask from the bits of the working-days value, from bit 64 down to
    ''' bit 1, in the order S M T W T F S. Each bit that is not set becomes "-". For example, 62
    ''' (32+16+8+4+2) gives "-MTWTF-" and 0 gives "-------".
    ''' </summary>
    Private Function GetSessionWorkingDays(ByVal weekDay As eSessionWeekDays) As String
        Dim str As String = ""

        If (CInt(weekDay) And 64) = 64 Then
            str = str + "S"
        Else
            str = str + "-"
        End If

        If (CInt(weekDay) And 32) = 32 Then
            str = str + "M"
        Else
            str = str + "-"
        End If

        If (CInt(weekDay) And 16) = 16 Then
            str = str + "T"
        Else
            str = str + "-"
        End If

        If (CInt(weekDay) And 8) = 8 Then
            str = str + "W"
        Else
            str = str + "-"
        End If

        If (CInt(weekDay) And 4) = 4 Then
            str = str + "T"
        Else
            str = str + "-"
        End If

        If (CInt(weekDay) And 2) = 2 Then
            str = str + "F"
        Else
            str = str + "-"
        End If

        If (CInt(weekDay) And 1) = 1 Then
            str = str + "S"
        Else
            str = str + "-"
        End If

        Return str
    End Function

    ''' <summary>
    ''' DateTime values are formatted as day/month/year with 24-hour time, or time only when
    ''' withDate is False. Other types use ToString. A Nothing value makes GetType throw, and the
    ''' Catch then returns N/A.
    ''' </summary>
    Private Function GetValueAsString(ByVal val As Object, ByVal withDate As Boolean) As String
        Dim str As String = ""

        Try
            ' The comparison is made on the type's full name, so only an exact System.DateTime
            ' takes the date branch.
            If val.GetType.FullName = "System.DateTime" Then
                If withDate Then str = CDate(val).ToString("dd/MM/yyyy HH:mm") Else str = CDate(val).ToString("HH:mm")
            Else
                str = val.ToString
            End If
        Catch ex As Exception
            str = N_A
        End Try

        Return str
    End Function

End Class
