''' <summary>
''' Does the part of the missing main form that frmModify needs: starts the engine, waits for the
''' account, resolves an instrument, places a working limit order and opens frmModify on it. Each
''' change of the order is written out. The engine is shut down when the program ends.
''' </summary>
Module Example
    Private WithEvents m_CEL As CQGCEL
    Private m_Account As QUAREVIAAccount
    Private m_Opened As Boolean

    Sub Main()
        m_CEL = New CQGCEL
        m_CEL.Startup()
        m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslAccountUpdatesAndOrders
        Application.Run()
        m_CEL.Shutdown()
    End Sub

    Private Sub m_CEL_AccountChanged(ByVal change As eAccountChangeType, ByVal account As QUAREVIAAccount, ByVal position As QUAREVIAPosition) Handles m_CEL.AccountChanged
        m_Account = account
        Dim request As QUAREVIAInstrumentSubscriptionRequest = m_CEL.CreateInstrumentRequest()
        request.Symbol = "EP"
        m_CEL.SubscribeNewInstrument(request)
    End Sub

    Private Sub m_CEL_InstrumentResolved(ByVal symbol As String, ByVal instrument As QUAREVIAInstrument, ByVal err As QUAREVIAError) Handles m_CEL.InstrumentResolved
        m_CEL.CreateOrder(eOrderType.otLimit, instrument, m_Account, 2, eOrderSide.osdBuy, 6800, 0, "").Place()
    End Sub

    Private Sub m_CEL_OrderChanged(ByVal change As eChangeType, ByVal order As QUAREVIAOrder, ByVal old As QUAREVIAOrderProperties, ByVal fill As QUAREVIAFill, ByVal err As QUAREVIAError) Handles m_CEL.OrderChanged
        Console.WriteLine("{0} {1}: {2} at {3}", order.GWOrderID, order.GWStatus, order.Quantity, order.Instrument.ToDisplayPrice(order.LimitPrice))
        If m_Opened OrElse order.GWStatus <> eOrderStatus.osPending Then Exit Sub
        m_Opened = True
        Using dialog As New frmModify(m_CEL, order)
            dialog.ShowDialog()
        End Using
        ' Ends after the engine's answer to a modify, which is already on its way.
        Threading.SynchronizationContext.Current.Post(Sub(s) Application.Exit(), Nothing)
    End Sub

End Module
