Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Management
Imports FileToBase64String

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields are what Handles clauses bind to. Renaming or removing one breaks
    ''' every handler that names it. Assigning a new object to the field moves the handlers to that
    ''' object, and assigning Nothing unhooks them. The designer rewrites these declarations when
    ''' the form is edited, so hand edits here may be lost.
    ''' </summary>
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Inside this class, the name ToolTip refers to this field rather than the type, so creating
    ''' another instance needs the full name System.Windows.Forms.ToolTip.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MyToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents MyMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents btnProjectClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCalculator As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnWSSale As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPurchase As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSaleList As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPurchaseList As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRegister As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMasters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLedgerGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLedgers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSundryDebitors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSundryCreditors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOtherLedgers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTradeType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTransactions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecevings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFSaleReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBillToBillSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFPurcReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBillToBillPurc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSlC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPChl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMISReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaleAna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurcAna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProftReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBillToBillProfit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDayWiseProfit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuABC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaleAbc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurcAbc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFinalReports As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An open data reader keeps its connection busy until Close is called. Because this is a
    ''' field, it outlives the method that opened it, so whoever assigns dr1 is responsible for
    ''' closing it before it is reassigned or the connection is reused.
    ''' </summary>
    Private dr1 As System.Data.OleDb.OleDbDataReader

    ''' <summary>
    ''' Dim at class level declares a Private field, not a local. Every method of this form shares
    ''' i, and it starts at 0 only once per form instance. If a loop using i calls another method
    ''' that also uses i, that method changes the outer loop's counter.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' str starts as Nothing. Calling a String method such as Trim or Length on it before it is
    ''' assigned throws NullReferenceException, while the &amp; operator treats it as empty.
    ''' </summary>
    Dim str As String
    ''' <summary>
    ''' count keeps its value from the previous use. Code that totals into it must set it to 0
    ''' first; otherwise two runs that each add 5 leave 10.
    ''' </summary>
    Dim count As Integer
    ''' <summary>
    ''' k is shared across methods in the same way as i, so the same rule applies to nested or
    ''' re-entrant use.
    ''' </summary>
    Dim k As Integer
    ''' <summary>
    ''' Because Cdt is a String, ordering or comparing it is done as text, not by date. "10" sorts
    ''' before "9", for example.
    ''' </summary>
    Dim Cdt As String
    Dim DayName As String
    ''' <summary>
    ''' These path pieces start as Nothing. Joining them with &amp; treats Nothing as an empty
    ''' string, but Path.Combine throws ArgumentNullException for a Nothing argument, so each piece
    ''' needs a value before it is used in a path.
    ''' </summary>
    Dim BackupName As String
    Dim FolderName As String
    ''' <summary>
    ''' DriveName shares the same Nothing starting value as the other backup path fields.
    ''' </summary>
    Dim DriveName As String
    ''' <summary>
    ''' FullBackup also starts as Nothing, and it is kept between calls like every other field here,
    ''' so a second backup in the same session sees the value left by the first unless it is reset.
    ''' </summary>
    Dim FullBackup As String
    ''' <summary>
    ''' SrlNo and PramSrlNo are Strings, so comparing them is a text comparison. "007" and "7" are
    ''' unequal even though the numbers match.
    ''' </summary>
    Dim SrlNo As String
    Dim PramSrlNo As String
    ''' <summary>
    ''' Until it is assigned, this field holds DateTime.MinValue, which is earlier than any real
    ''' date.
    ''' </summary>
    Dim SoftExpDate As DateTime    ' date on which Soft. is expired
End Class
