' A dialog for changing the quantity, limit price and stop price of an existing order. The
' constructor gets a modify request from the order and fills only the controls whose property that
' request exposes. On OK, each entered value is compared with the order's current one, and changed
' values are written into the request. The request is sent only if something changed, and the form
' then closes either way. The scroll bars step the prices through frmOrderPlacing.UpDownPrice.
Namespace OrderPlacingSample.OrderPlacingSample
Public Class frmModify
    Private m_CEL As QUAREVIA.CQGCEL
    Private m_Order As QUAREVIA.QUAREVIAOrder
    ''' <summary>
    ''' If Properties returns Nothing for a field, that field cannot be modified. This decides which
    ''' controls are enabled and which values are written back on OK.
    ''' </summary>
    Private m_OrderModify As QUAREVIA.QUAREVIAOrderModify

    Public Sub New(ByVal cel As QUAREVIA.CQGCEL, ByVal order As QUAREVIA.QUAREVIAOrder)
        MyBase.New()

        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            Me.Text = "Modify order : " & order.GWOrderID

            'Add any initialization after the InitializeComponent() call
            m_CEL = cel
            m_Order = order
            ' This must run before the two Initialize calls, because both read Properties from
            ' m_OrderModify.
            m_OrderModify = order.PrepareModify()
            InitializePricesModify()
            InitializeQuantityModify()

        Catch ex As Exception
            ' Any setup failure is wrapped and rethrown, so the caller never receives a partly
            ' initialised form.
            Throw New TypeInitializationException("frmModify", ex)
        End Try
    End Sub

    Private Sub InitializeQuantityModify()
        ' Only the size of the quantity is shown; btnOK_Click restores the order's sign.
        nudQuantity.Value = Math.Abs(m_Order.Quantity)
        nudQuantity.Enabled = (((m_OrderModify.Properties(QUAREVIA.eOrderProperty.opQuantity)) IsNot Nothing))
    End Sub

    Private Sub InitializePricesModify()
        Dim instrument As QUAREVIA.QUAREVIAInstrument = m_Order.Instrument

        ' The prices default to "N/A" and disabled, and stay that way without an instrument or a
        ' modifiable property. btnOK_Click treats "N/A" as "leave this price alone".
        txtLimitPrice.Text = "N/A"
        txtLimitPrice.Enabled = False
        vsbLimitPrice.Enabled = False
        txtStopPrice.Text = "N/A"
        txtStopPrice.Enabled = False
        vsbStopPrice.Enabled = False

        If instrument IsNot Nothing Then
            If (((m_OrderModify.Properties(QUAREVIA.eOrderProperty.opLimitPrice)) IsNot Nothing)) Then
                ' ToDisplayPrice formats the raw price for this instrument, and btnOK_Click
                ' converts it back with FromDisplayPrice.
                txtLimitPrice.Text = instrument.ToDisplayPrice(m_Order.LimitPrice)
                txtLimitPrice.Enabled = True
                vsbLimitPrice.Enabled = True
            End If

            If (((m_OrderModify.Properties(QUAREVIA.eOrderProperty.opStopPrice)) IsNot Nothing)) Then
                txtStopPrice.Text = instrument.ToDisplayPrice(m_Order.StopPrice)
                txtStopPrice.Enabled = True
                vsbStopPrice.Enabled = True
            End If
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim modifyNeeded As Boolean = False
            Dim orderProperty As QUAREVIA.QUAREVIAOrderProperty = m_OrderModify.Properties(QUAREVIA.eOrderProperty.opQuantity)
            If (((orderProperty)) IsNot Nothing) Then
                Dim quantity As Integer = Decimal.ToInt32(nudQuantity.Value)
                ' For example, an order of -5 with 3 entered gives -3, which differs from -5 and
                ' so is written.
                quantity *= Math.Sign(m_Order.Quantity)
                If (quantity <> m_Order.Quantity) Then
                    orderProperty.Value = quantity
                    modifyNeeded = True
                End If
            End If

            orderProperty = m_OrderModify.Properties(QUAREVIA.eOrderProperty.opLimitPrice)
            If (((orderProperty)) IsNot Nothing) Then
                ' This skips the price when its field was never filled in.
                If (txtLimitPrice.Text <> "N/A") Then
                    Dim limitPrice As Double = m_Order.Instrument.FromDisplayPrice(txtLimitPrice.Text)
                    ' Only a changed price goes into the request, so an unchanged one does not by
                    ' itself trigger Modify.
                    If (limitPrice <> m_Order.LimitPrice) Then
                        orderProperty.Value = limitPrice
                        modifyNeeded = True
                    End If
                End If
            End If

            orderProperty = m_OrderModify.Properties(QUAREVIA.eOrderProperty.opStopPrice)
            If (((orderProperty)) IsNot Nothing) Then
                If (txtStopPrice.Text <> "N/A") Then
                    Dim stopPrice As Double = m_Order.Instrument.FromDisplayPrice(txtStopPrice.Text)
                    If (stopPrice <> m_Order.StopPrice) Then
                        orderProperty.Value = stopPrice
                        modifyNeeded = True
                    End If
                End If
            End If

            ' Modify is sent only when at least one property changed.
            If (modifyNeeded) Then
                m_Order.Modify(m_OrderModify)
            End If
        Catch ex As Exception
            ' A failure shows a message box, and Finally still closes the dialog, so a rejected
            ' change also dismisses it.
            ErrorHandler.ShowErrorMessage(ex.Message, "Order modification", Me)
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub vsbLimitPrice_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbLimitPrice.Scroll
        Try
            ' UpDownPrice moves the price in the text box by one step per scroll event, using the
            ' instrument's price format.
            frmOrderPlacing.UpDownPrice(m_Order.Instrument, txtLimitPrice, e)
        Catch ex As Exception
            ErrorHandler.HandleError("frmModify", "vsbLimitPrice_Scroll", ex)
        End Try
    End Sub

    Private Sub vsbStopPrice_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbStopPrice.Scroll
        Try
            frmOrderPlacing.UpDownPrice(m_Order.Instrument, txtStopPrice, e)
        Catch ex As Exception
            ErrorHandler.HandleError("frmModify", "vsbStopPrice_Scroll", ex)
        End Try
    End Sub

End Class
End Namespace
