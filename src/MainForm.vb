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
    ''' <summary>
    ''' MyToolStrip shows only the items held in its Items collection, so declaring a
    ''' ToolStripButton field here does not by itself put a button on the strip. An item belongs to
    ''' one ToolStrip at a time, and adding it to another strip's Items removes it from this one.
    ''' </summary>
    Friend WithEvents MyToolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' MyMenu raises ItemClicked only for its own top-level items. A click on a nested entry such
    ''' as mnuSale is reported by the drop-down that holds it, so a handler on MyMenu.ItemClicked
    ''' never sees those choices; they need the item's own Click.
    ''' </summary>
    Friend WithEvents MyMenu As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A ToolStripButton raises Click when the mouse is released over it. With Enabled set to False
    ''' it raises no Click at all, and Checked changes by itself only when CheckOnClick is True.
    ''' </summary>
    Friend WithEvents btnProjectClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCalculator As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnWSSale and mnuWsSale differ by prefix, not by case. Visual Basic ignores case in
    ''' identifiers, so a new field spelled btnWsSale would clash with this one rather than declare
    ''' a second button.
    ''' </summary>
    Friend WithEvents btnWSSale As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPurchase As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A separator takes no input and only divides groups of items. If the Items are reordered,
    ''' this divider stays where it is unless it is moved along with its neighbours.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSaleList As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPurchaseList As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnRegister and mnuRegister both raise Click with the EventHandler signature, so one method
    ''' can serve both through Handles btnRegister.Click, mnuRegister.Click. Its sender argument
    ''' tells which of the two was used.
    ''' </summary>
    Friend WithEvents btnRegister As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Children of a parent item such as mnuMasters live in its DropDownItems collection. Setting
    ''' the parent's Enabled to False keeps its drop-down from opening, so none of the children can
    ''' then be picked with the mouse.
    ''' </summary>
    Friend WithEvents mnuMasters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLedgerGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLedgers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSundryDebitors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSundryCreditors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOtherLedgers As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A loop written as For Each m As ToolStripMenuItem over a DropDownItems collection that holds
    ''' separators like this one throws InvalidCastException when it reaches one. Filtering with
    ''' TypeOf or OfType(Of ToolStripMenuItem) skips them instead.
    ''' </summary>
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTradeType As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShortcutKeys set on a ToolStripMenuItem raise its Click even while its drop-down is closed.
    ''' An item whose Enabled is False ignores its shortcut as well as mouse clicks.
    ''' </summary>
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
    Friend WithEvents mnuTrialBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLedgerTrialBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGroupTrialBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTradingAc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPNL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBalSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBackRest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompanySetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInvAuditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFinAuditor As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem21 is declared as a ToolStripSeparator, not a menu item, whatever its name
    ''' suggests. It has no ShortcutKeys, Checked or DropDownItems, and the compiler rejects a cast
    ''' of it to ToolStripMenuItem because the two types are siblings.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuChgData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWallperChanger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSQLBuilder As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuExit and mnuQuit are separate items, each with its own Click. A handler that calls
    ''' Me.Close raises FormClosing first, and setting e.Cancel to True there keeps the form open.
    ''' </summary>
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHotKeys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCascading As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeFirmYear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ToolStripMenuItem22 is also a ToolStripSeparator, so the same limits as ToolStripMenuItem21
    ''' apply.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Within this class the bare name StatusStrip resolves to this field, so code that creates
    ''' another strip must write System.Windows.Forms.StatusStrip in full.
    ''' </summary>
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Unlike the Friend fields, _StatusBar1_Panel1 is Public. Code in any assembly that holds a
    ''' reference to this form can read or replace the label, and replacing it moves any Handles
    ''' bindings to the new object.
    ''' </summary>
    Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' tsFinStart and tsFinEnd keep only text. If a date is shown here, parsing the Text back
    ''' depends on the current culture: a day and a month that are both 12 or less parse differently
    ''' under month-first and day-first settings.
    ''' </summary>
    Friend WithEvents tsFinStart As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsFinEnd As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsDataPath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsDemo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Ver As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' ToolStripProgressBar.Value must stay between Minimum and Maximum. With the default range of
    ''' 0 to 100, setting Value to 150 throws ArgumentOutOfRangeException, so a row count needs
    ''' scaling; for example, 30 of 120 rows gives 30 * 100 \ 120 = 25.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' Assigning a new Image to pBox does not dispose the previous one. An image loaded with
    ''' Image.FromFile keeps its file locked until that image is disposed, so replacing a picture
    ''' loaded from disk needs the old image disposed first.
    ''' </summary>
    Friend WithEvents pBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' BackgroundWorker1 runs DoWork on a thread-pool thread, so that handler must not touch
    ''' controls such as ProgressBar1 or the status labels. When the worker is started from the UI
    ''' thread, ProgressChanged and RunWorkerCompleted are raised back on it. ReportProgress throws
    ''' InvalidOperationException unless WorkerReportsProgress is True, and RunWorkerAsync throws
    ''' while IsBusy is True.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuFinYearTools As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuRecallOpeiningLedgerBal and mnuRecallOpeiningItemBal differ only in their last part.
    ''' Handles clauses must use these spellings exactly; a differently spelled name fails to
    ''' compile rather than binding to another item.
    ''' </summary>
    Friend WithEvents mnuChangeFinYearDates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseYear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecallOpeiningLedgerBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecallOpeiningItemBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBooksPrinting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLossReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseAllForms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOnlineSupport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTelephoneDiary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuItemMas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTodaysRate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGoldPurity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMixingMas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaleChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurchaseChallan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuServices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGirviAccounting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAccountOpening As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInterestCalculation As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem3 and ToolStripMenuItem6 below are separators too, not menu items.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGriviTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuServicesBill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpeninStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOldJewellaryPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMetalPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditSaleReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditPurchaseReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCrSaleChl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurcCrChls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbcItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXYZItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuILedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoanAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoanCust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Unlike the separators that share its naming pattern, ToolStripMenuItem2 is a real
    ''' ToolStripMenuItem, so it can hold DropDownItems and raise Click. Its name gives no hint of
    ''' what it does.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCityMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStateMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuKachhiReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKachhiPurchaseRep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKachhiSaleRep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuWsSale is a different field from btnWSSale because the prefix differs; the case of WS and
    ''' Ws alone would not make two names distinct in Visual Basic.
    ''' </summary>
    Friend WithEvents mnuWsSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWsPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateFranchiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' frGroupBox is a container. Controls placed in its Controls collection take their Location
    ''' relative to the box, and they are hidden, disabled or moved along with it.
    ''' </summary>
    Friend WithEvents frGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextBox2 and TextBox1 are Public, unlike most fields here, so code outside this assembly
    ''' that holds a form reference can change their Text and so raise their TextChanged handlers.
    ''' </summary>
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents mnuPartysLedgerKachhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProfitFineSilverWise As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem9 is another ToolStripSeparator.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMfgrs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMfgrIssue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnureceiveMfgr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCustomerWiseSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMetalCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaleV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurchaseV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCrnV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDrnV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUpdateCashDeno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetCust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuSampleIss, mnuSampleIssue and mnuSampleIssueK are three separate items. A Handles clause
    ''' binds only to the exact field it names, so naming the wrong one attaches the handler to a
    ''' different menu entry.
    ''' </summary>
    Friend WithEvents mnuSampleIss As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApprovalReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBillList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftwareLockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSampleIssue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSampleReceive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDepriciationV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSampleLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLedgerWithItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBalanceSheetNEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTradingAcNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSBMessage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBankDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSummaryLedgerTrial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTR2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDetailGSTR3B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSummaryGSTR3B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTR3B As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem54 and ToolStripMenuItem55 further down are separators, so a cast of either
    ''' to ToolStripMenuItem fails just as it does for ToolStripMenuItem21.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBillWiseGST As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTPurcase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTDRN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTCRN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBillWiseGSTWithTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTSaleWTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTPurcWithTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTDrnWTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTnWTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEwayBill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHSNCodeReportPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInExGSTReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGSTRNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInterestCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSendSMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SMSSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBarCodePrinting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents masHsncodeMas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBankBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCashBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDayBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJournalDayBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCashDepositKachhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCashPaymentKachhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpeningStockEntryKachhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSampleIssueK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSampleRecdK As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TextBox.Text returns an empty string rather than Nothing, so calling Trim or Length on
    ''' TextBox3.Text does not throw, unlike calling them on the str field before it is assigned.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtActivationID and txtHardwareID are Friend, so other classes in this assembly can read or
    ''' set them through a form instance. A TextBox limits typed input to MaxLength characters,
    ''' 32767 by default, but Text set in code is not cut to that limit.
    ''' </summary>
    Friend WithEvents txtActivationID As System.Windows.Forms.TextBox
    Friend WithEvents txtHardwareID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' RefreshWallpaper is a ToolStripButton like the btn fields, even though it lacks their
    ''' prefix, and its Click behaves the same way.
    ''' </summary>
    Friend WithEvents RefreshWallpaper As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ToolStripMenuItem7 is a true ToolStripMenuItem, not a separator, so it can raise Click and
    ''' carry ShortcutKeys.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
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
    ''' <summary>
    ''' DayName starts as Nothing and holds whatever the last method wrote to it. Reading it in a
    ''' method that has not set it yields Nothing or a name left over from earlier work.
    ''' </summary>
    Dim DayName As String
    ''' <summary>
    ''' These path pieces start as Nothing. Joining them with &amp; treats Nothing as an empty
    ''' string, but Path.Combine throws ArgumentNullException for a Nothing argument, so each piece
    ''' needs a value before it is used in a path.
    ''' </summary>
    Dim BackupName As String
    ''' <summary>
    ''' Joining folder and file pieces with &amp; adds no separator. "D:" &amp; "Backup" gives
    ''' "D:Backup", a path relative to the current directory of drive D, whereas Path.Combine("D:\",
    ''' "Backup") gives "D:\Backup".
    ''' </summary>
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
    ''' <summary>
    ''' PramSrlNo follows the same text-comparison rule as SrlNo. Converting both values first makes
    ''' them compare as numbers: Val("007") and Val("7") both give 7. Val("7a") also gives 7,
    ''' because Val stops at the first character it cannot read.
    ''' </summary>
    Dim PramSrlNo As String
    ''' <summary>
    ''' Until it is assigned, this field holds DateTime.MinValue, which is earlier than any real
    ''' date.
    ''' </summary>
    Dim SoftExpDate As DateTime    ' date on which Soft. is expired
End Class
