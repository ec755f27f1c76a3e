' Shows a caught exception in a modal error dialog, labelled with the module and function names
' the caller passes in.
Option Explicit On
Option Strict On
Module modErrorHandler
Public Sub ShowError(modName As String, funcName As String, ex As Exception)
    ' The "Status" line holds the exception's full type name, and the dialog waits for OK before
    ' returning.
    MessageBox.Show("Module : " & modName & Environment.NewLine & _
                    "Function : " & funcName & Environment.NewLine & _
                    "Source : " & ex.Source & Environment.NewLine & _
                    "Status : " & ex.GetType.ToString & Environment.NewLine & _
                    "Description : " & ex.Message, _
                    "Condition", MessageBoxButtons.OK, MessageBoxIcon.Error)
End Sub
End Module
