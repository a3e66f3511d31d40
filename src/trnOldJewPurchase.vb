Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class trnOldJewPurchase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents cmdRemove As System.Windows.Forms.Button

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
    Dim Karat As Double, PurityPer As Double
    Dim GoldRate As Double, SilverRate As Double, GoldGm As Double, SilverGm As Double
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
    Dim MakingPer As String
    Dim Unit As String, ArtName As String, xCp As Double, Paymd As String
End Class
