Partial Class MainForm
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCityMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStateMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuKachhiReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKachhiPurchaseRep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKachhiSaleRep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWsSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWsPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateFranchiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents frGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents mnuPartysLedgerKachhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProfitFineSilverWise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMfgrs As System.Windows.Forms.ToolStripMenuItem

End Class
