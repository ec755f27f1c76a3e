''' <summary>
''' Edits a ticks request object in a dialog, using LineTime as the reference point for default date
''' ranges. Both write-only properties must be set before the form loads. On load, the tick filter
''' combo is filled and the request's symbol, type, sessions filter and tick filter are copied into
''' the controls. RequestTypeChanged then enables and presets the date pickers. OK writes the
''' controls back into that same request object and closes with DialogResult.OK, while Cancel closes
''' without touching it.
''' </summary>
Public Class frmTicksRequestSettings

  Private m_TicksRequest As QUAREVIA.QUAREVIATicksRequest
  Private m_LineTime As Date
  ''' <summary>
  ''' The request type comes from whichever radio button is checked, with current-notify as the
  ''' fallback when none of the first three is.
  ''' </summary>
  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    Try
      Dim rType As QUAREVIA.eTicksRequestType
      If optTimeRange.Checked Then
        rType = QUAREVIA.eTicksRequestType.tsrTimeRange
      ElseIf optSinceTime.Checked Then
        rType = QUAREVIA.eTicksRequestType.tsrSinceTime
      ElseIf optSinceTimeNotify.Checked Then
        rType = QUAREVIA.eTicksRequestType.tsrSinceTimeNotify
      Else
        rType = QUAREVIA.eTicksRequestType.tsrCurrentNotify
      End If
      With m_TicksRequest
        .Type = rType
        .Symbol = txtSymbol.Text
        ' Only the time-range type sets RangeEnd, and current-notify leaves RangeStart alone, so
        ' fields not used by the chosen type keep their previous values.
        If rType = QUAREVIA.eTicksRequestType.tsrTimeRange Then .RangeEnd = dtpEndRange.Value
        If rType <> QUAREVIA.eTicksRequestType.tsrCurrentNotify Then .RangeStart = dtpStartRange.Value
        ' CInt throws on non-numeric text; the catch then reports it and the dialog stays open
        ' without an OK result.
        .SessionsFilter = CInt(txtSessionsFilter.Text)
        ' The selected item is one of the enum values added by InitTickFilter, boxed, so the
        ' conversion goes through Integer back to the enum.
        .TickFilter = CType(CInt(cmbTicksFilter.SelectedItem), QUAREVIA.eTickFilter)
      End With
      DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
    Catch ex As Exception
      ShowError("frmTicksRequestSettings", "btnOK_Click", ex)
    End Try
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.Close()
  End Sub

  Private Sub frmRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Try
      InitTickFilter()
      txtSymbol.Text = m_TicksRequest.Symbol
      Select Case m_TicksRequest.Type
        Case QUAREVIA.eTicksRequestType.tsrTimeRange
          optTimeRange.Checked = True
        Case QUAREVIA.eTicksRequestType.tsrSinceTime
          optSinceTime.Checked = True
        Case QUAREVIA.eTicksRequestType.tsrSinceTimeNotify
          optSinceTimeNotify.Checked = True
        Case Else
          optCurrentNotify.Checked = True
      End Select
      txtSessionsFilter.Text = m_TicksRequest.SessionsFilter.ToString
      cmbTicksFilter.SelectedItem = m_TicksRequest.TickFilter
      ' Presets the pickers from LineTime, so the request's stored RangeStart and RangeEnd are
      ' never shown in the dialog.
      RequestTypeChanged()
    Catch ex As Exception
      ShowError("frmTicksRequestSettings", "frmRequest_Load", ex)
    End Try
  End Sub

  Private Sub InitTickFilter()
    Try
      With cmbTicksFilter.Items
        .Clear()
        .Add(QUAREVIA.eTickFilter.tfNone)
        .Add(QUAREVIA.eTickFilter.tfBid)
        .Add(QUAREVIA.eTickFilter.tfBidLanNy)
        .Add(QUAREVIA.eTickFilter.tfAsk)
        .Add(QUAREVIA.eTickFilter.tfAskLanNy)
        .Add(QUAREVIA.eTickFilter.tfTrade)
        .Add(QUAREVIA.eTickFilter.tfTradeOffEx)
        .Add(QUAREVIA.eTickFilter.tfTradeOnEx)
      End With
    Catch ex As Exception
      ShowError("frmTicksRequestSettings", "InitTickFilter", ex)
    End Try
  End Sub

  ''' <summary>
  ''' One handler serves all four radio buttons, so switching type runs it for both the unchecked
  ''' and the newly checked button, with the same outcome each time.
  ''' </summary>
  Private Sub RequestTypeCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTimeRange.CheckedChanged, optSinceTime.CheckedChanged, optSinceTimeNotify.CheckedChanged, optCurrentNotify.CheckedChanged
    Try
      RequestTypeChanged()
    Catch ex As Exception
      ShowError("frmTicksRequestSettings", "RequestTypeCheckedChanged", ex)
    End Try
  End Sub

  Private Sub RequestTypeChanged()
    Try
      ' Without a request there is nothing to preset, so a change event arriving before
      ' TicksRequest is set does nothing.
      If m_TicksRequest Is Nothing Then Exit Sub
      dtpStartRange.Enabled = Not optCurrentNotify.Checked
      dtpEndRange.Enabled = optTimeRange.Checked

      If dtpStartRange.Enabled Then
        ' The start defaults to one hour before LineTime; for example, a line time of 14:30 gives
        ' 13:30.
        dtpStartRange.Value = DateAdd("h", -1, m_LineTime)
      Else
        ' Disabled pickers are given a fixed placeholder text instead of a meaningful date.
        dtpStartRange.Text = "01/01/1900 00:00"
      End If
      If dtpEndRange.Enabled Then
        ' The end defaults to LineTime itself, which together with the start gives a one-hour
        ' window.
        dtpEndRange.Value = m_LineTime
      Else
        dtpEndRange.Text = "01/01/1900 00:00"
      End If
    Catch ex As Exception
      ShowError("frmTicksRequestSettings", "RequestTypeChanged", ex)
    End Try
  End Sub
  Public WriteOnly Property TicksRequest() As QUAREVIA.QUAREVIATicksRequest
    Set(Value As QUAREVIA.QUAREVIATicksRequest)
      m_TicksRequest = Value
    End Set
  End Property
  Public WriteOnly Property LineTime() As Date
    Set(Value As Date)
      m_LineTime = Value
    End Set
  End Property
End Class
