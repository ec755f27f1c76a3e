''' <summary>
''' Shows a caught exception in a modal error box titled Ticks, listing the caller's module and
''' function names as passed in, plus the exception's source, type name and message.
''' </summary>
Module modErrorHandler

  Public Sub ShowError(ByVal modName As String, ByVal funcName As String, ByVal ex As Exception)
    System.Windows.Forms.MessageBox.Show("Module : " & modName & Environment.NewLine & _
                                         "Function : " & funcName & Environment.NewLine & _
                                         "Source : " & ex.Source & Environment.NewLine & _
                                         "Status : " & ex.GetType.ToString & Environment.NewLine & _
                                         "Description : " & ex.Message, _
                                         "Ticks", MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub
End Module
