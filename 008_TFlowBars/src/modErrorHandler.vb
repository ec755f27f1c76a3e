''' <summary>
''' Reports a caught exception in a modal error box, labelled with the module and function names the
''' caller passes in.
''' </summary>
Module modErrorHandler

    Public Sub ShowError(ByVal modName As String, ByVal funcName As String, ByVal ex As Exception)
        ' Blocks until OK is clicked; Status shows the exception's full type name.
        MessageBox.Show("Module : " & modName & Environment.NewLine & "Function : " & funcName & Environment.NewLine & "Source : " & ex.Source & Environment.NewLine & "Status : " & ex.GetType().ToString() & Environment.NewLine & "Description : " & ex.Message, "TFlowBars", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Module
