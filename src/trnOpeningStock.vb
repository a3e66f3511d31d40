Imports System.Data.OleDb
Imports JalriVia.DBConn

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnOpeningStock
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every Friend field here can be reached by any code in the same assembly, not only this form.
    ''' WithEvents lets a method whose Handles clause names the field receive that object's events.
    ''' Assigning a different object to the field moves those handlers from the old object to the
    ''' new one. A column object does nothing until it is in a grid's Columns collection, and
    ''' setting the field to Nothing does not take the column out of any grid that holds it.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Code that reaches a column through its field keeps working if the column is moved. Code that
    ''' indexes a row's Cells by number depends on the column's position. Code that indexes Cells by
    ''' name uses the column's Name property, which need not match the field name.
    ''' </summary>
    Friend WithEvents Column77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Values set from code keep their own type, such as Double. A value the user types is parsed
    ''' to the column's ValueType, which for a text box column is String unless set otherwise. Code
    ''' that reads these cells should convert the value rather than cast it.
    ''' </summary>
    Friend WithEvents NetSCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is always a String, so any number read from it must be converted. CDbl("12.5") gives
    ''' 12.5, but CDbl on text that is not a number throws InvalidCastException and follows the
    ''' current culture's decimal separator. Val always reads a period as the decimal point and
    ''' stops at the first character it cannot read, so Val("12.5g") gives 12.5 and Val("abc") gives
    ''' 0.
    ''' </summary>
    Friend WithEvents txtGross As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Setting a Panel's Enabled to False disables every control inside it. While the panel is
    ''' disabled, each child's own Enabled property also reads False, even though it was never set
    ''' on that child.
    ''' </summary>
    Friend WithEvents pnlModi As System.Windows.Forms.Panel
    ''' <summary>
    ''' Neither a user click nor a call to PerformClick raises Click on a disabled button, so a
    ''' handler bound through Handles does not run while the button is disabled.
    ''' </summary>
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    ''' <summary>
    ''' Inside this form the bare name HeaderText means this Label. The DataGridViewColumn property
    ''' of the same name must be reached through a column, as in Column1.HeaderText.
    ''' </summary>
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column4 is the only combo-box column. A cell value that is not among its items raises the
    ''' grid's DataError event when the cell is formatted, so values loaded into it must match the
    ''' item list.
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
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A DataGridView with AllowUserToAddRows set to True keeps one empty new row at the end.
    ''' Rows.Count is therefore one more than the number of filled rows, and that row's cells read
    ''' Nothing. Loops over the rows have to skip it by checking IsNewRow.
    ''' </summary>
    Friend WithEvents DeleteGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The field is typed as DGVControl, so only the members and events that DGVControl has can be
    ''' reached through it.
    ''' </summary>
    Friend WithEvents ItemGrid As DGVControl
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A TextBox accepts any text, so a date held here becomes a date only once it is parsed. CDate
    ''' and Date.Parse follow the current culture, so "03/04" can read as March 4 on one machine and
    ''' 3 April on another.
    ''' </summary>
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Integer.Parse("2.5") throws FormatException, whereas CInt("2.5") accepts the text and rounds
    ''' it, so the two ways of reading a piece count behave differently on fractional input.
    ''' </summary>
    Friend WithEvents txtPcs As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtItems As System.Windows.Forms.TextBox
    Friend WithEvents Header As System.Windows.Forms.Panel
    ''' <summary>
    ''' Value is always a DateTime between MinDate and MaxDate, and assigning a date outside that
    ''' range throws ArgumentOutOfRangeException. Value also keeps the time of day, so checking
    ''' whether two Values fall on the same day needs .Date on both.
    ''' </summary>
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Voucher numbers held as text sort and compare as text, so "10" comes before "9" unless both
    ''' are padded to the same width or converted to numbers first.
    ''' </summary>
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Variable Declaration"
    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. They live as long as the form
    ''' instance and keep their last value between event handlers. Numbers start at 0, strings at
    ''' Nothing and Booleans at False.
    ''' </summary>
    Dim Flag As Int32
    ''' <summary>
    ''' While this reader is open its connection cannot run another command, so it must be closed
    ''' before that connection is used again.
    ''' </summary>
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' Integer and Int32 are the same 32-bit type, so x and Flag both range from -2,147,483,648 to
    ''' 2,147,483,647.
    ''' </summary>
    Dim x As Integer
    ''' <summary>
    ''' In VB.NET an As clause covers every name in its list, so cVType, xControlNo and xCsCr are
    ''' all String.
    ''' </summary>
    Dim cVType, xControlNo, xCsCr As String
    ''' <summary>
    ''' cRow, cCol and i are all Integer. i is one field shared by every method that loops with it,
    ''' so a loop that calls another method using i will have its counter changed underneath it.
    ''' </summary>
    Dim cRow, cCol, i As Integer
    ''' <summary>
    ''' All five are Double and start at 0. Because they persist between calls, a total summed again
    ''' without first being reset adds onto the previous sum.
    ''' </summary>
    Dim tGross, tOthers, tTax, tPayable, tPaid As Double
    ''' <summary>
    ''' Double is binary floating point, so 0.1 + 0.2 gives 0.30000000000000004. A total tested for
    ''' equality, or shown without rounding or a format string, can show such trailing digits.
    ''' </summary>
    Dim tMaking As Double
    ''' <summary>
    ''' Dividing Doubles by zero does not throw: 5 / 0 gives Infinity and 0 / 0 gives NaN, and
    ''' either value carries through every later sum. The \ integer-division operator does throw
    ''' DivideByZeroException when the divisor is zero.
    ''' </summary>
    Dim TaxPer As Double
    Dim Karat As Double
    Dim PurityPer As Double
    Dim GoldRate As Double
    Dim SilverRate As Double
    Dim GoldGm As Double
    Dim SilverGm As Double
    ''' <summary>
    ''' MetalName starts as Nothing, so MetalName.Length throws NullReferenceException until the
    ''' field is assigned, while Len(MetalName) returns 0.
    ''' </summary>
    Dim MetalName As String
    ''' <summary>
    ''' vDate holds a date as text, so comparing or sorting it as a string follows date order only
    ''' when the format puts the year first.
    ''' </summary>
    Dim vDate As String
    ''' <summary>
    ''' Integer arithmetic in VB is overflow-checked unless the project turns the check off, so
    ''' counting past 2,147,483,647 throws OverflowException rather than wrapping to a negative
    ''' number.
    ''' </summary>
    Dim SlNo As Integer
    ''' <summary>
    ''' Under the default Option Compare Binary, the = operator compares strings case-sensitively,
    ''' so "Y" = "y" is False unless both sides are normalised first.
    ''' </summary>
    Dim ApplyTounch As String
    Dim CalFormula As Integer
    Dim PicGSTManual As String
    ''' <summary>
    ''' Qty, Rate and Tax are all Double.
    ''' </summary>
    Dim Qty, Rate, Tax As Double
    ''' <summary>
    ''' Assigning a Double to xPcs rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Dim xPcs As Integer
    ''' <summary>
    ''' String equality counts trailing spaces, so "A1 " and "A1" differ unless one side is trimmed.
    ''' This matters when codes come from fixed-width database fields or from user input.
    ''' </summary>
    Dim xCode As String
    ''' <summary>
    ''' DivBy, Purity, Making, xAlloy and xPureWt are all Double; the As clause applies to the whole
    ''' list.
    ''' </summary>
    Dim DivBy, Purity, Making, xAlloy, xPureWt As Double
    ''' <summary>
    ''' MakingPer and Unit are both String.
    ''' </summary>
    Dim MakingPer, Unit As String
    Dim ArtName As String
    ''' <summary>
    ''' CDbl(Nothing) returns 0, but CDbl(DBNull.Value) throws InvalidCastException. A value taken
    ''' from a data reader or a DataTable therefore needs an IsDBNull check before it is converted
    ''' into this field.
    ''' </summary>
    Dim xCp As Double
    ''' <summary>
    ''' An unassigned string joined with the &amp; operator adds no characters and raises no error.
    ''' Text built from Paymd before it is set therefore goes ahead silently instead of failing.
    ''' </summary>
    Dim Paymd As String
    ''' <summary>
    ''' xChecked starts False on every new form instance and is never reset between vouchers unless
    ''' code assigns it.
    ''' </summary>
    Dim xChecked As Boolean
#End Region

End Class
