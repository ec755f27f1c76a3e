''' <summary>
''' Shows an error dialog titled "Expression" with only an OK button, listing the given module and
''' function names and the exception's source, full type name and message, one per line.
''' </summary>
Module modErrorHandler

    Sub ShowError(modName As String, funcName As String, ex As Exception)
        MessageBox.Show("Module : " & modName & Environment.NewLine & _
                        "Function : " & funcName & Environment.NewLine & _
                        "Source : " & ex.Source & Environment.NewLine & _
                        "Status : " & ex.GetType.ToString & Environment.NewLine & _
                        "Description : " & ex.Message, "Expression", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Module
