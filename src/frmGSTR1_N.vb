' Defines the designer-managed side of a Windows Forms form, together with the private working
' state that every part of this partial class can share. The constructor builds the controls
' through InitializeComponent. Dispose releases the designer's component container before handing
' off to the base form. The many Double and String fields live at class level, so their values
' persist between method calls for as long as the form instance exists.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if releasing the component
        ' container throws, so the form's own window and handle resources are always freed.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched. The components container stays Nothing unless the designer
            ' created components that need it, so both checks are required.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses. Each field
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtFormName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtToDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFromDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents txtSubForm As System.Windows.Forms.TextBox
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtExcel As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCSV As System.Windows.Forms.RadioButton
    Friend WithEvents chkB2B As System.Windows.Forms.CheckBox
    Friend WithEvents chkB2CL As System.Windows.Forms.CheckBox
    Friend WithEvents chkB2CS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCDnr As System.Windows.Forms.CheckBox
    Friend WithEvents chkCDNur As System.Windows.Forms.CheckBox
    Friend WithEvents chkEXP As System.Windows.Forms.CheckBox
    Friend WithEvents chkHsnCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkExempted As System.Windows.Forms.CheckBox
    Friend WithEvents btnCal As System.Windows.Forms.Button
    ''' <summary>
    ''' Because this is declared WithEvents, its DoWork, ProgressChanged and RunWorkerCompleted
    ''' events can be handled through Handles clauses like any control's events.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkDocs As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderText As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level String fields start as Nothing rather than an empty string, so any code that
    ''' reads them before assigning a value sees Nothing.
    ''' </summary>
    Private d1 As String
    Private d2 As String
    Private d3 As String
    Private NewDt As String
    Private rName As String
    Private WorkInProgress As Boolean
    Private totRecs As Integer
    Private xContNo As Object
    Private cVType As String
    Private FDate As String
    Private TDate As String
    Private cMonth As String
    Private xCno As String
    Private TaxType As String
    Private xInvAmt As Double
    ''' <summary>
    ''' Both readers are declared in one statement and start as Nothing. Any reader held here
    ''' remains open until it is explicitly closed.
    ''' </summary>
    Private dr1, dr2 As OleDbDataReader
    Private xHSNCode As String, xIgstPer As Double, xCgstPer As Double, xSgstPer As Double
    Private xTaxableValue As String, xPrName As String
    ''' <summary>
    ''' Every Double field in these groups starts at 0 when the form is created. Once a value is
    ''' accumulated, it is not reset automatically between runs, because these fields live for the
    ''' whole life of the form.
    ''' </summary>
    Private tIGSTAmt0 As Double, tIgstAmt_25 As Double, tIgstAmt3 As Double, tIGSTAmt5 As Double, tIGSTAmt12 As Double, tIGSTAmt18 As Double, tIGSTAmt28 As Double, tIGSTAmt40 As Double, tIGSTAmt01 As Double
    Private xIGSTAmt0 As Double, xIgstAmt_25 As Double, xIgstAmt3 As Double, xIGSTAmt5 As Double, xIGSTAmt12 As Double, xIGSTAmt18 As Double, xIGSTAmt28 As Double, xIGSTAmt40 As Double, xIGSTAmt01 As Double
    Private xIGSTTax5 As Double, xIgstTax_25 As Double, xIgstTax3 As Double, xIGSTTax12 As Double, xIGSTTax18 As Double, xIGSTTax28 As Double, xIGSTTax40 As Double, xIGSTTax01 As Double
    Private tIGSTTax5 As Double, tIgstTax_25 As Double, tIgstTax3 As Double, tIGSTTax12 As Double, tIGSTTax18 As Double, tIGSTTax28 As Double, tIGSTTax40 As Double, tIGSTTax01 As Double
    Private tSGSTAmt0 As Double, tSGSTAmt_25 As Double, tSGSTAmt3 As Double, tSGSTAmt5 As Double, tSGSTAmt12 As Double, tSGSTAmt18 As Double, tSGSTAmt28 As Double, tSGSTAmt40 As Double
    Private xSGSTAmt0 As Double, xSGSTAmt_25 As Double, xSGSTAmt3 As Double, xSGSTAmt5 As Double, xSGSTAmt12 As Double, xSGSTAmt18 As Double, xSGSTAmt28 As Double, xSGSTAmt40 As Double
    Private xSGSTTax5 As Double, xSGSTTax_25 As Double, xSGSTTax3 As Double, xSGSTTax12 As Double, xSGSTTax18 As Double, xSGSTTax28 As Double, xSGSTax40 As Double
    Private tSGSTTax5 As Double, tSGSTTax_25 As Double, tSGSTTax3 As Double, tSGSTTax12 As Double, tSGSTTax18 As Double, tSGSTTax28 As Double, tSGSTTax40 As Double
    Private tCGSTAmt0 As Double, tCGSTAmt_25 As Double, tCGSTAmt3 As Double, tCGSTAmt5 As Double, tCGSTAmt12 As Double, tCGSTAmt18 As Double, tCGSTAmt28 As Double, tCGSTAmt40 As Double
    Private xCGSTAmt0 As Double, xCGSTAmt_25 As Double, xCGSTAmt3 As Double, xCGSTAmt5 As Double, xCGSTAmt12 As Double, xCGSTAmt18 As Double, xCGSTAmt28 As Double, xCGSTAmt40 As Double
    Private xCGSTTax5 As Double, xCGSTTax_25 As Double, xCGSTTax3 As Double, xCGSTTax12 As Double, xCGSTTax18 As Double, xCGSTTax28 As Double, xCGSTax40 As Double
    Private tCGSTTax5 As Double, tCGSTTax_25 As Double, tCGSTTax3 As Double, tCGSTTax12 As Double, tCGSTTax18 As Double, tCGSTTax28 As Double, tCGSTTax40 As Double
    Private tTaxableIGST As Double, tTaxableSGST As Double, tTaxableCGST As Double, xGross As Double
    Private xVNo As String, xVdt As String, pGstNo As String, xState As String, xRevChg As String, xInvType As String
    Private ScmQty As Double, ScmAmt As Double
    Private totQty As Double, xOthers As Double, xFrght As Double, xSe As Double
    Private cScmQty As String, cTotQty As String
    Private pos As Integer
    Private Qty As Double, Free As Double, Rate As Double, Dis1 As Double, Dis2 As Double, xDis1 As Double, xDis2 As Double, TotDis As Double, xSp0 As Double
    Private StateName As String
    Private xGstNo As String, tInterStateSale As Double, tInterStateTax As Double
    Private i As Integer
    Private xTaxable As Double, xTax As Double
    Private strFileName As String, CopyFileName As String
    ''' <summary>
    ''' The Excel interop objects are Nothing until assigned. They refer to COM objects, which stay
    ''' alive outside .NET's normal lifetime until they are released.
    ''' </summary>
    Private xlApp As Microsoft.Office.Interop.Excel.Application
    Private xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    Private xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Missing.Value is the standard argument used for an omitted optional parameter in COM interop
    ''' calls such as Workbook.SaveAs or Close.
    ''' </summary>
    Private misValue As Object = System.Reflection.Missing.Value

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls, since it creates them and
    ''' assigns the WithEvents fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
