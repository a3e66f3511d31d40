' Declares the fields of a Windows Forms window: a designer-marked partial class deriving from
' Form that holds its controls, grid columns and per-instance working values. The controls are
' Friend WithEvents fields, so any method of the class with a Handles clause naming one of them is
' bound to it automatically, and assigning another control to that field moves the binding. Four
' fields are typed as JalriVia.DGVControl, with text-box and combo-box column objects declared as
' separate fields beside them. The plain Dim fields after the controls keep state between calls on
' one form instance and start at their type defaults. The class also exposes its own DataError
' event with the grid data-error handler signature.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnKachhiPurchaseWS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A column field only becomes part of a grid once it is added to that grid's Columns
    ''' collection, which these declarations alone do not do, so check every Columns list before
    ''' renaming or removing one of these fields.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This grid field uses the JalriVia.DGVControl type rather than the stock DataGridView, so a
    ''' Handles clause naming DeleteGrid must match an event that this type exposes.
    ''' </summary>
    Friend WithEvents DeleteGrid As JalriVia.DGVControl
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In a combo-box column the cell value must match one of the column's items or data-source
    ''' values; otherwise the grid raises its data-error event, whose arguments have the same type
    ''' as the DataError event declared at the end of this class.
    ''' </summary>
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleGridSmall As JalriVia.DGVControl
    ''' <summary>
    ''' These text boxes hold amounts and weights only as strings in their Text property, so any
    ''' arithmetic on them must convert the text to a number first.
    ''' </summary>
    Friend WithEvents txtLabourAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtSilverWtforLabour As System.Windows.Forms.TextBox

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTotalSilverToAdjust As System.Windows.Forms.TextBox
    Friend WithEvents txtOldInvNo As System.Windows.Forms.TextBox
    Friend WithEvents txtClearSilver As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmt As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column16 is the only combo-box column in this run of text-box columns, so the same
    ''' item-matching rule on cell values applies to it.
    ''' </summary>
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents dgvPurchase As JalriVia.DGVControl
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The DateTimePicker and txtVoucherDate are separate controls, so a value set in one does not
    ''' appear in the other unless code copies it.
    ''' </summary>
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declaring the buttons WithEvents lets Click handlers attach through Handles clauses instead
    ''' of AddHandler calls.
    ''' </summary>
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFineSilverToRec As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMakingCharge As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvRecd As JalriVia.DGVControl
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFineSilverRecd As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTotalFineSilver As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSilverRate As System.Windows.Forms.TextBox
    Friend WithEvents txtNetLabour As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCashDep As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFinalTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtLessSilver As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtLessLabour As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtOldFineSilver As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtOldLabour As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtOldAmount As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The checkbox state is read through its Checked property, and changes raise CheckedChanged,
    ''' which a Handles clause on this field would receive.
    ''' </summary>
    Friend WithEvents chkAdjustLabour As System.Windows.Forms.CheckBox
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A class-level Dim is private to the form instance, so Flag starts at 0 for each new form and
    ''' keeps its value between event handlers.
    ''' </summary>
    Dim Flag As Integer

    ''' <summary>
    ''' In VB.NET a single As clause types every name in the list, so both of these fields are
    ''' String and start as Nothing.
    ''' </summary>
    Dim cVType, TrnCode As String
    ''' <summary>
    ''' Both pairs are Integer and start at 0, a valid grid row and column index, so a zero value
    ''' does not show that no cell has been recorded.
    ''' </summary>
    Dim cIRRow, cIRCol As Integer
    Dim cIGRow, cIGCol As Integer
    ''' <summary>
    ''' These rate and weight fields are Double and start at 0 until code assigns them.
    ''' </summary>
    Dim GoldRate, SilverRate As Double
    Dim GoldGm, SilverGm As Double
    Dim MetalName As String
    ''' <summary>
    ''' All three totals are Double and start at 0, so running totals must be reset by code before a
    ''' new set of rows is summed.
    ''' </summary>
    Dim tGross, tVAT, tMaking As Double
    ''' <summary>
    ''' The date is held as text, so date comparisons or arithmetic on it need parsing, and the
    ''' result depends on the string format used when it is set.
    ''' </summary>
    Dim vDate As String
    Dim xControlno As String
    ''' <summary>
    ''' SaveBillOK starts False for each form instance.
    ''' </summary>
    Dim SaveBillOK As Boolean

    ''' <summary>
    ''' This event belongs to the form and is distinct from any grid's own DataError event, so its
    ''' handlers receive nothing unless code in the class raises it with RaiseEvent, passing a
    ''' sender and a DataGridViewDataErrorEventArgs.
    ''' </summary>
    Public Event DataError As System.Windows.Forms.DataGridViewDataErrorEventHandler

End Class
