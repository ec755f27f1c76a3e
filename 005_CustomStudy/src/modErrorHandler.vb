' Shows a caught exception in a modal error dialog titled CustomStudy, listing the caller-supplied
' module and function names with the exception's source, type and message.
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Environment
Module modErrorHandler
    Public Sub ShowError(ByVal modName As String, ByVal funcName As String, ByVal ex As Exception)

        ' Blocks until OK is clicked; NewLine comes from the imported System.Environment.
        MessageBox.Show("Module : " + modName + NewLine & _
                                  "Function : " + funcName + NewLine & _
                                  "Source : " + ex.Source + NewLine & _
                                  "Status : " + ex.GetType.ToString + NewLine & _
                                  "Description : " + ex.Message _
                                  , "CustomStudy", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub
End Module
