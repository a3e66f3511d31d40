Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column4 and Column16 are combo box columns. A cell value that is not in the column's item
    ''' list raises the grid's DataError event, so any value loaded into them must match an entry.
    ''' </summary>
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PureWT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' An Integer field starts at 0 each time the form is created and keeps its value until code
    ''' changes it.
    ''' </summary>
    Dim Flag As Integer
#Region "Variable"
    ''' <summary>
    ''' An open OleDbDataReader holds its connection until Close is called. As a form field it
    ''' survives between handlers, so it must be closed before it is reassigned or before the
    ''' connection is used for another command.
    ''' </summary>
    Dim dr1 As OleDbDataReader
    Dim x As Integer
    ''' <summary>
    ''' String fields start as Nothing. The &amp; operator treats Nothing as empty, but calling a
    ''' member such as Length on it throws.
    ''' </summary>
    Dim cVType As String
    Dim tDisc As Double
    Dim xControlNo As String
    
    Dim xCsCr As String
    ''' <summary>
    ''' In VB.NET both cRow and cCol are Integer, because the As clause applies to every name in the
    ''' list.
    ''' </summary>
    Dim cRow, cCol As Integer
    Dim i As Integer
    ''' <summary>
    ''' These are form fields, not locals, so they keep their values across calls. Any field used to
    ''' add up values must be zeroed before each fresh pass, or the previous pass's total carries
    ''' over.
    ''' </summary>
    Dim tGross As Double
    Dim tOthers As Double
    Dim tPayable As Double
    Dim tPaid As Double
    Dim tMaking As Double
    Dim TaxPer As Double
    ''' <summary>
    ''' All six names in this list are Double.
    ''' </summary>
    Dim Karat, PurityPer, GoldRate, SilverRate, GoldGm, SilverGm As Double
    Dim MetalName As String
    Dim xMetalName As String
    Dim vDate As String
    Dim TaxType As String
    Dim TrnCode As String
    Dim xPartyType As String
    Dim xOBillNo As String
    Dim xOPCode As String
    Dim Qty As Double
    Dim Rate As Double
    Dim Tax As Double
    Dim xPcs As Integer
    Dim xChecked As Boolean
    ''' <summary>
    ''' xGrpCode and xCode are both String.
    ''' </summary>
    Dim xGrpCode, xCode As String
    ''' <summary>
    ''' A Double field starts at 0, so dividing by DivBy before it is set gives Infinity or NaN
    ''' instead of raising an error.
    ''' </summary>
    Dim DivBy As Double
    Dim Purity As Double
    Dim Making As Double
    Dim xAlloy As Double
    Dim xPureWt As Double
    Dim MakingPer As String
    Dim Unit As String
    Dim ArtName As String
    Dim xCp As Double
    Dim Paymd As String
    Dim gInvoiceValue As Double
    Dim xOldIgst As Double
    Dim xOldSgst As Double
    Dim xOldCgst As Double
    Dim xOldTaxable As Double
    Dim xOldRO As Double
    Dim CsId As String
    Dim SlNo As Integer
    Dim tVatable As Double
    Dim tVat As Double
    Dim xAvItemdis As Double
    
    Dim ApplyTounch As String
    Dim ApplyWastage As String
    Dim CalFormula As Integer
    Dim PicGSTManual As String
    
    Dim xLTaxable3 As Double
    Dim tLTaxable3 As Double
    Dim xTaxable As Double
    Dim xTax As Double
    
    Dim xLedGold As Double
    Dim xLedSilver As Double
    Dim xLedOther As Double
    
    'IGST
    Dim xHSNCode As String
    ''' <summary>
    ''' Each rate suffix (0, _25, 3, 5, 12, 18, 28) has a t and an x field for Amt under IGST, SGST
    ''' and CGST. Tax fields exist for every suffix except 0, so code that loops over the suffixes
    ''' cannot treat the three groups as identical for that slab.
    ''' </summary>
    Dim xIgstPer As Double
    Dim xCgstPer As Double
    Dim xSgstPer As Double
    Dim tIGSTAmt0 As Double
    Dim tIgstAmt_25 As Double
    Dim tIgstAmt3 As Double
    Dim tIGSTAmt5 As Double
    Dim tIGSTAmt12 As Double
    Dim tIGSTAmt18 As Double
    Dim tIGSTAmt28 As Double
    Dim xIGSTAmt0 As Double
    Dim xIgstAmt_25 As Double
    Dim xIgstAmt3 As Double
    Dim xIGSTAmt5 As Double
    Dim xIGSTAmt12 As Double
    Dim xIGSTAmt18 As Double
    Dim xIGSTAmt28 As Double
    Dim xIGSTTax5 As Double
    Dim xIgstTax_25 As Double
    Dim xIgstTax3 As Double
    Dim xIGSTTax12 As Double
    Dim xIGSTTax18 As Double
    Dim xIGSTTax28 As Double
    Dim tIGSTTax5 As Double
    Dim tIgstTax_25 As Double
    Dim tIgstTax3 As Double
    Dim tIGSTTax12 As Double
    Dim tIGSTTax18 As Double
    Dim tIGSTTax28 As Double
    
    'sGST
    Dim tSGSTAmt0 As Double
    Dim tSGSTAmt_25 As Double
    Dim tSGSTAmt3 As Double
    Dim tSGSTAmt5 As Double
    Dim tSGSTAmt12 As Double
    Dim tSGSTAmt18 As Double
    Dim tSGSTAmt28 As Double
    Dim xSGSTAmt0 As Double
    Dim xSGSTAmt_25 As Double
    Dim xSGSTAmt3 As Double
    Dim xSGSTAmt5 As Double
    Dim xSGSTAmt12 As Double
    Dim xSGSTAmt18 As Double
    Dim xSGSTAmt28 As Double
    Dim xSGSTTax5 As Double
    Dim xSGSTTax_25 As Double
    Dim xSGSTTax3 As Double
    Dim xSGSTTax12 As Double
    Dim xSGSTTax18 As Double
    Dim xSGSTTax28 As Double
    Dim tSGSTTax5 As Double
    Dim tSGSTTax_25 As Double
    Dim tSGSTTax3 As Double
    Dim tSGSTTax12 As Double
    Dim tSGSTTax18 As Double
    Dim tSGSTTax28 As Double

    'cGST
    Dim tCGSTAmt0 As Double
    Dim tCGSTAmt_25 As Double
    Dim tCGSTAmt3 As Double
    Dim tCGSTAmt5 As Double
    Dim tCGSTAmt12 As Double
    Dim tCGSTAmt18 As Double
    Dim tCGSTAmt28 As Double
    Dim xCGSTAmt0 As Double
    Dim xCGSTAmt_25 As Double
    Dim xCGSTAmt3 As Double
    Dim xCGSTAmt5 As Double
    Dim xCGSTAmt12 As Double
    Dim xCGSTAmt18 As Double
    Dim xCGSTAmt28 As Double
    Dim xCGSTTax5 As Double
    Dim xCGSTTax_25 As Double
    Dim xCGSTTax3 As Double
    Dim xCGSTTax12 As Double
    Dim xCGSTTax18 As Double
    Dim xCGSTTax28 As Double
    Dim tCGSTTax5 As Double
    Dim tCGSTTax_25 As Double
    Dim tCGSTTax3 As Double
    Dim tCGSTTax12 As Double
    Dim tCGSTTax18 As Double
    Dim tCGSTTax28 As Double
    ''' <summary>
    ''' There is one taxable total for each tax kind, so IGST, SGST and CGST can each be summed
    ''' apart from the others.
    ''' </summary>
    Dim tTaxableIGST As Double
    Dim tTaxableSGST As Double
    Dim tTaxableCGST As Double


    'GST_40

    Dim tIGSTTax40 As Double
    Dim xIGSTTax40 As Double
    Dim xIGSTAmt40 As Double
    Dim tIGSTAmt40 As Double
    Dim tSGSTTax40 As Double
    Dim xSGSTTax40 As Double
    Dim xSGSTAmt40 As Double
    Dim tSGSTAmt40 As Double
    Dim tCGSTTax40 As Double
    Dim xCGSTTax40 As Double
    Dim xCGSTAmt40 As Double
    Dim tCGSTAmt40 As Double

#End Region

End Class
