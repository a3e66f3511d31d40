' Declares a Windows Forms window and the private working state its other methods share. The
' fields cover header text boxes and date pickers, a grid with eight text columns, tax and total
' boxes, and a row of command buttons. The constructor builds the controls before anything else
' runs. The many Double fields start at zero and keep their values between calls until code resets
' them. Dispose releases the component container and then hands off to the base form.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnSaleIncomeExps
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other code in the assembly reach each control and lets handlers
    ''' attach through Handles clauses. Assigning a new control to one of these fields moves those
    ''' handlers to the new control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVNo As System.Windows.Forms.Label
    Friend WithEvents lblVdate As System.Windows.Forms.Label
    Friend WithEvents Grid As JalriVia.DGVControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPartyCode As System.Windows.Forms.TextBox
    Friend WithEvents txtGSTNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGrossAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtInvAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSGST As System.Windows.Forms.TextBox
    Friend WithEvents txtCGST As System.Windows.Forms.TextBox
    Friend WithEvents txtIGST As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPOrdNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPOrdDt As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpPOrdDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDisAmt As System.Windows.Forms.TextBox
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTaxableAmt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The column fields are declared in the order 1, 2, 6, 4, 5, 7, 8, 3. Declaration order has no
    ''' effect on the order in which the grid displays them.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtOthers As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Class-level Dim fields are Private, and every name in a comma list takes the trailing type,
    ''' so d1 to d3 are all String and start as Nothing.
    ''' </summary>
    Dim cVtype, ProcName, xCdt, xVdt, xCanc, d1, d2, d3 As String
    Dim SaveFlag As String
    Dim xAddZero, xGrpCode As String
    Dim Flag, x As Integer
    Dim xBillLedger As Boolean
    Dim xControlNo, xInvType As String
    ''' <summary>
    ''' i, cRow and cCol belong to the form rather than to one method, so any two methods that use i
    ''' share and overwrite the same counter.
    ''' </summary>
    Dim intTopRow, cRow, cCol, i As Integer
    Dim TrnCode As String
    Dim xSrNo As Integer
    Dim xOPartyCd As String
    Dim Amt, DrAmt, CrAmt As Double
    Dim PartyCode, xNrr, xPartyType As String
    Dim RecdAmount, TotalAmtPay As Double
    Dim OldAmount, Amount, TagAmt, PaidAmt As Double
    Dim xLC As String
    Dim xDisAmt As Double
    Dim xPrCode, SaveErrMsg, Autho As String
    Dim BillCno, TagBillDt As String
    Dim xPrTaxCode, xPrTaxname As String
    Dim TaxType As String
    Dim CrDis, DrDis As Double
    ''' <summary>
    ''' RecoDt holds Date.MinValue until code assigns it.
    ''' </summary>
    Dim RecoDt As Date
    Dim PartyState As String
    Dim DefaultTax As String
    ''' <summary>
    ''' Because dr1 is a field, a reader stored in it outlives the method that opened it and stays
    ''' open until something closes it.
    ''' </summary>
    Dim dr1 As OleDbDataReader
    Dim xHSNCode As String
    Dim xIgstPer, xCgstPer, xSgstPer As Double

    ''' <summary>
    ''' Each tax family has four parallel sets, prefixed t and x. The Amt sets carry a 0 suffix that
    ''' the Tax sets lack. All are Double and start at 0, so code that adds into them must reset
    ''' them before computing a new total.
    ''' </summary>
    Dim tIGSTAmt0, tIgstAmt_25, tIgstAmt3, tIGSTAmt5, tIGSTAmt12, tIGSTAmt18, tIGSTAmt28 As Double
    Dim xIGSTAmt0, xIgstAmt_25, xIgstAmt3, xIGSTAmt5, xIGSTAmt12, xIGSTAmt18, xIGSTAmt28 As Double
    Dim xIGSTTax5, xIgstTax_25, xIgstTax3, xIGSTTax12, xIGSTTax18, xIGSTTax28 As Double
    Dim tIGSTTax5, tIgstTax_25, tIgstTax3, tIGSTTax12, tIGSTTax18, tIGSTTax28 As Double

    Dim tSGSTAmt0, tSGSTAmt_25, tSGSTAmt3, tSGSTAmt5, tSGSTAmt12, tSGSTAmt18, tSGSTAmt28 As Double
    Dim xSGSTAmt0, xSGSTAmt_25, xSGSTAmt3, xSGSTAmt5, xSGSTAmt12, xSGSTAmt18, xSGSTAmt28 As Double
    Dim xSGSTTax5, xSGSTTax_25, xSGSTTax3, xSGSTTax12, xSGSTTax18, xSGSTTax28 As Double
    Dim tSGSTTax5, tSGSTTax_25, tSGSTTax3, tSGSTTax12, tSGSTTax18, tSGSTTax28 As Double

    Dim tCGSTAmt0, tCGSTAmt_25, tCGSTAmt3, tCGSTAmt5, tCGSTAmt12, tCGSTAmt18, tCGSTAmt28 As Double
    Dim xCGSTAmt0, xCGSTAmt_25, xCGSTAmt3, xCGSTAmt5, xCGSTAmt12, xCGSTAmt18, xCGSTAmt28 As Double
    Dim xCGSTTax5, xCGSTTax_25, xCGSTTax3, xCGSTTax12, xCGSTTax18, xCGSTTax28 As Double
    Dim tCGSTTax5, tCGSTTax_25, tCGSTTax3, tCGSTTax12, tCGSTTax18, tCGSTTax28 As Double

    ''' <summary>
    ''' Single totals per tax family, kept apart from the per-suffix sets above.
    ''' </summary>
    Dim tTaxableIGST, tIgstAmt As Double
    Dim tTaxableSGST, tSgstAmt As Double
    Dim tTaxableCGST, tCgstAmt As Double

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form still disposes its handle and child controls even if
        ' releasing components throws.
        Try
            ' components is released only on an explicit Dispose, when disposing is True. It stays
            ' Nothing when no designer components were created, and the check covers that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
