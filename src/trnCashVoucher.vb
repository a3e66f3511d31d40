' Holds the control fields, per-form state fields, constructor and disposal for a Windows Forms
' voucher entry form backed by OLE DB data access. The controls cover voucher number, date,
' amount, narration, ledger and cash selection, adjusted and unadjusted amounts, a discount box,
' three data grids and a row of navigation and edit buttons. The constructor must build the
' controls through InitializeComponent before any of these fields can be used. Dispose releases
' the designer's component container and then always hands off to the base form.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnCashVoucher
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so any method can subscribe to its events with a
    ''' Handles clause; replacing the object in the field moves those subscriptions to the new
    ''' object.
    ''' </summary>
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCashBal As System.Windows.Forms.Label
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Unlike the Friend controls, these Private WithEvents controls can only be reached from
    ''' inside this class, not from other classes in the assembly.
    ''' </summary>
    Private WithEvents lblVNo As System.Windows.Forms.Label
    Private WithEvents txtCashCode As System.Windows.Forms.TextBox
    Private WithEvents txtControlNo As System.Windows.Forms.TextBox
    Private WithEvents txtAmount As System.Windows.Forms.TextBox
    Private WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Private WithEvents txtCno As System.Windows.Forms.TextBox
    Private WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Private WithEvents txtFinYear As System.Windows.Forms.TextBox
    Private WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtLCode As System.Windows.Forms.TextBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents cboCashName As System.Windows.Forms.ComboBox
    Private WithEvents txtUnadjustedAmt As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtAdjustedAmt As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents lblVdate As System.Windows.Forms.Label
    Private WithEvents Label100 As System.Windows.Forms.Label
    Private WithEvents lblAmt As System.Windows.Forms.Label
    Private WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Private WithEvents LblPrName As System.Windows.Forms.Label
    Private WithEvents LblAddress As System.Windows.Forms.Label
    Private WithEvents txtCashName As System.Windows.Forms.TextBox
    Friend WithEvents lblCBal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Private WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DelGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PanelSaved As System.Windows.Forms.Panel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level declares a Private field; an OleDbDataReader keeps its connection busy
    ''' until it is closed.
    ''' </summary>
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' Numeric fields such as this start at 0 and String fields start as Nothing until they are
    ''' assigned.
    ''' </summary>
    Dim Flag As Integer
    Dim SaveFlag As String
    ''' <summary>
    ''' In VB.NET one trailing As clause types every name in the list, so all twelve of these
    ''' variables, cVtype through d3, are String.
    ''' </summary>
    Dim cVtype, CurrDate, VoucherDate, OldCno, Narration, Narration1, TotalNarration, xCanc, xModified, d1, d2, d3 As String
    Dim OldParty As String
    Dim x As Integer
    ''' <summary>
    ''' A Double field, so it starts at 0.0 when the form is created.
    ''' </summary>
    Dim xTagedAmount As Double
    Dim intTopRow As Integer
    ''' <summary>
    ''' Both cRow and cCol are Integer, and both start at 0.
    ''' </summary>
    Dim cRow, cCol As Integer
    Dim i As Integer
    ''' <summary>
    ''' Amount, CurrAmount and TextAmount are all Double, following the same shared-As rule.
    ''' </summary>
    Dim Amount, CurrAmount, TextAmount As Double
    Dim xBillLedger As Boolean
    Dim OVno As String
    ''' <summary>
    ''' xOldVAmt and BToB are both String, even though the first name suggests a numeric amount.
    ''' </summary>
    Dim xOldVAmt, BToB As String
    ''' <summary>
    ''' A DateTime field can never be Nothing; until it is assigned it holds DateTime.MinValue.
    ''' </summary>
    Dim LockDate As DateTime
    ''' <summary>
    ''' CanAdd, CanModify and CanDelete are plain String fields rather than Boolean, so each one
    ''' starts as Nothing.
    ''' </summary>
    Dim CanAdd As String
    Dim CanModify As String
    Dim CanDelete As String
    Dim OldCash As String

    ''' <summary>
    ''' InitializeComponent creates and configures the controls, so any code placed before this call
    ''' would find the control fields still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, and managed objects are
            ' left alone. The components container may be Nothing, so it is checked before it is
            ' disposed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal runs last, after the form's own resources have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
