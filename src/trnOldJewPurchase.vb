Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class trnOldJewPurchase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these fields reachable from any code in the same assembly, not only from this
    ''' form. WithEvents lets methods bind to their events with Handles clauses. Assigning a new
    ''' object to such a field moves those bindings from the old object to the new one, and
    ''' assigning Nothing drops them.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Inside this form the bare name HeaderText means this Label. A grid column's header caption
    ''' therefore has to be reached through the column, as in Column1.HeaderText, and never by the
    ''' name alone.
    ''' </summary>
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    ''' <summary>
    ''' Each column field refers to one column object, and a column can belong to only one grid at a
    ''' time. Adding the same object to a second DataGridView raises InvalidOperationException, so a
    ''' grid that needs the same layout needs its own column objects.
    ''' </summary>
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The txtCs boxes hold plain text, so values in txtCsCode, txtCsPin and txtCsPhone keep
    ''' leading zeros only while they stay strings. Converting one to a number drops them: "0042"
    ''' becomes 42 and cannot be turned back into the typed value.
    ''' </summary>
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Button raises Click both for a mouse or keyboard press and for a PerformClick call. When
    ''' the button's Enabled is False, neither of these reaches the handler.
    ''' </summary>
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Header As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A new cell in a text box column holds Nothing as its Value until something is written to it.
    ''' Code that reads a number from a cell has to test for Nothing or DBNull before converting.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetSCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each button is a separate WithEvents field. One handler can list several of them in a single
    ''' Handles clause, and it then receives the button that was clicked as its sender argument.
    ''' </summary>
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ItemGrid is typed as JalriVia.DGVControl, while DeleteGrid is a plain DataGridView. Code
    ''' written against the members of one grid type does not necessarily compile or behave the same
    ''' against the other.
    ''' </summary>
    Friend WithEvents ItemGrid As JalriVia.DGVControl
    ''' <summary>
    ''' A combo box column accepts only the values listed in its items or data source. A cell whose
    ''' Value is not on that list raises the grid's DataError event when the cell is drawn or
    ''' formatted, so values loaded into it must match the list exactly.
    ''' </summary>
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PureWT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Controls placed on a Panel follow it. Setting the panel's Visible to False hides every
    ''' child, and setting its Enabled to False makes every child report Enabled as False even if
    ''' its own flag was never changed.
    ''' </summary>
    Friend WithEvents pnlModi As System.Windows.Forms.Panel
    ''' <summary>
    ''' These four buttons are independent controls. Enabling or hiding one does not affect the
    ''' others unless code sets each one, or sets a panel that contains them.
    ''' </summary>
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents Column56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' txtVoucherDate holds a date as free text that nothing checks. dtpVoucherDate.Value, by
    ''' contrast, is always a valid DateTime between the picker's MinDate and MaxDate. Moving a
    ''' value from the text box into the picker can therefore fail on badly typed or out-of-range
    ''' text.
    ''' </summary>
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' DeleteGrid is a standard DataGridView. Rows and cells read from it follow the plain Windows
    ''' Forms rules, including a Value of Nothing for cells never written.
    ''' </summary>
    Friend WithEvents DeleteGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' txtPcs.Text is a String, and the way it is converted decides what bad input does.
    ''' Integer.Parse raises FormatException on text that is not a whole number. Val reads leading
    ''' digits and stops, so Val("12 pcs") gives 12 and Val("abc") gives 0 with no error.
    ''' </summary>
    Friend WithEvents txtPcs As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtItems As System.Windows.Forms.TextBox
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The voucher number is shown as text. Sorting or comparing it as text orders "10" before "9",
    ''' so any ordering by number needs a numeric conversion first.
    ''' </summary>
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Writing a Double into txtGross with plain ToString shows every digit the sum carries, so 0.1
    ''' + 0.2 appears as 0.30000000000000004. Formatting with "0.00" shows 0.30.
    ''' </summary>
    Friend WithEvents txtGross As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level declares Private fields. They live as long as the form, so a value set
    ''' while one voucher is shown stays in place for the next one until code assigns it again.
    ''' </summary>
    Dim Flag As Integer
    ''' <summary>
    ''' The whole form keeps a single reader field. While it is open, the connection it reads from
    ''' can't run another command, so it has to be closed before the next query on that connection.
    ''' </summary>
    Dim dr1 As OleDbDataReader
    Dim x As Integer
    ''' <summary>
    ''' These String fields start as Nothing until assigned. The &amp; operator joins Nothing as no
    ''' text, but calling a method on one, such as Trim, before anything is assigned raises
    ''' NullReferenceException.
    ''' </summary>
    Dim cVType As String
    Dim xControlNo As String
    Dim xCsCr As String
    ''' <summary>
    ''' i is a form field, not a local. A loop that counts with it shares the counter with every
    ''' other method that also uses i, so a call made inside such a loop can move it.
    ''' </summary>
    Dim cRow As Integer, cCol As Integer, i As Integer
    ''' <summary>
    ''' These totals are Double, so every sum carries binary rounding. Round them before comparing
    ''' two totals or showing them.
    ''' </summary>
    Dim tGross As Double, tOthers As Double, tTax As Double, tPayable As Double, tPaid As Double, tMaking As Double, TaxPer As Double
    ''' <summary>
    ''' Both fields start at 0 when the form is created. A decimal such as 91.6 is stored only
    ''' approximately in a Double, so a value derived from it can show extra trailing digits unless
    ''' it is rounded or formatted.
    ''' </summary>
    Dim Karat As Double, PurityPer As Double
    ''' <summary>
    ''' Any amount built by multiplying these weights and rates carries Double rounding. For
    ''' example, 0.1 g times a rate of 3 gives 0.30000000000000004, not 0.3, so amounts should be
    ''' rounded to the currency's places before they are stored or compared.
    ''' </summary>
    Dim GoldRate As Double, SilverRate As Double, GoldGm As Double, SilverGm As Double
    ''' <summary>
    ''' With VB's default Option Compare Binary, the = operator on strings is case-sensitive, so
    ''' "Gold" and "GOLD" in MetalName would not be equal.
    ''' </summary>
    Dim MetalName As String
    ''' <summary>
    ''' vDate is a String, not a Date, so any comparison on it is textual and its format decides how
    ''' dates order.
    ''' </summary>
    Dim vDate As String
    ''' <summary>
    ''' In VB.NET a name without its own As clause takes the type of the next As clause, so Qty and
    ''' Rate are Double like Tax, not Object. Adding an As to one of them, or moving them in the
    ''' list, changes their types. DivBy is a Double too, so dividing by it when it is zero gives
    ''' Infinity or NaN instead of raising an error. Any zero check has to be written out.
    ''' </summary>
    Dim SlNo As Integer, Qty, Rate, Tax As Double, xPcs As Integer, xCode As String, DivBy As Double, Purity As Double, Making As Double
    ''' <summary>
    ''' By the same rule xAlloy is a Double, the type named after xPureWt.
    ''' </summary>
    Dim xAlloy, xPureWt As Double
    ''' <summary>
    ''' MakingPer is a String while Making is a Double. Arithmetic between them needs a conversion
    ''' from text, and a conversion such as CDbl raises InvalidCastException when MakingPer holds
    ''' text that is not a number.
    ''' </summary>
    Dim MakingPer As String
    ''' <summary>
    ''' Every name here has its own As clause, unlike the lists above, so each keeps exactly the
    ''' type written beside it. Reordering these names does not change any type.
    ''' </summary>
    Dim Unit As String, ArtName As String, xCp As Double, Paymd As String
End Class
