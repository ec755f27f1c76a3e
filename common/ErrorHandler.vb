''' <summary>
''' Shows the errors of the parts that call ErrorHandler in a message box, as their modErrorHandler
''' does. One file, linked into each VB project that calls it.
''' </summary>
Module ErrorHandler

    ''' <summary>
    ''' ex must not be Nothing.
    ''' </summary>
    Public Sub HandleError(ByVal modName As String, ByVal funcName As String, ByVal ex As Exception)
        MessageBox.Show("Module : " & modName & Environment.NewLine & _
                        "Function : " & funcName & Environment.NewLine & _
                        "Source : " & ex.Source & Environment.NewLine & _
                        "Status : " & ex.GetType().ToString() & Environment.NewLine & _
                        "Description : " & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' The same box for an error the API reports.
    ''' </summary>
    Public Sub HandleError(ByVal modName As String, ByVal funcName As String, ByVal quareviaError As QUAREVIA.QUAREVIAError)
        MessageBox.Show("Module : " & modName & Environment.NewLine & _
                        "Function : " & funcName & Environment.NewLine & _
                        "Status : " & quareviaError.Code & Environment.NewLine & _
                        "Description : " & quareviaError.Description, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub ShowErrorMessage(ByVal text As String, ByVal caption As String, ByVal owner As IWin32Window)
        MessageBox.Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Module
