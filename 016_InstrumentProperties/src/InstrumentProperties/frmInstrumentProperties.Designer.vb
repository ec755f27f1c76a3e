Namespace InstrumentProperties
Partial Public Class frmInstrumentProperties
    Inherits System.Windows.Forms.Form

    'Form is being closing.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblDataConnection As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstInstruments As System.Windows.Forms.ListBox
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSubscribe As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents gbProperties As System.Windows.Forms.GroupBox
    Friend WithEvents gbQuotes As System.Windows.Forms.GroupBox
    Friend WithEvents gbDOM As System.Windows.Forms.GroupBox
    Friend WithEvents gbSessions As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents groupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMarketState As System.Windows.Forms.CheckBox
    Friend WithEvents chkNetChange As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalVolumes As System.Windows.Forms.CheckBox
    Friend WithEvents chkDOMStatus As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkQuotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkBBA As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImplied As System.Windows.Forms.RadioButton
    Friend WithEvents chkOutright As System.Windows.Forms.RadioButton
    Friend WithEvents chkCombined As System.Windows.Forms.RadioButton
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDataConnection = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.llWeb = New System.Windows.Forms.LinkLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnApply = New System.Windows.Forms.Button
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSubscribe = New System.Windows.Forms.Button
        Me.btnRemoveAll = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.lstInstruments = New System.Windows.Forms.ListBox
        Me.gbProperties = New System.Windows.Forms.GroupBox
        Me.gbQuotes = New System.Windows.Forms.GroupBox
        Me.gbDOM = New System.Windows.Forms.GroupBox
        Me.gbSessions = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.groupBox4 = New System.Windows.Forms.GroupBox
        Me.chkMarketState = New System.Windows.Forms.CheckBox
        Me.chkNetChange = New System.Windows.Forms.CheckBox
        Me.chkTotalVolumes = New System.Windows.Forms.CheckBox
        Me.chkDOMStatus = New System.Windows.Forms.CheckBox
        Me.groupBox7 = New System.Windows.Forms.GroupBox
        Me.chkQuotes = New System.Windows.Forms.CheckBox
        Me.chkBBA = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkImplied = New System.Windows.Forms.RadioButton
        Me.chkOutright = New System.Windows.Forms.RadioButton
        Me.chkCombined = New System.Windows.Forms.RadioButton
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        Me.groupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDataConnection
        '
        Me.lblDataConnection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataConnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataConnection.Location = New System.Drawing.Point(16, 8)
        Me.lblDataConnection.Name = "lblDataConnection"
        Me.lblDataConnection.Size = New System.Drawing.Size(216, 16)
        Me.lblDataConnection.TabIndex = 17
        Me.lblDataConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(0, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1272, 8)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'llWeb
        '
        Me.llWeb.BackColor = System.Drawing.SystemColors.Control
        Me.llWeb.LinkArea = New System.Windows.Forms.LinkArea(18, 58)
        Me.llWeb.Location = New System.Drawing.Point(656, 8)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(408, 16)
        Me.llWeb.TabIndex = 22
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "QUAREVIA API web page: http://www.quarevia.com/Products/QUAREVIA-API.aspx"
        Me.llWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.txtSymbol)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.btnSubscribe)
        Me.GroupBox2.Controls.Add(Me.btnRemoveAll)
        Me.GroupBox2.Controls.Add(Me.btnRemove)
        Me.GroupBox2.Controls.Add(Me.lstInstruments)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 760)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Instruments"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.btnApply)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 256)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 416)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        '
        'btnApply
        '
        Me.btnApply.BackColor = System.Drawing.SystemColors.Control
        Me.btnApply.Enabled = False
        Me.btnApply.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(56, 376)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(96, 32)
        Me.btnApply.TabIndex = 19
        Me.btnApply.Text = "Apply"
        '
        'txtSymbol
        '
        Me.txtSymbol.Enabled = False
        Me.txtSymbol.Location = New System.Drawing.Point(80, 24)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(136, 22)
        Me.txtSymbol.TabIndex = 42
        Me.txtSymbol.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 21)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Symbol :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSubscribe
        '
        Me.btnSubscribe.BackColor = System.Drawing.SystemColors.Control
        Me.btnSubscribe.Enabled = False
        Me.btnSubscribe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubscribe.Location = New System.Drawing.Point(32, 56)
        Me.btnSubscribe.Name = "btnSubscribe"
        Me.btnSubscribe.Size = New System.Drawing.Size(168, 25)
        Me.btnSubscribe.TabIndex = 41
        Me.btnSubscribe.Text = "Subscribe"
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveAll.Enabled = False
        Me.btnRemoveAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveAll.Location = New System.Drawing.Point(120, 688)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(104, 25)
        Me.btnRemoveAll.TabIndex = 38
        Me.btnRemoveAll.Text = "Remove All"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(8, 688)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(104, 25)
        Me.btnRemove.TabIndex = 37
        Me.btnRemove.Text = "Remove Selected"
        '
        'lstInstruments
        '
        Me.lstInstruments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstInstruments.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstInstruments.ItemHeight = 16
        Me.lstInstruments.Location = New System.Drawing.Point(8, 88)
        Me.lstInstruments.Name = "lstInstruments"
        Me.lstInstruments.Size = New System.Drawing.Size(216, 162)
        Me.lstInstruments.TabIndex = 32
        '
        'gbProperties
        '
        Me.gbProperties.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbProperties.Location = New System.Drawing.Point(248, 48)
        Me.gbProperties.Name = "gbProperties"
        Me.gbProperties.Size = New System.Drawing.Size(448, 616)
        Me.gbProperties.TabIndex = 44
        Me.gbProperties.TabStop = False
        Me.gbProperties.Text = "Instrument Properties"
        '
        'gbQuotes
        '
        Me.gbQuotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbQuotes.Location = New System.Drawing.Point(704, 48)
        Me.gbQuotes.Name = "gbQuotes"
        Me.gbQuotes.Size = New System.Drawing.Size(368, 352)
        Me.gbQuotes.TabIndex = 45
        Me.gbQuotes.TabStop = False
        Me.gbQuotes.Text = "Quotes"
        '
        'gbDOM
        '
        Me.gbDOM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbDOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbDOM.Location = New System.Drawing.Point(704, 400)
        Me.gbDOM.Name = "gbDOM"
        Me.gbDOM.Size = New System.Drawing.Size(368, 264)
        Me.gbDOM.TabIndex = 46
        Me.gbDOM.TabStop = False
        Me.gbDOM.Text = "Depth Of Market(DOM)"
        '
        'gbSessions
        '
        Me.gbSessions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbSessions.Location = New System.Drawing.Point(248, 664)
        Me.gbSessions.Name = "gbSessions"
        Me.gbSessions.Size = New System.Drawing.Size(824, 112)
        Me.gbSessions.TabIndex = 47
        Me.gbSessions.TabStop = False
        Me.gbSessions.Text = "Sessions"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.groupBox4)
        Me.GroupBox5.Controls.Add(Me.chkDOMStatus)
        Me.GroupBox5.Controls.Add(Me.groupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(192, 352)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Data Subscription Options"
        '
        'groupBox4
        '
        Me.groupBox4.Controls.Add(Me.chkMarketState)
        Me.groupBox4.Controls.Add(Me.chkNetChange)
        Me.groupBox4.Controls.Add(Me.chkTotalVolumes)
        Me.groupBox4.Location = New System.Drawing.Point(8, 24)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(176, 104)
        Me.groupBox4.TabIndex = 5
        Me.groupBox4.TabStop = False
        Me.groupBox4.Text = "Property Level Options"
        '
        'chkMarketState
        '
        Me.chkMarketState.Location = New System.Drawing.Point(8, 24)
        Me.chkMarketState.Name = "chkMarketState"
        Me.chkMarketState.TabIndex = 6
        Me.chkMarketState.Text = "Market State"
        '
        'chkNetChange
        '
        Me.chkNetChange.Location = New System.Drawing.Point(8, 48)
        Me.chkNetChange.Name = "chkNetChange"
        Me.chkNetChange.TabIndex = 7
        Me.chkNetChange.Text = "Net Change"
        '
        'chkTotalVolumes
        '
        Me.chkTotalVolumes.Location = New System.Drawing.Point(8, 72)
        Me.chkTotalVolumes.Name = "chkTotalVolumes"
        Me.chkTotalVolumes.Size = New System.Drawing.Size(120, 24)
        Me.chkTotalVolumes.TabIndex = 8
        Me.chkTotalVolumes.Text = "Total Volumes"
        '
        'chkDOMStatus
        '
        Me.chkDOMStatus.Location = New System.Drawing.Point(16, 320)
        Me.chkDOMStatus.Name = "chkDOMStatus"
        Me.chkDOMStatus.TabIndex = 12
        Me.chkDOMStatus.Text = "DOM Status"
        '
        'groupBox7
        '
        Me.groupBox7.Controls.Add(Me.chkQuotes)
        Me.groupBox7.Controls.Add(Me.chkBBA)
        Me.groupBox7.Location = New System.Drawing.Point(8, 128)
        Me.groupBox7.Name = "groupBox7"
        Me.groupBox7.Size = New System.Drawing.Size(176, 80)
        Me.groupBox7.TabIndex = 9
        Me.groupBox7.TabStop = False
        Me.groupBox7.Text = "Quote Level Options"
        '
        'chkQuotes
        '
        Me.chkQuotes.Location = New System.Drawing.Point(8, 24)
        Me.chkQuotes.Name = "chkQuotes"
        Me.chkQuotes.TabIndex = 10
        Me.chkQuotes.Text = "Quotes"
        '
        'chkBBA
        '
        Me.chkBBA.Location = New System.Drawing.Point(8, 48)
        Me.chkBBA.Name = "chkBBA"
        Me.chkBBA.TabIndex = 11
        Me.chkBBA.Text = "BBA"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkImplied)
        Me.GroupBox6.Controls.Add(Me.chkOutright)
        Me.GroupBox6.Controls.Add(Me.chkCombined)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(176, 104)
        Me.GroupBox6.TabIndex = 44
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "BBAType"
        '
        'chkImplied
        '
        Me.chkImplied.Location = New System.Drawing.Point(8, 24)
        Me.chkImplied.Name = "chkImplied"
        Me.chkImplied.TabIndex = 0
        Me.chkImplied.Text = "Implied"
        '
        'chkOutright
        '
        Me.chkOutright.Location = New System.Drawing.Point(8, 48)
        Me.chkOutright.Name = "chkOutright"
        Me.chkOutright.TabIndex = 0
        Me.chkOutright.Text = "Outright"
        '
        'chkCombined
        '
        Me.chkCombined.Location = New System.Drawing.Point(8, 72)
        Me.chkCombined.Name = "chkCombined"
        Me.chkCombined.TabIndex = 0
        Me.chkCombined.Text = "Combined"
        '
        'frmInstrumentProperties
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1082, 816)
        Me.Controls.Add(Me.gbSessions)
        Me.Controls.Add(Me.gbDOM)
        Me.Controls.Add(Me.gbQuotes)
        Me.Controls.Add(Me.gbProperties)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblDataConnection)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.llWeb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmInstrumentProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instrument Properties (New Mode)"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
