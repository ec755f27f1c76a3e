' A dialog where the user picks instrument types with check boxes, then asks the shared CQGCEL
' object for one commodity's instruments of those types, optionally only tradable ones. Every
' check box change goes through ReCheck. ReCheck rebuilds the m_InstrumentType bit mask from the
' boxes and writes it back to them, so the composite boxes and the request button match the
' individual ones. The Get Resolution button sends the request and closes the form. The tradable
' box is usable only while the gateway connection is up, set at load and tracked through the
' connection event.
Imports QUAREVIA
Public Class frmCIT
    ''' <summary>
    ''' Declared WithEvents so m_CEL_GWConnectionStatusChanged receives gateway status changes; set
    ''' in the constructor and cleared when the form closes.
    ''' </summary>
    Private WithEvents m_CEL As QUAREVIA.CQGCEL
    ''' <summary>
    ''' The CEL object must not be Nothing, because the Load handler reads m_CEL.Environment and the
    ''' button calls into it; a failure there goes to ErrorHandler instead of surfacing.
    ''' </summary>
    Sub New(ByVal cel As QUAREVIA.CQGCEL, ByVal commodity As String)
        m_CEL = cel
        m_Commodity = commodity
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Bit mask of the selected types, built by Or-ing one flag per checked box; it is itNone when
    ''' nothing is selected.
    ''' </summary>
    Private m_InstrumentType As eInstrumentType
    Private m_Commodity As String

    ''' <summary>
    ''' All boxes start cleared. A Checked assignment raises CheckedChanged only when the value
    ''' changes, so ReCheck is called explicitly to set the mask to itNone and disable Get
    ''' Resolution.
    ''' </summary>
    Private Sub frmCIT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.chkAll.Checked = False
            Me.chkAllOptions.Checked = False
            Me.chkCallOptions.Checked = False
            Me.chkFutures.Checked = False
            Me.chkPutOptions.Checked = False
            Me.chkStocks.Checked = False
            Me.chkTreasuries.Checked = False
            Me.chkOther.Checked = False
            ReCheck()
            Me.chkTradable.Checked = False
            ' Reflects the connection state only at load time; later changes arrive through
            ' m_CEL_GWConnectionStatusChanged.
            Me.chkTradable.Enabled = (Me.m_CEL.Environment.GWConnectionStatus = eConnectionStatus.csConnectionUp)
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "frmCIT_Load", ex)
        End Try
    End Sub
    Private Sub frmCIT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Releasing the shared object also detaches the WithEvents handler.
            m_CEL = Nothing
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "frmCIT_FormClosed", ex)
        End Try
    End Sub
    Private Sub btnGetResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetResolution.Click
        Try
            ' The mask is never itNone here, since ReCheck disables the button in that case. Close
            ' runs only if the request does not throw, and it triggers FormClosed, which releases
            ' m_CEL.
            Me.m_CEL.RequestCommodityInstruments(m_Commodity, Me.m_InstrumentType, Me.chkTradable.Checked)
            Me.Close()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "btnGetResolution_Click", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each single-type box only needs ReCheck; the composite boxes and the button follow from the
    ''' rebuilt mask.
    ''' </summary>
    Private Sub chkFutures_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFutures.CheckedChanged
        Try
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkFutures_CheckedChanged", ex)
        End Try
    End Sub
    Private Sub chkStocks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStocks.CheckedChanged
        Try
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkStocks_CheckedChanged", ex)
        End Try
    End Sub
    Private Sub chkTreasuries_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTreasuries.CheckedChanged
        Try
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkTreasuries_CheckedChanged", ex)
        End Try
    End Sub
    Private Sub chkPutOptions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPutOptions.CheckedChanged
        Try
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkPutOptions_CheckedChanged", ex)
        End Try
    End Sub
    Private Sub chkCallOptions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCallOptions.CheckedChanged
        Try
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkCallOptions_CheckedChanged", ex)
        End Try
    End Sub
   
    ''' <summary>
    ''' Checking this box checks both option boxes. Unchecking does nothing here, because ReCheck
    ''' disables the box while it is checked; it clears only when a put or call box is cleared.
    ''' </summary>
    Private Sub chkAllOptions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllOptions.CheckedChanged
        Try
            If Me.chkAllOptions.Checked = True Then
                Me.chkPutOptions.Checked = True
                Me.chkCallOptions.Checked = True
            End If
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkAllOptions_CheckedChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as chkAllOptions: checking selects every type, including both options through
    ''' chkAllOptions, and the box clears only when a single type is cleared.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If Me.chkAll.Checked = True Then
                Me.chkAllOptions.Checked = True
                Me.chkFutures.Checked = True
                Me.chkStocks.Checked = True
                Me.chkTreasuries.Checked = True
                Me.chkOther.Checked = True
            End If
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkAll_CheckedChanged", ex)
        End Try
    End Sub
    Private Sub chkOther_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOther.CheckedChanged
        Try
            Me.ReCheck()
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "chkOther_CheckedChanged", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Setting Checked below raises CheckedChanged again and re-enters ReCheck. This settles once
    ''' the boxes match the mask, because unchanged values raise no event. Example: put and call
    ''' checked gives Put|Call, so chkAllOptions is checked and disabled; clearing put gives Call,
    ''' so chkAllOptions is cleared and re-enabled.
    ''' </summary>
    Private Sub ReCheck()
        Try
            Me.m_InstrumentType = eInstrumentType.itNone
            If Me.chkPutOptions.Checked = True Then
                Me.m_InstrumentType = Me.m_InstrumentType Or eInstrumentType.itPutOption
            End If
            If Me.chkCallOptions.Checked = True Then
                Me.m_InstrumentType = Me.m_InstrumentType Or eInstrumentType.itCallOption
            End If

            If Me.chkFutures.Checked = True Then
                Me.m_InstrumentType = Me.m_InstrumentType Or eInstrumentType.itFuture
            End If
            If Me.chkStocks.Checked = True Then
                Me.m_InstrumentType = Me.m_InstrumentType Or eInstrumentType.itStock
            End If
            If Me.chkTreasuries.Checked = True Then
                Me.m_InstrumentType = Me.m_InstrumentType Or eInstrumentType.itTreasury
            End If
            If chkOther.Checked = True Then
                Me.m_InstrumentType = Me.m_InstrumentType Or eInstrumentType.itOther
            End If
            Me.chkPutOptions.Checked = (Me.m_InstrumentType And eInstrumentType.itPutOption) = eInstrumentType.itPutOption
            Me.chkCallOptions.Checked = (Me.m_InstrumentType And eInstrumentType.itCallOption) = eInstrumentType.itCallOption
            Me.chkAllOptions.Checked = (Me.m_InstrumentType And (eInstrumentType.itPutOption Or eInstrumentType.itCallOption)) = (eInstrumentType.itPutOption Or eInstrumentType.itCallOption)
            ' Disabled while checked, so the user clears it by clearing one of its member boxes.
            Me.chkAllOptions.Enabled = Not Me.chkAllOptions.Checked
            Me.chkFutures.Checked = (Me.m_InstrumentType And eInstrumentType.itFuture) = eInstrumentType.itFuture
            Me.chkStocks.Checked = (Me.m_InstrumentType And eInstrumentType.itStock) = eInstrumentType.itStock
            Me.chkTreasuries.Checked = (Me.m_InstrumentType And eInstrumentType.itTreasury) = eInstrumentType.itTreasury
            Me.chkOther.Checked = (m_InstrumentType And eInstrumentType.itOther) = eInstrumentType.itOther
            ' Checked only when all six type flags are present in the mask; any missing type
            ' clears it and re-enables it on the next line.
            Me.chkAll.Checked = (Me.m_InstrumentType And (eInstrumentType.itFuture Or eInstrumentType.itOther Or eInstrumentType.itPutOption Or eInstrumentType.itCallOption Or eInstrumentType.itStock Or eInstrumentType.itTreasury)) = _
                                     (eInstrumentType.itFuture Or eInstrumentType.itOther Or eInstrumentType.itPutOption Or eInstrumentType.itCallOption Or eInstrumentType.itStock Or eInstrumentType.itTreasury)
            Me.chkAll.Enabled = Not Me.chkAll.Checked
            ' Prevents a request with an empty type filter.
            Me.btnGetResolution.Enabled = Me.m_InstrumentType <> eInstrumentType.itNone
        Catch ex As System.Exception
            ErrorHandler.HandleError("frmCIT", "ReCheck", ex)
        End Try
    End Sub
    ''' <summary>
    ''' When the connection drops, the box is also cleared, so a later request never carries a
    ''' tradable flag the user can no longer change.
    ''' </summary>
    Private Sub m_CEL_GWConnectionStatusChanged(ByVal newStatus As eConnectionStatus) Handles m_CEL.GWConnectionStatusChanged
        If newStatus = eConnectionStatus.csConnectionUp Then
            Me.chkTradable.Enabled = True
        Else
            Me.chkTradable.Enabled = False
            Me.chkTradable.Checked = False
        End If
    End Sub
End Class
