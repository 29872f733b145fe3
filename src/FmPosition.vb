' Declares the designer half of a Windows Forms window: its combo boxes, text boxes, labels, radio
' buttons, group boxes, buttons, date picker and panel, plus instance fields holding Boolean
' flags, an Integer index, a String and two Double values. The constructor calls
' InitializeComponent to build and wire the controls before anything else can use them. Dispose
' releases the designer's component container and then hands off to the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FmPosition
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents so that methods of this class can attach to its
    ''' events with Handles clauses. Each one stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents cboAcctNum As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpProfile As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPEnxYr As System.Windows.Forms.TextBox
    Friend WithEvents txtPEt12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCurPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtBegYrPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboCharacteristic As System.Windows.Forms.ComboBox
    Friend WithEvents cboCapSize As System.Windows.Forms.ComboBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents btnUpdatePosition As System.Windows.Forms.Button
    Friend WithEvents lblProfileID As System.Windows.Forms.Label
    Friend WithEvents txtPurchaseDt As System.Windows.Forms.TextBox
    Friend WithEvents txtTransactionDt As System.Windows.Forms.TextBox
    Friend WithEvents txtAction As System.Windows.Forms.TextBox
    Friend WithEvents cboSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents lblPositionType As System.Windows.Forms.Label
    Friend WithEvents lblIsFromDGV As System.Windows.Forms.Label
    Friend WithEvents txtUPrice4BB As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents txtGainLoss As System.Windows.Forms.TextBox
    Friend WithEvents lblGainLoss As System.Windows.Forms.Label
    Friend WithEvents grpBuyChoice As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtBuySelection As System.Windows.Forms.TextBox
    Friend WithEvents radNoAction As System.Windows.Forms.RadioButton
    Friend WithEvents radBuyPutOption As System.Windows.Forms.RadioButton
    Friend WithEvents radBuyCallOption As System.Windows.Forms.RadioButton
    Friend WithEvents radSellShort As System.Windows.Forms.RadioButton
    Friend WithEvents radBuyLong As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblOptionExpDate As System.Windows.Forms.Label
    Friend WithEvents txtOptionExpDate As System.Windows.Forms.TextBox
    Friend WithEvents dtOptionExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnStockSplit As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblAdditinalShares As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label

    ''' <summary>
    ''' Under the VB defaults, the Booleans start as False and the Integer starts as 0. This is
    ''' unlike the two flags further down that start as True.
    ''' </summary>
    Dim gNewSymbol As Boolean
    Dim cboAcctNumIndex As Integer
    Dim toShowFieldLockMsg As Boolean
    ''' <summary>
    ''' This field is Public, so code outside the form can set or read it. It holds Nothing until
    ''' something assigns it.
    ''' </summary>
    Public gPositionType As String
    Dim NeededRefreshPositionDueToSymbolChg As Boolean = False
    Dim isFromCboSymbol As Boolean
    ''' <summary>
    ''' Both Double values are set to 0.0 explicitly, which matches what VB would give them by
    ''' default.
    ''' </summary>
    Dim dPositionCost As Double = 0.0
    Dim dBookShareBal As Double = 0.0
    ''' <summary>
    ''' These two flags and the next are the only fields here that start as True. Every other
    ''' Boolean in the form begins as False.
    ''' </summary>
    Dim CostTriggeredGLcalc As Boolean = True
    Dim MVTriggeredGLcalc As Boolean = True

    ''' <summary>
    ''' InitializeComponent runs first, so every control field exists and has its events wired
    ''' before the caller gets the form back.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call. On the finalizer path
        ' (disposing = False), managed objects are left alone, and the Nothing check covers a form
        ' whose components container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This always chains to the base Form, so the base class runs its own disposal whether or
        ' not the container above was touched.
        MyBase.Dispose(disposing)
    End Sub

End Class
