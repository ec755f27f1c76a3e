' Opens the modify-order dialog on an order that is already placed and pending, then checks what
' the dialog shows, what its OK sends, and that Cancel or an unchanged OK sends nothing. Open
' builds the engine inside the factory passed to Start, so the synchronization context is in place
' before the engine starts. It places the order and waits for pending before hooking OrderChanged,
' so m_Changes records only changes made through the dialog. Dispose shuts the engine down before
' closing the form.
Imports System.Collections.Generic
Imports System.Reflection
Imports OrderPlacingSample.OrderPlacingSample
Imports QUAREVIA

Public Class OrderPlacingSampleTests
    Implements IDisposable

    Private m_Form As frmModify
    Private m_Order As QUAREVIAOrder
    Private ReadOnly m_Changes As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        EngineOf(m_Form).Shutdown()
        m_Form.Close()
        m_Form.Dispose()
    End Sub

    ''' <summary>Opens frmModify on a working order of EP, as the main form would.</summary>
    Private Sub Open(type As eOrderType, quantity As Integer, limit As Double, stopPrice As Double)
        m_Form = Start(Function()
                           Dim cel As New CQGCELClass()
                           cel.Startup()
                           cel.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslAccountUpdatesAndOrders
                           ' The side is left undefined, so the signed quantity carries it: -2 is
                           ' shown in the dialog as a size of 2.
                           m_Order = cel.CreateOrder(type, cel.Subscribe("EP"), cel.Accounts(100101), quantity, eOrderSide.osdUndefined, limit, stopPrice, "")
                           m_Order.Place()
                           Assert.True(PumpUntil(Function() m_Order.GWStatus = eOrderStatus.osPending))
                           AddHandler cel.OrderChanged, Sub(c, o, old, f, e) m_Changes.Add(o.GWStatus.ToString())
                           Return New frmModify(cel, m_Order)
                       End Function)
    End Sub

    ''' <summary>A click on the scroll bar's arrow: SmallDecrement is the up arrow.</summary>
    Private Sub Scroll(bar As String, type As ScrollEventType)
        Dim sb As ScrollBar = Ctl(Of ScrollBar)(m_Form, bar)
        ' OnScroll is protected; raising it with the bar's current value mimics an arrow click
        ' without moving the bar first.
        GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sb, {New ScrollEventArgs(type, sb.Value)})
    End Sub

    <Fact>
    Public Sub Open_ShowsTheOrderWithOnlyWhatItsTypeLetsChange()
        Open(eOrderType.otStop, -2, 0, 6900.5)
        Assert.Equal("Modify order : " & m_Order.GWOrderID, m_Form.Text)
        Assert.Equal({"N/A", "False", "False"}, {Ctl(Of TextBox)(m_Form, "txtLimitPrice").Text, Ctl(Of TextBox)(m_Form, "txtLimitPrice").Enabled.ToString(), Ctl(Of ScrollBar)(m_Form, "vsbLimitPrice").Enabled.ToString()})
        Assert.Equal({"6900.50", "True", "True"}, {Ctl(Of TextBox)(m_Form, "txtStopPrice").Text, Ctl(Of TextBox)(m_Form, "txtStopPrice").Enabled.ToString(), Ctl(Of ScrollBar)(m_Form, "vsbStopPrice").Enabled.ToString()})
        Assert.Equal(2D, Ctl(Of NumericUpDown)(m_Form, "nudQuantity").Value)
    End Sub

    <Fact>
    Public Sub OK_SendsTheChangesAndOrderChangedShowsThem()
        Open(eOrderType.otLimit, -2, 6800, 0)
        ' SmallDecrement is the up arrow, so the two decrements raise the price by two steps and
        ' the one increment lowers it by one; 6800 becoming 6800.25 shows a step of 0.25.
        Scroll("vsbLimitPrice", ScrollEventType.SmallDecrement)
        Scroll("vsbLimitPrice", ScrollEventType.SmallDecrement)
        Scroll("vsbLimitPrice", ScrollEventType.SmallIncrement)
        Assert.Equal("6800.25", Ctl(Of TextBox)(m_Form, "txtLimitPrice").Text)
        Ctl(Of NumericUpDown)(m_Form, "nudQuantity").Value = 3
        Click(m_Form, "btnOK")
        Assert.True(PumpUntil(Function() m_Changes.Count > 0))
        Assert.Equal({"osPending"}, m_Changes)
        ' The quantity keeps the order's sign: entering 3 on an order of -2 gives -3.
        Assert.Equal(New Object() {-3, 6800.25}, New Object() {m_Order.Quantity, m_Order.LimitPrice})
        Assert.False(m_Form.Visible)
        Assert.Empty(Unexpected)
    End Sub

    <Fact>
    Public Sub OK_WithNothingChanged_AndCancel_SendNothing()
        Open(eOrderType.otStopLimit, 1, 6800, 6810)
        Click(m_Form, "btnOK")
        Assert.False(m_Form.Visible)
        ' The first engine is shut down here because Open replaces m_Form, and Dispose shuts down
        ' only the engine of the last form.
        EngineOf(m_Form).Shutdown()
        Open(eOrderType.otLimit, 1, 6800, 0)
        Scroll("vsbLimitPrice", ScrollEventType.SmallDecrement)
        Click(m_Form, "btnCancel")
        Pump(300)
        Assert.Empty(m_Changes)
        ' m_Changes stays empty across both forms, and the limit price is unchanged, so neither an
        ' unchanged OK nor a Cancel sends anything.
        Assert.Equal(6800.0, m_Order.LimitPrice)
    End Sub

End Class
