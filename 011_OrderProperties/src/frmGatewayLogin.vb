''' <summary>
''' Login dialog that collects a username, a password and, when required, a one-time password,
''' shrinking the form to hide the unused one-time field and exposing what was typed through
''' read-only properties for the caller.
''' </summary>
Public Class frmGatewayLogin

    Public Sub New(ByVal otpRequired As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not otpRequired Then
            ' Both the form height and grpInfo's Y move by the one-time box's height, so the info
            ' group stays inside the shortened client area.
            Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, Me.ClientSize.Height - txtOTPassword.Height)
            grpInfo.Location = New Point(grpInfo.Location.X, grpInfo.Location.Y - txtOTPassword.Height)
        End If
        Dim sBuf As New System.Text.StringBuilder
        txtOTPassword.Visible = otpRequired
        lblOTPassword.Visible = otpRequired
        ' IIf chooses the wording: with otpRequired False the label reads "username and password".
        sBuf.AppendFormat("Please specify username{0} to log on to Gateway. Note, that in DEMO trading mode the username and password are disregarded.", IIf(otpRequired, ", password and OneTime password", " and password"))
        Me.lblInfo.Text = sBuf.ToString
    End Sub


    ReadOnly Property Username() As String
        Get
            Return txtUsername.Text
        End Get
    End Property

    ReadOnly Property Password() As String
        Get
            Return txtPassword.Text
        End Get
    End Property

    ReadOnly Property OTPassword() As String
        Get
            ' The box's text is returned even when the box is hidden.
            Return txtOTPassword.Text
        End Get
    End Property

End Class
