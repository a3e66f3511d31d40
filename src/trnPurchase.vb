Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets any method in the partial class attach to this column's events with a
    ''' Handles clause, and assigning a new object to the field moves those handlers from the old
    ''' column to the new one.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ColumnN fields are declared in an order that does not follow their numbers. The order in
    ''' which the columns are added to the grid fixes where each one shows, not the order they are
    ''' declared in here.
    ''' </summary>
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column4 and Column16 are combo box columns. A cell value that is not in the column's item
    ''' list raises the grid's DataError event, so any value loaded into them must match an entry.
    ''' </summary>
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' Column14 sits between Column4 and Column3 in this list. Code that reaches cells by index
    ''' rather than by name must use the grid's column order, which these declarations do not set.
    ''' </summary>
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
    ''' <summary>
    ''' PureWT and NetSCp do not follow the ColumnN pattern. Code that looks up a column by its Name
    ''' string must use these names exactly as written.
    ''' </summary>
    Friend WithEvents PureWT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Button1 and Button2 are both Button objects. A Click handler for either must name it in its
    ''' Handles clause, or wire it with AddHandler.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' The DataGridViewTextBoxColumnN numbers are counted apart from the ColumnN numbers. So
    ''' Column18 and DataGridViewTextBoxColumn18 are different objects, and renaming one does not
    ''' affect the other.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A text box for the voucher date is declared alongside dtpVoucherDate. Its Text is a String
    ''' that must be parsed before date arithmetic, while the picker's Value is already a DateTime.
    ''' </summary>
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetSCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Customer details are held in plain text boxes, so each value read back is a String and is
    ''' empty rather than Nothing when the user typed nothing.
    ''' </summary>
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtPaidAmt and txtInvAmt hold numbers as text. Val("") returns 0, but CDbl("") throws
    ''' InvalidCastException, so the conversion chosen decides how an empty box behaves.
    ''' </summary>
    Friend WithEvents txtPaidAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtInvAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls placed inside a Panel follow its Enabled and Visible state. Disabling pnlModi
    ''' disables every control within it, even if each child's own Enabled is True.
    ''' </summary>
    Friend WithEvents pnlModi As System.Windows.Forms.Panel
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    ''' <summary>
    ''' cmdTop, cmdPrevious, cmdNext and cmdBottom are four separate buttons. Each needs its own
    ''' handler, or one handler that lists all four in its Handles clause.
    ''' </summary>
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    ''' <summary>
    ''' ItemGrid is typed as DGVControl rather than DataGridView, so only members that DGVControl
    ''' exposes can be reached through this field.
    ''' </summary>
    Friend WithEvents ItemGrid As DGVControl
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtPcs holds a count as text. Assigning it to the Integer xPcs with Option Strict Off
    ''' converts and rounds it, and a non-numeric entry throws InvalidCastException.
    ''' </summary>
    Friend WithEvents txtPcs As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtItems As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' Math.Round uses banker's rounding by default, so 2.5 rounds to 2 and 3.5 rounds to 4. Any
    ''' round-off figure computed that way differs from half-up rounding only at exact halves.
    ''' </summary>
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When nothing is chosen, a ComboBox has SelectedIndex -1 and SelectedItem Nothing. Code that
    ''' reads the chosen tax type must handle that case before calling members on the item.
    ''' </summary>
    Friend WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Header As System.Windows.Forms.Panel
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents txtOthers As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMakingCharge As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtGross As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column77 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' DeleteGrid is a separate grid from ItemGrid. Rows cannot belong to both, so moving an entry
    ''' from one to the other means copying its cell values into a new row.
    ''' </summary>
    Friend WithEvents DeleteGrid As DataGridView
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPureWt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGrWt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtRefNo and txtRemark are free text. Values in them may contain quotes, which break any SQL
    ''' command built by joining strings unless passed as OleDbParameter values.
    ''' </summary>
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtGSTno As System.Windows.Forms.TextBox
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtTaxableAmt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtDisPer and txtDisAmt are two independent boxes. Editing one changes nothing in the other
    ''' unless a handler recomputes it. For example, 2 percent of 50,000 gives an amount of 1,000
    ''' only after such a recompute.
    ''' </summary>
    Friend WithEvents txtDisPer As System.Windows.Forms.TextBox
    Friend WithEvents txtDisAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    ''' <summary>
    ''' The amount, percent and base boxes for TCS are three separate text boxes. None of them
    ''' updates the others by itself.
    ''' </summary>
    Friend WithEvents txtTCSAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtTCSPer As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtTCSOn As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SGST, CGST and IGST amounts each have their own box. Clearing one leaves the other two
    ''' showing their last values.
    ''' </summary>
    Friend WithEvents txtSGSTAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtCGSTAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtIGSTAmt As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share one container exclude each other, so checking one clears the other.
    ''' Both can still read Checked = False before the user picks either.
    ''' </summary>
    Friend WithEvents rbCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbCredit As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmdPrint is declared WithEvents like the other buttons, so its Click handler is attached
    ''' through a Handles clause.
    ''' </summary>
    Friend WithEvents cmdPrint As System.Windows.Forms.Button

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
    ''' <summary>
    ''' A Double field starts at 0. If tDisc is not reset, a discount added up while showing one
    ''' voucher is still there when the next one is worked out.
    ''' </summary>
    Dim tDisc As Double
    ''' <summary>
    ''' xControlNo and xCsCr are Strings. They start as Nothing, so comparing them with "" using =
    ''' is True, but calling .Trim on them throws NullReferenceException.
    ''' </summary>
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
    ''' <summary>
    ''' Double sums can carry binary fractions. For example, 0.1 + 0.2 gives 0.30000000000000004, so
    ''' paid and payable totals compared with = may differ unless they are rounded first.
    ''' </summary>
    Dim tPaid As Double
    Dim tMaking As Double
    Dim TaxPer As Double
    ''' <summary>
    ''' All six names in this list are Double.
    ''' </summary>
    Dim Karat, PurityPer, GoldRate, SilverRate, GoldGm, SilverGm As Double
    ''' <summary>
    ''' MetalName and xMetalName are separate fields. Setting one leaves the other unchanged, so
    ''' code that reads both must assign both.
    ''' </summary>
    Dim MetalName As String
    Dim xMetalName As String
    ''' <summary>
    ''' vDate is a String, not a Date, so comparisons are made on text. For example, "10/01" sorts
    ''' before "9/01" because the character '1' comes before '9'.
    ''' </summary>
    Dim vDate As String
    Dim TaxType As String
    Dim TrnCode As String
    Dim xPartyType As String
    Dim xOBillNo As String
    Dim xOPCode As String
    Dim Qty As Double
    Dim Rate As Double
    Dim Tax As Double
    ''' <summary>
    ''' xPcs is an Integer while Qty is a Double. Assigning 2.5 to xPcs with Option Strict Off gives
    ''' 2, and 3.5 gives 4, because the conversion uses banker's rounding.
    ''' </summary>
    Dim xPcs As Integer
    ''' <summary>
    ''' A Boolean field starts as False and keeps whatever value was last set, even after a new
    ''' voucher is loaded into the same form instance.
    ''' </summary>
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
    ''' <summary>
    ''' Purity here and PurityPer in the earlier list are distinct Doubles. A value stored in one is
    ''' not visible through the other.
    ''' </summary>
    Dim Purity As Double
    Dim Making As Double
    Dim xAlloy As Double
    Dim xPureWt As Double
    ''' <summary>
    ''' MakingPer is a String while Making is a Double. With Option Strict Off, "12" * 2 yields 24,
    ''' but "" * 2 throws InvalidCastException.
    ''' </summary>
    Dim MakingPer As String
    Dim Unit As String
    Dim ArtName As String
    Dim xCp As Double
    Dim Paymd As String
    Dim gInvoiceValue As Double
    ''' <summary>
    ''' The xOld fields keep their values until they are overwritten. A second voucher opened in the
    ''' same form instance still finds the first voucher's figures in them unless they are reset.
    ''' </summary>
    Dim xOldIgst As Double
    Dim xOldSgst As Double
    Dim xOldCgst As Double
    Dim xOldTaxable As Double
    Dim xOldRO As Double
    Dim CsId As String
    ''' <summary>
    ''' SlNo is an Integer. VB checks overflow by default, so incrementing past 2,147,483,647 throws
    ''' OverflowException instead of wrapping around.
    ''' </summary>
    Dim SlNo As Integer
    Dim tVatable As Double
    Dim tVat As Double
    Dim xAvItemdis As Double
    
    ''' <summary>
    ''' ApplyTounch and ApplyWastage are Strings, not Booleans. Under the default Option Compare
    ''' Binary, "Y" = "y" is False, so the case of a stored flag matters.
    ''' </summary>
    Dim ApplyTounch As String
    Dim ApplyWastage As String
    ''' <summary>
    ''' CalFormula starts at 0. A Select Case on it with no Case 0 or Case Else branch runs no
    ''' branch at all until it is set.
    ''' </summary>
    Dim CalFormula As Integer
    Dim PicGSTManual As String
    
    ''' <summary>
    ''' xLTaxable3 and tLTaxable3 follow the x and t pairing used by the tax fields. Each is its own
    ''' Double, so copying one into the other needs an explicit assignment.
    ''' </summary>
    Dim xLTaxable3 As Double
    Dim tLTaxable3 As Double
    Dim xTaxable As Double
    Dim xTax As Double
    
    ''' <summary>
    ''' xLedGold, xLedSilver and xLedOther start at 0 and keep their values between handler calls
    ''' like every other field here.
    ''' </summary>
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
    ''' <summary>
    ''' VB identifiers are case-insensitive, so tIGSTAmt0 and tIgstAmt0 name the same field. This is
    ''' why the mixed casing across these groups cannot create two separate variables.
    ''' </summary>
    Dim tIGSTAmt0 As Double
    ''' <summary>
    ''' The underscore in tIgstAmt_25 is an ordinary identifier character. A dot cannot appear in a
    ''' name, so the suffix cannot be written with one.
    ''' </summary>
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
    ''' <summary>
    ''' In the Tax group, suffix 5 is declared before _25 and 3, unlike the Amt group. Declaration
    ''' order has no effect on values or behaviour.
    ''' </summary>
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
