''' <summary>
''' Shows an exception to the user in a modal TradingSystem error dialog, giving the caller-supplied
''' module and function names with the exception's source, type name and message.
''' </summary>
Module modErrorHandler


    Public Sub ShowError(ByVal modName As String, ByVal funcName As String, ByVal ex As Exception)
        ' ex must not be Nothing, since its members are read here; the call blocks until the user
        ' clicks OK.
        MessageBox.Show("Module : " & modName & Environment.NewLine & _
                        "Function : " & funcName & Environment.NewLine & _
                        "Source : " & ex.Source & Environment.NewLine & _
                        "Status : " & ex.GetType().ToString() & Environment.NewLine & _
                        "Description : " & ex.Message, _
                         "TradingSystem", _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Error)
    End Sub

End Module
