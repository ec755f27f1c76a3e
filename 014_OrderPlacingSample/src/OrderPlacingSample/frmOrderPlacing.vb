Namespace OrderPlacingSample.OrderPlacingSample
''' <summary>
''' The sample's main form is not in the repository; this is the one member of it that frmModify
''' calls.
''' </summary>
Public Class frmOrderPlacing

    ''' <summary>
    ''' Steps the price shown in the text box one tick of the instrument: up for the scroll bar's
    ''' up arrow, down for its down arrow.
    ''' </summary>
    Public Shared Sub UpDownPrice(ByVal instrument As QUAREVIA.QUAREVIAInstrument, ByVal txtPrice As TextBox, ByVal e As ScrollEventArgs)
        Dim price As Double = instrument.FromDisplayPrice(txtPrice.Text)
        Select Case e.Type
            Case ScrollEventType.SmallDecrement, ScrollEventType.LargeDecrement
                price += instrument.GetTickSizeFor(price)
            Case ScrollEventType.SmallIncrement, ScrollEventType.LargeIncrement
                price -= instrument.GetTickSizeFor(price)
            Case Else
                Exit Sub
        End Select
        txtPrice.Text = instrument.ToDisplayPrice(price)
    End Sub

End Class
End Namespace
