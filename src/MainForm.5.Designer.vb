Partial Class MainForm
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents txtActivationID As System.Windows.Forms.TextBox
    Friend WithEvents txtHardwareID As System.Windows.Forms.TextBox
    Friend WithEvents RefreshWallpaper As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
End Class
