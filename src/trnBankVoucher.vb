Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnBankVoucher
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets a method declared with a Handles clause on it receive that
    ''' control's events. The handler is attached when a control is assigned to the field and is
    ''' detached if another object replaces it.
    ''' </summary>
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Friend fields such as these can be read and changed by any code in the same assembly, not
    ''' just this form, so another form may reach these buttons directly.
    ''' </summary>
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdChequePrint As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents lblCashBal As System.Windows.Forms.Label
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Unlike the Friend fields, Private WithEvents fields can be reached only from code inside
    ''' this class. Other forms cannot read or set these labels and inputs directly.
    ''' </summary>
    Private WithEvents LblAddress As System.Windows.Forms.Label
    Private WithEvents LblPrName As System.Windows.Forms.Label
    Private WithEvents lblVNo As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker's Value is always a DateTime and cannot be empty. So a date that may be
    ''' absent cannot be told apart from a picked date by Value alone.
    ''' </summary>
    Private WithEvents dtpChqDate As System.Windows.Forms.DateTimePicker
    Private WithEvents cboBankName As System.Windows.Forms.ComboBox
    Private WithEvents txtLCode As System.Windows.Forms.TextBox
    Private WithEvents label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text boxes hold only strings. An entry such as "1,250.50" must be parsed before it can be
    ''' used as a number, and parsing fails on empty or non-numeric text.
    ''' </summary>
    Private WithEvents txtAmount As System.Windows.Forms.TextBox
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents txtPBank As System.Windows.Forms.TextBox
    Private WithEvents lblVdate As System.Windows.Forms.Label
    Private WithEvents Label100 As System.Windows.Forms.Label
    Private WithEvents lblAmt As System.Windows.Forms.Label
    Private WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Private WithEvents txtChqNo As System.Windows.Forms.TextBox
    Private WithEvents txtNarration As System.Windows.Forms.TextBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtUnadjustedAmt As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtAdjustedAmt As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtFinYear As System.Windows.Forms.TextBox
    Private WithEvents txtCno As System.Windows.Forms.TextBox
    Private WithEvents txtControlNo As System.Windows.Forms.TextBox
    Private WithEvents txtBankCode As System.Windows.Forms.TextBox
    Private WithEvents txtBankName As System.Windows.Forms.TextBox
    Private WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Private WithEvents txtChqDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCBal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' DataGridView cell values come back as Object and can be Nothing or DBNull for cells never
    ''' filled. Code reading Grid, DelGrid or dgv2 has to allow for both.
    ''' </summary>
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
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
    Private WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DelGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PanelSaved As System.Windows.Forms.Panel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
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

    ''' <summary>
    ''' These readers are held at form level rather than per method. An open OleDbDataReader keeps
    ''' its connection busy until it is closed, so each one must be closed before the same
    ''' connection runs another command.
    ''' </summary>
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' These readers live as long as the form does. A reader left open at the end of one method is
    ''' therefore still open when the next method starts.
    ''' </summary>
    Dim dr2 As OleDbDataReader
    Private Flag As Integer
    ''' <summary>
    ''' String fields start as Nothing. With VB's = operator, Nothing compares equal to an empty
    ''' string, so SaveFlag = "" is True before any assignment, but calling a member such as
    ''' SaveFlag.Length would throw.
    ''' </summary>
    Private SaveFlag As String
    Private cVtype As String
    Private CurrDate As String
    Private VoucherDate As String
    Private ChequeDate As String
    Private OldCno As String
    Private Narration As String
    Private Narration1 As String
    Private TotalNarration As String
    Private xCanc As String
    Private xModified As String
    Private d1 As String
    Private d2 As String
    Private d3 As String
    Private OldParty As String
    Private x As Integer
    ''' <summary>
    ''' Double fields start at 0. Binary doubles hold amounts only approximately: 0.1 + 0.2 gives
    ''' 0.30000000000000004, so two money totals reached by different sums can differ slightly when
    ''' compared with =.
    ''' </summary>
    Private xTagedAmount As Double
    ''' <summary>
    ''' These Integers start at 0, which is also the index of a DataGridView's first row and first
    ''' column. A zero here therefore cannot show that no row or column has been recorded yet.
    ''' </summary>
    Private intTopRow As Integer
    Private cRow As Integer
    Private cCol As Integer
    Private i As Integer
    Private oChqNo As String
    Private Amount As Double
    Private CurrAmount As Double
    Private TextAmount As Double
    Private xBillLedger As Boolean
    Private OVno As String
    Private xOldVAmt As Double
    Private BtoB As String
    Private GrpCode As String
    ''' <summary>
    ''' CanAdd, CanModify and CanDelete are Strings rather than Booleans, so any check on them is a
    ''' text comparison. Under the default Option Compare Binary that comparison is case-sensitive,
    ''' and a value differing only in letter case will not match.
    ''' </summary>
    Private CanAdd As String
    Private CanModify As String
    Private CanDelete As String
    Private OldBank As String
    ''' <summary>
    ''' drBal and CrBal both start at 0, so a balance read before either is set reads as zero rather
    ''' than failing.
    ''' </summary>
    Private drBal As Double
    Private CrBal As Double
    ''' <summary>
    ''' Unlike the other string fields, this one starts as an empty string rather than Nothing, so
    ''' String members can be called on it before it is first assigned.
    ''' </summary>
    Private pCbal As String = ""

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Every control field above is Nothing until InitializeComponent has run, so no control may be
    ''' touched before that call.
    ''' </summary>
    Public Sub New()
        ' The Form base constructor has to finish first, so that the form's own properties exist
        ' for InitializeComponent to set.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the designer components throws,
        ' so the form's window handle and child controls are still released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched. components stays Nothing if the designer created
            ' nothing that needs disposing.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it. Controls
                ' placed on the form are children of the form and are released by the base call
                ' instead.
                components.Dispose()
            End If
        Finally
            ' Once the base call returns, the window handle is gone. Showing the form or touching
            ' its controls afterwards raises ObjectDisposedException, so a closed instance cannot
            ' be reopened and a new one must be created.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class
