''' <summary>
''' Shows a caught exception in a CustomSessions error box, naming the module and function the
''' caller passes in.
''' </summary>
Module modErrorHandler
	Public Sub ShowError(modName As String, funcName As String, ex As Exception)
		' Status shows the exception's runtime type name, and Description shows its message.
		MessageBox.Show("Module : " + modName + Environment.NewLine + "Function : " + funcName + Environment.NewLine + "Source : " + ex.Source + Environment.NewLine + "Status : " + ex.[GetType]().ToString() + Environment.NewLine + "Description : " + ex.Message, "CustomSessions", MessageBoxButtons.OK, _
		MessageBoxIcon.Error)
	End Sub
End Module
