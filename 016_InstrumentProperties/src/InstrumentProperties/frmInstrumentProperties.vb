' A Windows form that subscribes to market instruments by symbol through a CQGCEL object, keeps
' the resolved instruments in a list box, and shows the selected one's properties, quotes, depth
' of market and sessions in four mini grids. Load creates and starts the CEL object, then builds
' the grids. Subscribe or Enter sends a request, and CEL_InstrumentResolved receives the answer,
' adding the instrument to the list and selecting it. Selecting a list item sets
' m_InstrumentFullName and fills every panel, and the CEL change events redraw panels only for
' that name. The subscription check boxes are compared with the selected instrument's levels to
' enable Apply, which removes the instrument and subscribes it again.
Imports System.ComponentModel
Imports QUAREVIA

Namespace InstrumentProperties
Public Class frmInstrumentProperties
    ''' <summary>
    ''' Written wherever an item exists but fails its validity test. Cells left blank instead mean
    ''' nothing was written, as for DOM levels past the end of the book.
    ''' </summary>
    Private Const N_A As String = "N/A"
    'Files needed:
    'QUAREVIAMiniGrid.vb

    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the message loop on the form's Visual Basic default instance, so the constructor
        ' and the Load handler both run from here.
        Application.Run(frmInstrumentProperties)
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive its connection, resolve, change,
    ''' DOM and error events. It stays Nothing until Load assigns it, which is why
    ''' OnDataSubscriptionOptionsOrBBATypeChange tests it first.
    ''' </summary>
    Private WithEvents m_CEL As CQGCEL

    'this minigrid contains property name and property value
    Private m_PropertiesGrid As QUAREVIAMiniGrid
    'this minigrid contains quotes name, value, volume
    Private m_QuotesGrid As QUAREVIAMiniGrid
    'this minigrid contains indication of DOM
    Private m_DOMGrid As QUAREVIAMiniGrid
    'this minigrid contains indication of Sessions
    Private m_SessionsGrid As QUAREVIAMiniGrid
    ''' <summary>
    ''' Full name of the instrument selected in lstInstruments, or Nothing when none is. The CEL
    ''' event handlers compare against it before redrawing, and ClearAll resets it on every list
    ''' refresh.
    ''' </summary>
    Private m_InstrumentFullName As String

    'hash table, whose keys eInstrumentProperties, values - DataHolder struct
    'defines the content and position of the rows in m_PropertiesGrid. 
    Private m_PropTypeToData As Hashtable
    'hash table, whose keys eQuoteType, values - DataHolder struct
    'defines the content and position of the rows in m_QuotesGrid. 
    Private m_QuoteTypeToData As Hashtable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters here. The status handler runs first, while m_CEL is still Nothing, to put the
    ''' symbol box and Subscribe button into the disconnected state. The grids are built only after
    ''' Startup, and every Display method dereferences the grid fields, so these must exist before
    ''' any panel is drawn.
    ''' </summary>
    Private Sub frmInstrumentProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CEL_DataConnectionStatusChanged(eConnectionStatus.csConnectionDown)
            m_CEL = New QUAREVIA.CQGCEL()
            m_CEL.APIConfiguration.CollectionsThrowException = False
            m_CEL.APIConfiguration.ReadyStatusCheck = eReadyStatusCheck.rscOff
            m_CEL.APIConfiguration.TimeZoneCode = eTimeZone.tzUST
            m_CEL.APIConfiguration.NewInstrumentMode = True
            m_CEL.APIConfiguration.GatewayEnabled = False
            ' Once started, OnDataSubscriptionOptionsOrBBATypeChange passes its IsStarted test and
            ' can start enabling Apply.
            m_CEL.Startup()

            InitPropertyFields()
            InitQuoteFields()
            InitDOMFields()

            InitSessionsFields()

        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "frmInstrumentProperties_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the counter's value on entry and then advances it, so consecutive calls hand out
    ''' rows 0, 1, 2 and so on. With nextRow at 0, the call returns 0 and leaves nextRow at 1.
    ''' </summary>
    Private Function PostIncr(ByRef value_ As Integer) As Integer
        PostIncr = value_
        value_ = value_ + 1
    End Function

    'This type holds the data for the row in both m_PropreyGrid and m_QuotesGrid.
    Public Structure DataHolder
        Sub New(ByVal rowNumber As Integer, ByVal rowName As String)
            Me.Row = rowNumber
            Me.Name = rowName
        End Sub
        'Row in the minigrid for the data
        Public Row As Integer
        'Name of the row
        Public Name As String
    End Structure

    ''' <summary>
    ''' Maps each displayed property to a grid row and label in the order the Add calls appear,
    ''' giving rows 0 to 32 for the 33 entries. A Hashtable enumerates in no fixed order, so the
    ''' grids rely on the stored Row. Add throws on a duplicate key, so each property may appear
    ''' only once.
    ''' </summary>
    Private Sub InitPropertiesTable()
        'Properties table
        m_PropTypeToData = New Hashtable()
        Dim nextRow As Integer = 0
        m_PropTypeToData.Add(eInstrumentProperty.ipFullName, New DataHolder(PostIncr(nextRow), "FullName"))
        m_PropTypeToData.Add(eInstrumentProperty.ipDescription, New DataHolder(PostIncr(nextRow), "Description"))
        m_PropTypeToData.Add(eInstrumentProperty.ipInstrumentID, New DataHolder(PostIncr(nextRow), "InstrumentID"))
        m_PropTypeToData.Add(eInstrumentProperty.ipCurrency, New DataHolder(PostIncr(nextRow), "Currency"))
        m_PropTypeToData.Add(eInstrumentProperty.ipExpirationDate, New DataHolder(PostIncr(nextRow), "ExpirationDate"))
        m_PropTypeToData.Add(eInstrumentProperty.ipFirstNoticeDate, New DataHolder(PostIncr(nextRow), "FirstNoticeDate"))
        m_PropTypeToData.Add(eInstrumentProperty.ipInitialMargin, New DataHolder(PostIncr(nextRow), "InitialMargin"))
        m_PropTypeToData.Add(eInstrumentProperty.ipMaintenanceMargin, New DataHolder(PostIncr(nextRow), "MaintenanceMargin"))
        m_PropTypeToData.Add(eInstrumentProperty.ipSessionMask, New DataHolder(PostIncr(nextRow), "SessionMask"))
        m_PropTypeToData.Add(eInstrumentProperty.ipCommodity, New DataHolder(PostIncr(nextRow), "Commodity"))
        m_PropTypeToData.Add(eInstrumentProperty.ipCountry, New DataHolder(PostIncr(nextRow), "Country"))
        m_PropTypeToData.Add(eInstrumentProperty.ipMonthChar, New DataHolder(PostIncr(nextRow), "MonthChar"))
        m_PropTypeToData.Add(eInstrumentProperty.ipMonth, New DataHolder(PostIncr(nextRow), "Month"))
        m_PropTypeToData.Add(eInstrumentProperty.ipStrike, New DataHolder(PostIncr(nextRow), "Strike"))
        m_PropTypeToData.Add(eInstrumentProperty.ipInstrumentType, New DataHolder(PostIncr(nextRow), "InstrumentType"))
        m_PropTypeToData.Add(eInstrumentProperty.ipYear, New DataHolder(PostIncr(nextRow), "Year"))
        m_PropTypeToData.Add(eInstrumentProperty.ipYearString, New DataHolder(PostIncr(nextRow), "YearString"))
        m_PropTypeToData.Add(eInstrumentProperty.ipTickSize, New DataHolder(PostIncr(nextRow), "TickSize"))
        m_PropTypeToData.Add(eInstrumentProperty.ipSessionNumber, New DataHolder(PostIncr(nextRow), "SessionNumber"))
        m_PropTypeToData.Add(eInstrumentProperty.ipNetChange, New DataHolder(PostIncr(nextRow), "NetChange"))
        m_PropTypeToData.Add(eInstrumentProperty.ipDTE, New DataHolder(PostIncr(nextRow), "DTE"))
        m_PropTypeToData.Add(eInstrumentProperty.ipYCOI, New DataHolder(PostIncr(nextRow), "YCOI"))
        m_PropTypeToData.Add(eInstrumentProperty.ipIsDownTick, New DataHolder(PostIncr(nextRow), "IsDownTick"))
        m_PropTypeToData.Add(eInstrumentProperty.ipIsUpTick, New DataHolder(PostIncr(nextRow), "IsUpTick"))
        m_PropTypeToData.Add(eInstrumentProperty.ipIsFastMarket, New DataHolder(PostIncr(nextRow), "IsFastMarket"))

        ' Rows continue from 25 here, because the blank line above does not reset the counter.
        m_PropTypeToData.Add(eInstrumentProperty.ipTodayCTotalVolume, New DataHolder(PostIncr(nextRow), "TodayCTotalVolume"))
        m_PropTypeToData.Add(eInstrumentProperty.ipPreferredSessionName, New DataHolder(PostIncr(nextRow), "PreferredSessionName"))
        m_PropTypeToData.Add(eInstrumentProperty.ipDelayTime, New DataHolder(PostIncr(nextRow), "DelayTime"))
        m_PropTypeToData.Add(eInstrumentProperty.ipExchangeAbbreviation, New DataHolder(PostIncr(nextRow), "ExchangeAbbreviation"))
        m_PropTypeToData.Add(eInstrumentProperty.ipLeadingContractName, New DataHolder(PostIncr(nextRow), "LeadingContractName"))
        m_PropTypeToData.Add(eInstrumentProperty.ipYesterdayCTotalVolume, New DataHolder(PostIncr(nextRow), "YesterdayCTotalVolume"))
        m_PropTypeToData.Add(eInstrumentProperty.ipWorkupSymbol, New DataHolder(PostIncr(nextRow), "Workup"))
        ' The last row is 32, one less than m_PropTypeToData.Count, which InitPropertyFields uses
        ' as the grid's row count.
        m_PropTypeToData.Add(eInstrumentProperty.ipFutureStyleOption, New DataHolder(PostIncr(nextRow), "Future Style Option"))
    End Sub

    ''' <summary>
    ''' Same scheme for quotes: 17 entries in rows 0 to 16. InitQuoteFields sizes the grid with a
    ''' literal 17, so a new quote type needs that number raised too, or its row falls outside the
    ''' grid.
    ''' </summary>
    Private Sub InitQuotesTable()
        m_QuoteTypeToData = New Hashtable()
        Dim nextRow As Integer = 0
        m_QuoteTypeToData.Add(eQuoteType.qtAsk, New DataHolder(PostIncr(nextRow), "Ask"))
        m_QuoteTypeToData.Add(eQuoteType.qtBid, New DataHolder(PostIncr(nextRow), "Bid"))
        m_QuoteTypeToData.Add(eQuoteType.qtTrade, New DataHolder(PostIncr(nextRow), "Trade"))
        m_QuoteTypeToData.Add(eQuoteType.qtCohUndAsk, New DataHolder(PostIncr(nextRow), "CohUndAsk"))
        m_QuoteTypeToData.Add(eQuoteType.qtCohUndBid, New DataHolder(PostIncr(nextRow), "CohUndBid"))
        m_QuoteTypeToData.Add(eQuoteType.qtImpliedAsk, New DataHolder(PostIncr(nextRow), "ImpliedAsk"))
        m_QuoteTypeToData.Add(eQuoteType.qtImpliedBid, New DataHolder(PostIncr(nextRow), "ImpliedBid"))
        m_QuoteTypeToData.Add(eQuoteType.qtOutrightAsk, New DataHolder(PostIncr(nextRow), "OutrightAsk"))
        m_QuoteTypeToData.Add(eQuoteType.qtOutrightBid, New DataHolder(PostIncr(nextRow), "OutrightBid"))
        m_QuoteTypeToData.Add(eQuoteType.qtDayOpen, New DataHolder(PostIncr(nextRow), "DayOpen"))
        m_QuoteTypeToData.Add(eQuoteType.qtDayHigh, New DataHolder(PostIncr(nextRow), "DayHigh"))
        m_QuoteTypeToData.Add(eQuoteType.qtDayLow, New DataHolder(PostIncr(nextRow), "DayLow"))
        m_QuoteTypeToData.Add(eQuoteType.qtIndicativeOpen, New DataHolder(PostIncr(nextRow), "IndicativeOpen"))
        m_QuoteTypeToData.Add(eQuoteType.qtSettlement, New DataHolder(PostIncr(nextRow), "Settlement"))
        m_QuoteTypeToData.Add(eQuoteType.qtYesterdaySettlement, New DataHolder(PostIncr(nextRow), "YesterdaySettlement"))
        m_QuoteTypeToData.Add(eQuoteType.qtMarker, New DataHolder(PostIncr(nextRow), "Marker"))
        m_QuoteTypeToData.Add(eQuoteType.qtTodayMarker, New DataHolder(PostIncr(nextRow), "TodayMarker"))
    End Sub

    ''' <summary>
    ''' The table is built first because its Count sizes the grid. Each entry's label then goes into
    ''' column 0 of its row, and column 1 stays empty until DisplayProperties fills it.
    ''' </summary>
    Private Sub InitPropertyFields()
        'add contents
        InitPropertiesTable()

        m_PropertiesGrid = New QUAREVIAMiniGrid(2, m_PropTypeToData.Count, gbProperties)
        m_PropertiesGrid.ColumnWidth(0) = 152
        m_PropertiesGrid.ColumnWidth(1) = 282
        m_PropertiesGrid(0) = "Property Name"
        m_PropertiesGrid(1) = "Value"
        ' Enumeration order is arbitrary, so each label goes to rowData.Row rather than to a
        ' running index.
        Dim propertyRows As IDictionaryEnumerator = m_PropTypeToData.GetEnumerator()
        Dim holderObject As DictionaryEntry
        Dim rowData As DataHolder
        Do While propertyRows.MoveNext()
            holderObject = CType(propertyRows.Current(), DictionaryEntry)
            ' DataHolder is a structure, so this CType unboxes a copy of the stored row data.
            rowData = CType(holderObject.Value(), DataHolder)
            m_PropertiesGrid.Item(rowData.Row, 0).Text = rowData.Name
        Loop
    End Sub

    ''' <summary>
    ''' Unlike the properties grid, this one takes its row count from a literal that happens to
    ''' equal the number of entries InitQuotesTable adds. Labels go in column 0, and DisplayQuotes
    ''' writes price, volume and display price into columns 1 to 3.
    ''' </summary>
    Private Sub InitQuoteFields()
        'add contents
        InitQuotesTable()

        m_QuotesGrid = New QUAREVIAMiniGrid(4, 17, gbQuotes)
        m_QuotesGrid.ColumnWidth(0) = 135
        m_QuotesGrid(0) = "Quote Name"
        m_QuotesGrid.ColumnWidth(1) = 70
        m_QuotesGrid(1) = "Price"
        m_QuotesGrid.ColumnWidth(2) = 63
        m_QuotesGrid(2) = "Volume"
        m_QuotesGrid.ColumnWidth(3) = 90
        m_QuotesGrid(3) = "Display Price"

        Dim quoteRows As IDictionaryEnumerator = m_QuoteTypeToData.GetEnumerator()
        Dim holderObject As DictionaryEntry
        Dim rowData As DataHolder
        Do While quoteRows.MoveNext()
            holderObject = CType(quoteRows.Current(), DictionaryEntry)
            rowData = CType(holderObject.Value(), DataHolder)
            m_QuotesGrid.Item(rowData.Row, 0).Text = rowData.Name
        Loop
    End Sub

    ''' <summary>
    ''' DisplayDOM splits the twelve rows evenly: rows 0 to 5 hold asks with the best ask nearest
    ''' the middle, and rows 6 to 11 hold bids with the best bid nearest the middle. Ask volume is
    ''' right-aligned and bid volume left-aligned so both sit against the centred price column.
    ''' </summary>
    Private Sub InitDOMFields()
        m_DOMGrid = New QUAREVIAMiniGrid(3, 12, gbDOM)
        m_DOMGrid.ColumnWidth(0) = 119
        m_DOMGrid.ColumnAlign(0) = Drawing.ContentAlignment.MiddleRight
        m_DOMGrid(0) = "Ask Volume"
        m_DOMGrid.ColumnWidth(1) = 115
        m_DOMGrid.ColumnAlign(1) = Drawing.ContentAlignment.MiddleCenter
        m_DOMGrid(1) = "Price"
        m_DOMGrid.ColumnWidth(2) = 120
        m_DOMGrid.ColumnAlign(2) = Drawing.ContentAlignment.MiddleLeft
        m_DOMGrid(2) = "Bid Volume"
    End Sub

    ''' <summary>
    ''' Eight columns, one for each session field DisplaySessions writes. The four rows cap how many
    ''' sessions are shown.
    ''' </summary>
    Private Sub InitSessionsFields()
        m_SessionsGrid = New QUAREVIAMiniGrid(8, 4, gbSessions)
        m_SessionsGrid.ColumnWidth(0) = 170
        m_SessionsGrid(0) = "Name"
        m_SessionsGrid.ColumnWidth(1) = 57
        m_SessionsGrid.ColumnAlign(1) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(1) = "Number"
        m_SessionsGrid.ColumnWidth(2) = 156
        m_SessionsGrid.ColumnAlign(2) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(2) = "Activation Date"
        m_SessionsGrid.ColumnWidth(3) = 69
        m_SessionsGrid.ColumnAlign(3) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(3) = "Start Time"
        m_SessionsGrid.ColumnWidth(4) = 69
        m_SessionsGrid.ColumnAlign(4) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(4) = "End Time"
        m_SessionsGrid.ColumnWidth(5) = 72
        m_SessionsGrid.ColumnAlign(5) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(5) = "Is Primary"
        m_SessionsGrid.ColumnWidth(6) = 82
        m_SessionsGrid.ColumnAlign(6) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(6) = "Type"
        m_SessionsGrid.ColumnWidth(7) = 125
        m_SessionsGrid.ColumnAlign(7) = Drawing.ContentAlignment.MiddleCenter
        m_SessionsGrid(7) = "Working Week Days"
    End Sub

    ''' <summary>
    ''' Ends the QUAREVIA session when the form closes.
    ''' </summary>
    Private Sub frmInstrumentProperties_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' If Load failed before m_CEL was assigned, this call raises on Nothing; the error goes to
        ' the handler and closing still proceeds.
        Try
            m_CEL.Shutdown()
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "frmInstrumentProperties_Closing", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Load also calls this directly with csConnectionDown before m_CEL exists, so it must not
    ''' touch m_CEL. Any status other than up, delayed included, blanks and locks the symbol box;
    ''' only an up status unlocks it.
    ''' </summary>
    Private Sub CEL_DataConnectionStatusChanged(ByVal newStatus As QUAREVIA.eConnectionStatus) Handles m_CEL.DataConnectionStatusChanged
        Try
            Dim DataConnectionStatusString As String
            Dim statusColor As Color
            If newStatus <> eConnectionStatus.csConnectionUp Then
                statusColor = Color.FromArgb(255, 114, 0)
                ' IIf evaluates both branches and returns Object, hence the ToString.
                ' csConnectionDelayed yields "Delayed", and every other status that is not up
                ' yields "Down".
                DataConnectionStatusString = "DATA Connection is " + IIf(newStatus = (eConnectionStatus.csConnectionDelayed), "Delayed", "Down").ToString
                txtSymbol.Text = Nothing
                txtSymbol.Enabled = False
            Else
                statusColor = Color.FromArgb(192, 209, 205)
                DataConnectionStatusString = "DATA Connection is UP"
                txtSymbol.Enabled = True
            End If
            lblDataConnection.BackColor = statusColor
            lblDataConnection.Text = DataConnectionStatusString
            ' Subscribe is disabled on every status change. Typing into the symbol box re-enables
            ' it through txtSymbol_TextChanged.
            btnSubscribe.Enabled = False
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "CEL_DataConnectionStatusChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Answer to SubscribeNewInstrument. When IsValid accepts the error object, resolution is
    ''' treated as failed: the user is told, and the symbol box is cleared and left enabled only
    ''' while the data connection is up. Otherwise the instrument's full name, not the typed symbol,
    ''' is what the list and m_InstrumentFullName hold from here on.
    ''' </summary>
    Private Sub CEL_InstrumentResolved(ByVal symbl As String, ByVal instrument As QUAREVIA.QUAREVIAInstrument, ByVal quareviaError As QUAREVIA.QUAREVIAError) Handles m_CEL.InstrumentResolved
        Try
            If m_CEL.IsValid(quareviaError) Then
                MessageBox.Show("Incorrect symbol: " + symbl.ToUpper() + ". Description: " + quareviaError.Description, "InstrumentProperties", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtSymbol.Clear()
                txtSymbol.Enabled = (m_CEL.Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp)
                btnSubscribe.Enabled = False
                txtSymbol.Focus()
                Exit Sub
            End If

            ' IndexOf returns -1 when the full name is not yet listed. A new name is appended and
            ' selected, and that selection change reaches OnInstrumentsListBoxChange through
            ' lstInstruments_SelectedIndexChanged, which fills the panels.
            Dim selectedIndex As Integer = lstInstruments.Items.IndexOf(instrument.FullName)

            If selectedIndex = -1 Then
                lstInstruments.Items.Add(instrument.FullName)
                lstInstruments.SelectedIndex = lstInstruments.Items.Count - 1
            Else
                'List already has this instrument selected.Reresh panels.
                lstInstruments.SelectedIndex = selectedIndex
                ' Called directly so the panels are refreshed even when the assigned index was
                ' already selected and raises no change event.
                OnInstrumentsListBoxChange()
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "CEL_InstrumentResolved", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ignores updates for any instrument other than the selected one. Properties and quotes are
    ''' redrawn from the objects passed in, but sessions are redrawn only when props holds a
    ''' SessionNumber item.
    ''' </summary>
    Private Sub CEL_InstrumentChanged(ByVal instrument As QUAREVIA.QUAREVIAInstrument, ByVal quotes As QUAREVIA.QUAREVIAQuotes, ByVal props As QUAREVIA.QUAREVIAInstrumentProperties) Handles m_CEL.InstrumentChanged
        Try
            If instrument.FullName = m_InstrumentFullName Then
                DisplayProperties(props)
                DisplayQuotes(quotes)
                'Get sessions
                If Not props.Item(eInstrumentProperty.ipSessionNumber) Is Nothing Then DisplaySessions(instrument.Sessions)
            End If
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "CEL_InstrumentChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the depth grid from the instrument's current DOMAsks and DOMBids, and only when it
    ''' is the selected instrument.
    ''' </summary>
    Private Sub CEL_InstrumentDOMChanged(ByVal instrument As QUAREVIA.QUAREVIAInstrument, ByVal prevAsks As QUAREVIA.CQGDOMQuotes, ByVal prevBids As QUAREVIA.CQGDOMQuotes) Handles m_CEL.InstrumentDOMChanged
        Try
            If instrument.FullName = m_InstrumentFullName Then DisplayDOM(instrument)
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "CEL_InstrumentDOMChanged", ex)
        End Try
    End Sub
    ''' <summary>
    ''' The message is always shown; the extra advice is added only when obj is a valid QUAREVIAError
    ''' with one of the two codes.
    ''' </summary>
    Private Sub CEL_DataError(ByVal [obj] As Object, ByVal errorDescription As String) Handles m_CEL.DataError
        Try
            ' TryCast yields Nothing rather than throwing when obj is some other type, and that
            ' Nothing is what IsValid then receives.
            Dim errorObject As QUAREVIA.QUAREVIAError = TryCast([obj], QUAREVIAError)

            If m_CEL.IsValid(errorObject) Then

                If errorObject.Code = 102 Then ' Attempt to write to socket
                    errorDescription = errorDescription + " Restart the application."
                ElseIf errorObject.Code = 125 Then ' Application handle mismatch
                    errorDescription = errorDescription + " Turn on QUAREVIA Client and restart the application."
                End If
            End If

            MessageBox.Show(errorDescription, "InstrumentProperties", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "CEL_DataError", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the subscription and adds nothing to the list; CEL_InstrumentResolved does that once
    ''' the symbol resolves. The data levels come from the same Combine functions Apply compares
    ''' against. txtSymbol_KeyDown also calls this, so Enter behaves like the button.
    ''' </summary>
    Private Sub btnSubscribe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubscribe.Click
        Try
            ' A blank or all-space symbol sends nothing, but the box is still cleared below, which
            ' disables Subscribe again through txtSymbol_TextChanged.
            If txtSymbol.Text.Trim.Length > 0 Then
                Dim subscriptionRequest As QUAREVIA.QUAREVIAInstrumentSubscriptionRequest = m_CEL.CreateInstrumentRequest()

                'Data to use:
                subscriptionRequest.DOMBBAType = CombineBBAType()
                subscriptionRequest.DOMStatus = chkDOMStatus.CheckState = CheckState.Checked
                subscriptionRequest.PropertyLevel = CombinePropertyLevel()
                subscriptionRequest.QuoteLevel = CombineQuoteLevel()

                'Symbol:
                subscriptionRequest.Symbol = txtSymbol.Text.Trim()

                'Make the request for the new Resolve:
                m_CEL.SubscribeNewInstrument(subscriptionRequest)
            End If
            'Get ready for the next input symbol
            txtSymbol.Clear()
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "btnSubscribe_Click", ex)
        End Try
    End Sub

    Private Sub txtSymbol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSymbol.TextChanged
        ' Uses the same trimmed-length test as btnSubscribe_Click, so spaces alone never enable
        ' Subscribe.
        btnSubscribe.Enabled = (Len(Trim(txtSymbol.Text)) > 0)
    End Sub

    'Key down event. Call subscribe if the enter key was pressed.
    Private Sub txtSymbol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSymbol.KeyDown
        ' Passes the KeyEventArgs on as the click's EventArgs; the click handler reads neither
        ' argument.
        If e.KeyCode = Keys.Enter Then btnSubscribe_Click(sender, e)
    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        Try
            ' Starts the browser executable with the product page. If the executable cannot be
            ' started, Process.Start raises and the error goes to the handler.
            Process.Start("iexplore.exe", "http://www.quarevia.com/Products/QUAREVIA-API.aspx")
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "llWeb_LinkClicked", ex)
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            ' Remove is enabled only while an item is selected, because ClearAll disables it and
            ' OnInstrumentsListBoxChange enables it only when there is a selection.
            RemoveInstrument()
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "btnRemove_Click", ex)
        End Try
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            ' Unsubscribes every instrument before emptying the list. The explicit refresh then
            ' resets the check boxes to their defaults and clears every panel.
            m_CEL.RemoveAllInstruments()
            lstInstruments.Items.Clear()
            OnInstrumentsListBoxChange()
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "btnRemoveAll_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resubscribes only when some check box now differs from the selected instrument's quote
    ''' level, property level, DOM status or BBA type, and disables Apply either way. A resubscribe
    ''' removes the list entry, and the instrument is added again at the end when
    ''' CEL_InstrumentResolved fires.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            Dim instrument As QUAREVIAInstrument = m_CEL.Instruments(m_InstrumentFullName)

            Dim propertyLevel As ePropertySubscriptionLevel = CombinePropertyLevel()
            Dim quoteLevel As eQuoteSubscriptionLevel = CombineQuoteLevel()
            Dim bbaType As eDOMandBBAType = CombineBBAType()
            If instrument.QuoteLevel <> quoteLevel OrElse instrument.PropertyLevel <> propertyLevel OrElse instrument.DOMStatus <> (chkDOMStatus.CheckState = CheckState.Checked) OrElse instrument.BBAType <> bbaType Then
                ResubscribeCurrentInstrument()
            End If
            btnApply.Enabled = False

        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "btnApply_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The symbol and all data levels go into the request first. RemoveInstrument changes the list
    ''' selection, and the refresh that follows sets m_InstrumentFullName to Nothing in ClearAll and
    ''' rewrites the check boxes in ResetOptionValues.
    ''' </summary>
    Private Sub ResubscribeCurrentInstrument()
        Try
            Dim subscriptionRequest As QUAREVIA.QUAREVIAInstrumentSubscriptionRequest = m_CEL.CreateInstrumentRequest()

            'Symbol:
            subscriptionRequest.Symbol = CStr(m_InstrumentFullName)

            'Data to use:
            subscriptionRequest.DOMBBAType = CombineBBAType()
            subscriptionRequest.DOMStatus = (chkDOMStatus.CheckState = CheckState.Checked)
            subscriptionRequest.PropertyLevel = CombinePropertyLevel()
            subscriptionRequest.QuoteLevel = CombineQuoteLevel()

            'Clear the panels:
            DisplayProperties(Nothing)
            DisplayQuotes(Nothing)
            DisplayDOM(Nothing)
            DisplaySessions(Nothing)

            ' After the panels are cleared, removing the list entry selects another instrument or
            ' empties the list. The resubscribed instrument comes back through
            ' CEL_InstrumentResolved.
            RemoveInstrument()
            'Make the request for the new Resolve:
            m_CEL.SubscribeNewInstrument(subscriptionRequest)

        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "ResubscribeCurrentInstrument", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks the instrument up by m_InstrumentFullName before touching the list, since the list
    ''' change can reset that field. If items remain and none ends up selected, the first is
    ''' selected, which redraws the panels from it. If the list ends empty, the explicit call
    ''' returns the check boxes to their defaults and clears every panel.
    ''' </summary>
    Private Sub RemoveInstrument()
        'remove the instrument from CEL:
        m_CEL.RemoveInstrument(m_CEL.Instruments(m_InstrumentFullName))

        lstInstruments.Items.RemoveAt(lstInstruments.SelectedIndex)
        If lstInstruments.Items.Count > 0 Then
            If lstInstruments.SelectedIndex = -1 Then lstInstruments.SelectedIndex = 0
        Else
            OnInstrumentsListBoxChange()
        End If
    End Sub

    ''' <summary>
    ''' Picks a single BBA type by priority: Combined over Implied over Outright, and Combined when
    ''' none is checked. With Implied and Outright both checked, for example, the result is
    ''' dbtImplied.
    ''' </summary>
    Private Function CombineBBAType() As eDOMandBBAType
        CombineBBAType = eDOMandBBAType.dbtCombined
        If chkCombined.Checked Then
            CombineBBAType = eDOMandBBAType.dbtCombined
        ElseIf chkImplied.Checked Then
            CombineBBAType = eDOMandBBAType.dbtImplied
        ElseIf chkOutright.Checked Then
            CombineBBAType = eDOMandBBAType.dbtOutright
        End If
    End Function

    ''' <summary>
    ''' Starts from no level and ORs in one flag for each checked box. With Market State and Total
    ''' Volumes checked the result is plslMarketState Or plslTotalVolumes; with none checked it
    ''' stays plslNoLevel.
    ''' </summary>
    Private Function CombinePropertyLevel() As ePropertySubscriptionLevel
        CombinePropertyLevel = ePropertySubscriptionLevel.plslNoLevel

        If chkMarketState.Checked Then CombinePropertyLevel = CombinePropertyLevel Or ePropertySubscriptionLevel.plslMarketState
        If chkNetChange.Checked Then CombinePropertyLevel = CombinePropertyLevel Or ePropertySubscriptionLevel.plslNetChange
        If chkTotalVolumes.Checked Then CombinePropertyLevel = CombinePropertyLevel Or ePropertySubscriptionLevel.plslTotalVolumes
    End Function

    ''' <summary>
    ''' Same flag scheme for quotes: Quotes and BBA both checked give qslQuotes Or qslBBA, and none
    ''' gives qslNoLevel.
    ''' </summary>
    Private Function CombineQuoteLevel() As eQuoteSubscriptionLevel
        CombineQuoteLevel = eQuoteSubscriptionLevel.qslNoLevel

        If chkQuotes.Checked Then CombineQuoteLevel = CombineQuoteLevel Or eQuoteSubscriptionLevel.qslQuotes
        If chkBBA.Checked Then CombineQuoteLevel = CombineQuoteLevel Or eQuoteSubscriptionLevel.qslBBA
    End Function

    ''' <summary>
    ''' One handler serves all nine option boxes. The assignments in ResetOptionValues raise it too
    ''' for each box whose value changes, so Apply is recomputed while the boxes are synced to an
    ''' instrument.
    ''' </summary>
    Private Sub DataSubscriptionOptionsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCombined.CheckedChanged, chkBBA.CheckedChanged, chkTotalVolumes.CheckedChanged, chkQuotes.CheckedChanged, chkNetChange.CheckedChanged, chkMarketState.CheckedChanged, chkOutright.CheckedChanged, chkImplied.CheckedChanged, chkDOMStatus.CheckedChanged
        OnDataSubscriptionOptionsOrBBATypeChange()
    End Sub

    Private Sub lstInstruments_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstInstruments.SelectedIndexChanged
        Try
            OnInstrumentsListBoxChange()
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentProperties", "lstInstruments_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enables Apply only when the boxes would produce a subscription different from the selected
    ''' instrument's property level, quote level, BBA type or DOM status. It returns early, leaving
    ''' Apply as it was, while CEL is not yet created or started, which covers box changes made as
    ''' the form initializes. It also returns early when the lookup by m_InstrumentFullName gives
    ''' Nothing.
    ''' </summary>
    Private Sub OnDataSubscriptionOptionsOrBBATypeChange()
        Try
            If (m_CEL Is Nothing) OrElse (m_CEL.IsStarted = False) Then Exit Sub
            Dim instrument As QUAREVIAInstrument = m_CEL.Instruments(m_InstrumentFullName)
            If instrument Is Nothing Then Exit Sub
            btnApply.Enabled = (CombinePropertyLevel() <> instrument.PropertyLevel) OrElse (CombineQuoteLevel() <> instrument.QuoteLevel) OrElse (CombineBBAType() <> instrument.BBAType) OrElse ((chkDOMStatus.CheckState = CheckState.Checked) <> instrument.DOMStatus) OrElse (CombineBBAType() <> instrument.BBAType)
        Catch ex As Exception
            ErrorHandler.HandleError("frmInstrumentPropertiesNewMode", "OnDataSubscriptionOptionsOrBBATypeChange", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing clears only the value column, so the labels written by InitPropertyFields stay.
    ''' Otherwise each table entry is looked up in props, and entries props does not hold keep their
    ''' previous text. Each lookup has its own Try, so a failing property writes its own row and the
    ''' loop goes on.
    ''' </summary>
    Private Sub DisplayProperties(ByVal props As QUAREVIAInstrumentProperties)
        If props Is Nothing Then
            'Clear prop column
            m_PropertiesGrid.ClearColumn(1)
            Exit Sub
        End If

        Dim propertyRows As IDictionaryEnumerator = m_PropTypeToData.GetEnumerator()
        Dim holderObject As DictionaryEntry
        Do While propertyRows.MoveNext()
            Dim value As String
            Dim instrumentProperty As QUAREVIAInstrumentProperty
            holderObject = CType(propertyRows.Current(), DictionaryEntry)
            Try
                instrumentProperty = props.Item(CType(holderObject.Key(), eInstrumentProperty))
                If instrumentProperty IsNot Nothing Then
                    value = N_A
                    If m_CEL.IsValid(instrumentProperty.Value) Then
                        ' Cast to eInstrumentType so ToString gives the member name instead of the
                        ' underlying number.
                        If instrumentProperty.Type = eInstrumentProperty.ipInstrumentType Then
                            value = (CType(instrumentProperty.Value, eInstrumentType)).ToString
                        Else
                            value = instrumentProperty.Value.ToString
                        End If
                    End If
                    Dim rowData As DataHolder = CType(holderObject.Value(), DataHolder)
                    m_PropertiesGrid.Item(rowData.Row, 1).Text = value
                End If
            Catch ex As Exception
                ' The row shows the exception text, except that a failure on tick size or tick
                ' value is reported as a variable value.
                Dim errorMessage As String = "ERROR: " & ex.Message
                If CType(holderObject.Key(), eInstrumentProperty) = eInstrumentProperty.ipTickSize Then
                    errorMessage = "Variable tick size"
                ElseIf CType(holderObject.Key(), eInstrumentProperty) = eInstrumentProperty.ipTickValue Then
                    errorMessage = "Variable tick value"
                End If
                Dim rowData As DataHolder = CType(holderObject.Value(), DataHolder)
                m_PropertiesGrid.Item(rowData.Row, 1).Text = errorMessage

            End Try
        Loop

    End Sub

    ''' <summary>
    ''' Nothing clears the price, volume and display columns and keeps the names. Otherwise a
    ''' missing quote leaves its row untouched, and an invalid one shows N/A in all three columns. A
    ''' valid quote shows the raw price, the volume and the price formatted by ToDisplayPrice.
    ''' </summary>
    Private Sub DisplayQuotes(ByVal quotes As QUAREVIA.QUAREVIAQuotes)
        If quotes Is Nothing Then
            m_QuotesGrid.ClearColumn(1)
            m_QuotesGrid.ClearColumn(2)
            m_QuotesGrid.ClearColumn(3)
            Exit Sub
        End If

        ' Fetched once by the selected name for price formatting. Both callers that pass real
        ' quotes pass those of the selected instrument.
        Dim instrument As QUAREVIAInstrument = m_CEL.Instruments(m_InstrumentFullName)
        Dim value As String
        Dim volume As String
        Dim displayPrice As String

        Dim quoteRows As IDictionaryEnumerator = m_QuoteTypeToData.GetEnumerator()
        Dim holderObject As DictionaryEntry
        Do While quoteRows.MoveNext()
            holderObject = CType(quoteRows.Current(), DictionaryEntry)
            Dim instrumentQuote As QUAREVIAQuote = quotes.Item(CType(holderObject.Key(), eQuoteType))
            If instrumentQuote IsNot Nothing Then
                If instrumentQuote.IsValid Then
                    value = instrumentQuote.Price.ToString()
                    volume = instrumentQuote.Volume.ToString()
                    displayPrice = instrument.ToDisplayPrice(instrumentQuote.Price)
                Else
                    value = N_A
                    volume = N_A
                    displayPrice = N_A
                End If
                Dim rowData As DataHolder = CType(holderObject.Value(), DataHolder)
                m_QuotesGrid.Item(rowData.Row, 1).Text = value
                m_QuotesGrid.Item(rowData.Row, 2).Text = volume
                m_QuotesGrid.Item(rowData.Row, 3).Text = displayPrice
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Clears the whole grid first so rows from a previous instrument do not linger, then writes
    ''' one session per row from row 0. Sessions past the grid's row count are skipped, so only the
    ''' first four appear. Invalid activation, start or end times show N/A, and valid times use the
    ''' short time format.
    ''' </summary>
    Private Sub DisplaySessions(ByVal sessions As QUAREVIA.QUAREVIASessions)
        m_SessionsGrid.Clear()
        If sessions Is Nothing Then Exit Sub
        ' Starts at -1 because it is advanced before use, giving row 0 for the first session.
        Dim current As Integer = -1
        For Each _session As QUAREVIA.QUAREVIASession In sessions
            current = current + 1
            If current < m_SessionsGrid.Rows Then
                m_SessionsGrid.Item(current, 0).Text = _session.Name
                m_SessionsGrid.Item(current, 1).Text = _session.Number.ToString()
                If m_CEL.IsValid(_session.ActivationDate) Then
                    m_SessionsGrid.Item(current, 2).Text = _session.ActivationDate.ToString()
                Else
                    m_SessionsGrid.Item(current, 2).Text = N_A
                End If
                If m_CEL.IsValid(_session.StartTime) Then
                    m_SessionsGrid.Item(current, 3).Text = _session.StartTime.ToShortTimeString
                Else
                    m_SessionsGrid.Item(current, 3).Text = N_A
                End If
                If m_CEL.IsValid(_session.EndTime) Then
                    m_SessionsGrid.Item(current, 4).Text = _session.EndTime.ToShortTimeString
                Else
                    m_SessionsGrid.Item(current, 4).Text = N_A
                End If
                ' IIf returns Object, so ToString turns the chosen "Yes" or "No" into text.
                m_SessionsGrid.Item(current, 5).Text = IIf(_session.PrimaryFlag = True, "Yes", "No").ToString
                m_SessionsGrid.Item(current, 6).Text = _session.Type.ToString
                m_SessionsGrid.Item(current, 7).Text = GetSessionWorkingDays(_session.WorkingWeekDays)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Nothing clears the whole grid. Otherwise the rows split at inRow: with 12 rows inRow is 6,
    ''' so ask level i goes to row 5 - i (best ask at row 5, sixth ask at row 0), and bid level k
    ''' goes to row 6 + k (best bid at row 6).
    ''' </summary>
    Private Sub DisplayDOM(ByVal instrument As QUAREVIA.QUAREVIAInstrument)
        If instrument Is Nothing Then
            m_DOMGrid.Clear()
            Exit Sub
        End If

        Dim inRow As Integer = CInt(m_DOMGrid.Rows / 2)
        Dim pricevalue As String
        Dim volumevalue As String
        Dim quote As QUAREVIAQuote
        For i As Integer = 0 To inRow - 1
            ' Levels beyond DOMAsks.Count get Nothing, so text left from a deeper book is blanked
            ' rather than kept.
            If i < instrument.DOMAsks.Count Then
                quote = instrument.DOMAsks(i)
                If quote.IsValid Then
                    pricevalue = instrument.ToDisplayPrice(quote.Price)
                    volumevalue = quote.Volume.ToString()
                Else
                    pricevalue = N_A
                    volumevalue = N_A
                End If
            Else
                pricevalue = Nothing
                volumevalue = Nothing
            End If
            m_DOMGrid.Item(inRow - 1 - i, 0).Text = volumevalue
            'Red
            m_DOMGrid.Item(inRow - 1 - i, 0).ForeColor = Drawing.Color.Red
            m_DOMGrid.Item(inRow - 1 - i, 1).Text = pricevalue
        Next
        For i As Integer = inRow To m_DOMGrid.Rows - 1
            ' With 12 rows, Rows / 2 is 6, so this compares the bid index i - 6 with
            ' DOMBids.Count; for i = 6 it checks that a best bid exists.
            If i - (m_DOMGrid.Rows / 2) < instrument.DOMBids.Count Then
                quote = instrument.DOMBids(i - inRow)
                If quote.IsValid Then
                    pricevalue = instrument.ToDisplayPrice(quote.Price)
                    volumevalue = quote.Volume.ToString()
                Else
                    pricevalue = N_A
                    volumevalue = N_A
                End If
            Else
                pricevalue = Nothing
                volumevalue = Nothing
            End If
            m_DOMGrid.Item(i, 1).Text = pricevalue
            m_DOMGrid.Item(i, 2).Text = volumevalue
            'GreenForest
            m_DOMGrid.Item(i, 2).ForeColor = Drawing.Color.Green
        Next
    End Sub

    ''' <summary>
    ''' An empty list resets the option boxes to their defaults, and a non-empty one enables Remove
    ''' All. ClearAll then blanks every panel and forgets the name. Only when an item is selected
    ''' are the name, panels and boxes filled again from that instrument, so the panels never show
    ''' an unselected instrument.
    ''' </summary>
    Private Sub OnInstrumentsListBoxChange()
        If lstInstruments.Items.Count = 0 Then
            ResetOptionValues(Nothing)
        Else
            btnRemoveAll.Enabled = True
        End If

        ClearAll()

        If lstInstruments.SelectedIndex > -1 Then
            btnRemove.Enabled = True
            ' Set before the display calls because DisplayQuotes looks the instrument up again by
            ' this name.
            m_InstrumentFullName = lstInstruments.Items(lstInstruments.SelectedIndex).ToString()
            Dim instrument As QUAREVIAInstrument = m_CEL.Instruments(m_InstrumentFullName)

            DisplayProperties(instrument.Properties)
            DisplayQuotes(instrument.Quotes)
            DisplayDOM(instrument)
            DisplaySessions(instrument.Sessions)

            ' Syncing the boxes last means the DataSubscriptionOptionsChanged calls it raises
            ' compare against this instrument.
            ResetOptionValues(instrument)
        End If
    End Sub

    ''' <summary>
    ''' Builds a seven-character mask from Saturday through Sunday, with a letter for each day flag
    ''' set and a dash otherwise. Monday to Friday set gives "-MTWTF-". Tuesday and Thursday share
    ''' "T", and Saturday and Sunday share "S", so only position tells them apart.
    ''' </summary>
    Private Shared Function GetSessionWorkingDays(ByVal weekDay As QUAREVIA.eSessionWeekDays) As String
        Dim strWeekDay As String = IIf((weekDay And QUAREVIA.eSessionWeekDays.swdSaturday) = QUAREVIA.eSessionWeekDays.swdSaturday, "S", "-").ToString + _
         IIf((weekDay And QUAREVIA.eSessionWeekDays.swdMonday) = QUAREVIA.eSessionWeekDays.swdMonday, "M", "-").ToString + _
         IIf((weekDay And QUAREVIA.eSessionWeekDays.swdTuesday) = QUAREVIA.eSessionWeekDays.swdTuesday, "T", "-").ToString + _
         IIf((weekDay And QUAREVIA.eSessionWeekDays.swdWednesday) = QUAREVIA.eSessionWeekDays.swdWednesday, "W", "-").ToString + _
         IIf((weekDay And QUAREVIA.eSessionWeekDays.swdThursday) = QUAREVIA.eSessionWeekDays.swdThursday, "T", "-").ToString + _
         IIf((weekDay And QUAREVIA.eSessionWeekDays.swdFriday) = QUAREVIA.eSessionWeekDays.swdFriday, "F", "-").ToString + _
         IIf((weekDay And QUAREVIA.eSessionWeekDays.swdSunday) = QUAREVIA.eSessionWeekDays.swdSunday, "S", "-").ToString
        Return strWeekDay
    End Function

    ''' <summary>
    ''' Disables Remove and forgets the selected name before blanking the panels, so change events
    ''' for the old instrument no longer match and cannot redraw it.
    ''' </summary>
    Private Sub ClearAll()
        btnRemove.Enabled = False
        m_InstrumentFullName = Nothing
        DisplayProperties(Nothing)
        DisplayQuotes(Nothing)
        DisplayDOM(Nothing)
        DisplaySessions(Nothing)
    End Sub

    ''' <summary>
    ''' Mirrors an instrument's subscription into the check boxes by testing each flag with And.
    ''' With Nothing, every level box and DOM are unchecked and the BBA choice is Combined, the same
    ''' type CombineBBAType returns when no BBA box is checked.
    ''' </summary>
    Private Sub ResetOptionValues(ByVal instrument As QUAREVIA.QUAREVIAInstrument)
        chkMarketState.Checked = ((Not instrument Is Nothing) AndAlso ((instrument.PropertyLevel And QUAREVIA.ePropertySubscriptionLevel.plslMarketState) = QUAREVIA.ePropertySubscriptionLevel.plslMarketState))
        chkNetChange.Checked = ((Not instrument Is Nothing) AndAlso ((instrument.PropertyLevel And QUAREVIA.ePropertySubscriptionLevel.plslNetChange) = QUAREVIA.ePropertySubscriptionLevel.plslNetChange))
        chkTotalVolumes.Checked = ((Not instrument Is Nothing) AndAlso ((instrument.PropertyLevel And QUAREVIA.ePropertySubscriptionLevel.plslTotalVolumes) = QUAREVIA.ePropertySubscriptionLevel.plslTotalVolumes))

        chkQuotes.Checked = ((Not instrument Is Nothing) AndAlso ((instrument.QuoteLevel And QUAREVIA.eQuoteSubscriptionLevel.qslQuotes) = QUAREVIA.eQuoteSubscriptionLevel.qslQuotes))
        chkBBA.Checked = ((Not instrument Is Nothing) AndAlso ((instrument.QuoteLevel And QUAREVIA.eQuoteSubscriptionLevel.qslBBA) = QUAREVIA.eQuoteSubscriptionLevel.qslBBA))

        If Not instrument Is Nothing Then
            chkCombined.Checked = ((instrument.BBAType And QUAREVIA.eDOMandBBAType.dbtCombined) = QUAREVIA.eDOMandBBAType.dbtCombined)
            chkImplied.Checked = ((instrument.BBAType And QUAREVIA.eDOMandBBAType.dbtImplied) = QUAREVIA.eDOMandBBAType.dbtImplied)
            chkOutright.Checked = ((instrument.BBAType And QUAREVIA.eDOMandBBAType.dbtOutright) = QUAREVIA.eDOMandBBAType.dbtOutright)
        Else
            chkCombined.Checked = True
            chkImplied.Checked = False
            chkOutright.Checked = False
        End If

        ' AndAlso keeps DOMStatus from being read when instrument is Nothing.
        If Not instrument Is Nothing AndAlso instrument.DOMStatus Then
            chkDOMStatus.CheckState = CheckState.Checked
        Else
            chkDOMStatus.CheckState = CheckState.Unchecked
        End If
    End Sub

End Class
End Namespace
