' Defines the program's main window as a partial Windows Forms class that holds the CEL object
' with event binding and every label, combo box, tab page, group box and picture box on the form.
' Main starts the message loop on the form's default instance. The constructor builds the controls
' through InitializeComponent, and Dispose releases the components container before the base form
' cleans up.
Imports System.IO.Ports

Imports QUAREVIA

Partial Public Class frmTradingSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods of this class handle CEL's events through Handles clauses. The field
    ''' stays Nothing until code assigns it, so nothing fires before then.
    ''' </summary>
    Public WithEvents CEL As CQGCEL
    ''' <summary>
    ''' Container that Dispose releases. It can be Nothing when no component was registered, which
    ''' is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The controls are declared WithEvents so handlers can attach with Handles. Friend makes them
    ''' reachable from elsewhere in the same assembly.
    ''' </summary>
    Friend WithEvents lblDataConnection As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tcTradingSystem As System.Windows.Forms.TabControl
    Friend WithEvents tpTradingSystem As System.Windows.Forms.TabPage
    Friend WithEvents tpTrades As System.Windows.Forms.TabPage
    Friend WithEvents tpStatistics As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDefinition As System.Windows.Forms.ComboBox
    Friend WithEvents btnReqTradingSystemDefinitions As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbParameter As System.Windows.Forms.ComboBox
    Friend WithEvents lblParameterComment As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblParameterDefaultValue As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblParameterType As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblAbbreviation As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCommissionType As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCommission As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbTrade As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTradeSide As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbExit As System.Windows.Forms.ComboBox
    Friend WithEvents lblExitOrderType As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblExitAllowMoreThanOnce As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblExitAllowExitOnEntry As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblEntryOrderType As System.Windows.Forms.Label
    Friend WithEvents lblEntryAllowPyramids As System.Windows.Forms.Label
    Friend WithEvents lblEntryAllowEntryOnExit As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtTradingSystemName As System.Windows.Forms.TextBox
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTagValue As System.Windows.Forms.TextBox
    Friend WithEvents txtTagName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Windows Forms requires a single-threaded apartment for COM-based features such as the
    ''' clipboard and common dialogs, so the entry thread is marked STA.
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main()
        ' The first access to My.Forms.frmTradingSystem creates the default instance through New.
        ' Run then pumps messages until that form closes and ends the program.
        Application.Run(My.Forms.frmTradingSystem)
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because every control stays
    ''' Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True for an explicit Dispose call and False when the finalizer runs. Managed
    ''' objects such as components are touched only in the first case.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's window handle and controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

End Class
