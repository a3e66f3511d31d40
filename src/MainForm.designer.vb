Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MyMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuMasters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTodaysRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoldPurity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMixingMas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMetalCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemMas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStateMaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCityMaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLedgerGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLedgers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSundryDebitors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSundryCreditors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOtherLedgers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRetCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTradeType = New System.Windows.Forms.ToolStripMenuItem()
        Me.masHsncodeMas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuServices = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSBMessage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBankDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCashDepositKachhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCashPaymentKachhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSampleIssueK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSampleRecdK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpeningStockEntryKachhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWsSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWsPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMfgrs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMfgrIssue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureceiveMfgr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaleChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSampleIss = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSampleIssue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSampleReceive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMetalPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchaseChallan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpeninStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOldJewellaryPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuServicesBill = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBarCodePrinting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecevings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContra = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSaleV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchaseV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCrnV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDrnV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpdateCashDeno = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGirviAccounting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccountOpening = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoanAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGriviTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInterestCalculation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDepriciationV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFSaleReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBillToBillSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditSaleReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCustomerWiseSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFPurcReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBillToBillPurc = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditPurchaseReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApprovalReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSlC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCrSaleChl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPChl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurcCrChls = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuKachhiReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKachhiPurchaseRep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKachhiSaleRep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPartysLedgerKachhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProfitFineSilverWise = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuILedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLedgerWithItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBankBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCashBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDayBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJournalDayBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGSTReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTRNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDetailGSTR3B = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSummaryGSTR3B = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTR3B = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBillWiseGST = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTPurcase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTDRN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTCRN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBillWiseGSTWithTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTSaleWTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTPurcWithTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTDrnWTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGSTnWTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEwayBill = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHSNCodeReportPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInExGSTReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoanCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMISReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaleAna = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurcAna = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProftReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBillToBillProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDayWiseProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLossReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuABC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaleAbc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurcAbc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbcItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXYZItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFinalReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrialBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLedgerTrialBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGroupTrialBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSummaryLedgerTrial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTradingAcNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBalanceSheetNEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBooksPrinting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTradingAc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPNL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBalSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInterestCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUtilities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackRest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompanySetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInvAuditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinAuditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFinYearTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeFinYearDates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecallOpeiningLedgerBal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecallOpeiningItemBal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChgData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWallperChanger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSendSMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSQLBuilder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelephoneDiary = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateFranchiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.SMSSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHotKeys = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCascading = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseAllForms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBillList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSampleLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChangeFirmYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareLockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyToolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnWSSale = New System.Windows.Forms.ToolStripButton()
        Me.btnPurchase = New System.Windows.Forms.ToolStripButton()
        Me.btnSaleList = New System.Windows.Forms.ToolStripButton()
        Me.btnPurchaseList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCalculator = New System.Windows.Forms.ToolStripButton()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRegister = New System.Windows.Forms.ToolStripButton()
        Me.btnOnlineSupport = New System.Windows.Forms.ToolStripButton()
        Me.RefreshWallpaper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnProjectClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsFinStart = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsFinEnd = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsDataPath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsDemo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Ver = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.pBox = New System.Windows.Forms.PictureBox()
        Me.frGroupBox = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.txtActivationID = New System.Windows.Forms.TextBox()
        Me.txtHardwareID = New System.Windows.Forms.TextBox()
        Me.MyMenu.SuspendLayout()
        Me.MyToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyMenu
        '
        Me.MyMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMasters, Me.ToolStripMenuItem2, Me.mnuTransactions, Me.mnuAccounts, Me.mnuFinReports, Me.mnuMISReports, Me.mnuUtilities, Me.mnuExit, Me.mnuHotKeys})
        Me.MyMenu.Location = New System.Drawing.Point(0, 0)
        Me.MyMenu.Name = "MyMenu"
        Me.MyMenu.Size = New System.Drawing.Size(1020, 24)
        Me.MyMenu.TabIndex = 5
        Me.MyMenu.Text = "MenuStrip"
        '
        'mnuMasters
        '
        Me.mnuMasters.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTodaysRate, Me.mnuGoldPurity, Me.mnuMixingMas, Me.ToolStripSeparator4, Me.mnuMetalCategory, Me.mnuItemCategory, Me.mnuItemMas, Me.ToolStripSeparator3, Me.mnuStateMaster, Me.mnuCityMaster, Me.mnuLedgerGroup, Me.mnuLedgers, Me.mnuRetCust, Me.mnuTradeType, Me.masHsncodeMas, Me.ToolStripSeparator5, Me.mnuServices, Me.ToolStripMenuItem17, Me.mnuSBMessage, Me.mnuBankDetail})
        Me.mnuMasters.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMasters.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.mnuMasters.Name = "mnuMasters"
        Me.mnuMasters.Size = New System.Drawing.Size(68, 20)
        Me.mnuMasters.Text = "&Masters"
        '
        'mnuTodaysRate
        '
        Me.mnuTodaysRate.Name = "mnuTodaysRate"
        Me.mnuTodaysRate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuTodaysRate.Size = New System.Drawing.Size(301, 22)
        Me.mnuTodaysRate.Text = "Aaj Ka Bhaav (Today's Rate)"
        '
        'mnuGoldPurity
        '
        Me.mnuGoldPurity.Name = "mnuGoldPurity"
        Me.mnuGoldPurity.Size = New System.Drawing.Size(301, 22)
        Me.mnuGoldPurity.Text = "Gold Purity Master"
        '
        'mnuMixingMas
        '
        Me.mnuMixingMas.Name = "mnuMixingMas"
        Me.mnuMixingMas.Size = New System.Drawing.Size(301, 22)
        Me.mnuMixingMas.Text = "Gold Mixing Master"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(298, 6)
        '
        'mnuMetalCategory
        '
        Me.mnuMetalCategory.Name = "mnuMetalCategory"
        Me.mnuMetalCategory.Size = New System.Drawing.Size(301, 22)
        Me.mnuMetalCategory.Text = "Metal Category"
        '
        'mnuItemCategory
        '
        Me.mnuItemCategory.Name = "mnuItemCategory"
        Me.mnuItemCategory.Size = New System.Drawing.Size(301, 22)
        Me.mnuItemCategory.Text = "Item Category"
        '
        'mnuItemMas
        '
        Me.mnuItemMas.Name = "mnuItemMas"
        Me.mnuItemMas.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.mnuItemMas.Size = New System.Drawing.Size(301, 22)
        Me.mnuItemMas.Text = "&Item Master"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(298, 6)
        '
        'mnuStateMaster
        '
        Me.mnuStateMaster.Name = "mnuStateMaster"
        Me.mnuStateMaster.Size = New System.Drawing.Size(301, 22)
        Me.mnuStateMaster.Text = "&State Master"
        '
        'mnuCityMaster
        '
        Me.mnuCityMaster.Name = "mnuCityMaster"
        Me.mnuCityMaster.Size = New System.Drawing.Size(301, 22)
        Me.mnuCityMaster.Text = "Cit&y Master"
        '
        'mnuLedgerGroup
        '
        Me.mnuLedgerGroup.CheckOnClick = True
        Me.mnuLedgerGroup.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuLedgerGroup.Name = "mnuLedgerGroup"
        Me.mnuLedgerGroup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuLedgerGroup.Size = New System.Drawing.Size(301, 22)
        Me.mnuLedgerGroup.Text = "Ledger &Group"
        '
        'mnuLedgers
        '
        Me.mnuLedgers.CheckOnClick = True
        Me.mnuLedgers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSundryDebitors, Me.mnuSundryCreditors, Me.mnuOtherLedgers})
        Me.mnuLedgers.Name = "mnuLedgers"
        Me.mnuLedgers.Size = New System.Drawing.Size(301, 22)
        Me.mnuLedgers.Text = "&Ledgers"
        '
        'mnuSundryDebitors
        '
        Me.mnuSundryDebitors.CheckOnClick = True
        Me.mnuSundryDebitors.Name = "mnuSundryDebitors"
        Me.mnuSundryDebitors.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuSundryDebitors.Size = New System.Drawing.Size(365, 22)
        Me.mnuSundryDebitors.Text = "&1. Sundry Debitors (Sales Party)"
        '
        'mnuSundryCreditors
        '
        Me.mnuSundryCreditors.CheckOnClick = True
        Me.mnuSundryCreditors.Name = "mnuSundryCreditors"
        Me.mnuSundryCreditors.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuSundryCreditors.Size = New System.Drawing.Size(365, 22)
        Me.mnuSundryCreditors.Text = "&2. Sundry Creditors (Purchase Party)"
        '
        'mnuOtherLedgers
        '
        Me.mnuOtherLedgers.CheckOnClick = True
        Me.mnuOtherLedgers.Name = "mnuOtherLedgers"
        Me.mnuOtherLedgers.Size = New System.Drawing.Size(365, 22)
        Me.mnuOtherLedgers.Text = "&3. Other Account Ledgers"
        '
        'mnuRetCust
        '
        Me.mnuRetCust.Name = "mnuRetCust"
        Me.mnuRetCust.Size = New System.Drawing.Size(301, 22)
        Me.mnuRetCust.Text = "Retail Customer Masters"
        '
        'mnuTradeType
        '
        Me.mnuTradeType.CheckOnClick = True
        Me.mnuTradeType.Name = "mnuTradeType"
        Me.mnuTradeType.Size = New System.Drawing.Size(301, 22)
        Me.mnuTradeType.Text = "Sales / Purchase &Type"
        '
        'masHsncodeMas
        '
        Me.masHsncodeMas.Name = "masHsncodeMas"
        Me.masHsncodeMas.Size = New System.Drawing.Size(301, 22)
        Me.masHsncodeMas.Text = "HSNCODE Master"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(298, 6)
        '
        'mnuServices
        '
        Me.mnuServices.Name = "mnuServices"
        Me.mnuServices.Size = New System.Drawing.Size(301, 22)
        Me.mnuServices.Text = "Ser&vices"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(298, 6)
        '
        'mnuSBMessage
        '
        Me.mnuSBMessage.Name = "mnuSBMessage"
        Me.mnuSBMessage.Size = New System.Drawing.Size(301, 22)
        Me.mnuSBMessage.Text = "&Message on Sale Bill"
        '
        'mnuBankDetail
        '
        Me.mnuBankDetail.Name = "mnuBankDetail"
        Me.mnuBankDetail.Size = New System.Drawing.Size(301, 22)
        Me.mnuBankDetail.Text = "Bank Detail On sale Bill"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem15, Me.ToolStripSeparator15, Me.mnuCashDepositKachhi, Me.mnuCashPaymentKachhi, Me.ToolStripSeparator18, Me.mnuSampleIssueK, Me.mnuSampleRecdK, Me.mnuOpeningStockEntryKachhi, Me.ToolStripSeparator19, Me.ToolStripMenuItem5, Me.ToolStripMenuItem9, Me.mnuMfgrs})
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShowShortcutKeys = False
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(124, 20)
        Me.ToolStripMenuItem2.Text = "&Wholesale Shop"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem4.Text = "Sale"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem15.Text = "Purchase"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(202, 6)
        '
        'mnuCashDepositKachhi
        '
        Me.mnuCashDepositKachhi.Name = "mnuCashDepositKachhi"
        Me.mnuCashDepositKachhi.Size = New System.Drawing.Size(205, 22)
        Me.mnuCashDepositKachhi.Text = "Cash Receving"
        '
        'mnuCashPaymentKachhi
        '
        Me.mnuCashPaymentKachhi.Name = "mnuCashPaymentKachhi"
        Me.mnuCashPaymentKachhi.Size = New System.Drawing.Size(205, 22)
        Me.mnuCashPaymentKachhi.Text = "Cash Payment"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(202, 6)
        '
        'mnuSampleIssueK
        '
        Me.mnuSampleIssueK.Name = "mnuSampleIssueK"
        Me.mnuSampleIssueK.Size = New System.Drawing.Size(205, 22)
        Me.mnuSampleIssueK.Text = "Sample Issue"
        '
        'mnuSampleRecdK
        '
        Me.mnuSampleRecdK.Name = "mnuSampleRecdK"
        Me.mnuSampleRecdK.Size = New System.Drawing.Size(205, 22)
        Me.mnuSampleRecdK.Text = "Sample Receving"
        '
        'mnuOpeningStockEntryKachhi
        '
        Me.mnuOpeningStockEntryKachhi.Name = "mnuOpeningStockEntryKachhi"
        Me.mnuOpeningStockEntryKachhi.Size = New System.Drawing.Size(205, 22)
        Me.mnuOpeningStockEntryKachhi.Text = "Opening Stock Entry"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(202, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWsSale, Me.mnuWsPurchase})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem5.Text = "Pakka"
        Me.ToolStripMenuItem5.Visible = False
        '
        'mnuWsSale
        '
        Me.mnuWsSale.Image = CType(resources.GetObject("mnuWsSale.Image"), System.Drawing.Image)
        Me.mnuWsSale.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuWsSale.Name = "mnuWsSale"
        Me.mnuWsSale.ShortcutKeyDisplayString = "F1"
        Me.mnuWsSale.ShowShortcutKeys = False
        Me.mnuWsSale.Size = New System.Drawing.Size(168, 22)
        Me.mnuWsSale.Text = "&Sale Silver"
        '
        'mnuWsPurchase
        '
        Me.mnuWsPurchase.Image = CType(resources.GetObject("mnuWsPurchase.Image"), System.Drawing.Image)
        Me.mnuWsPurchase.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuWsPurchase.Name = "mnuWsPurchase"
        Me.mnuWsPurchase.ShowShortcutKeys = False
        Me.mnuWsPurchase.Size = New System.Drawing.Size(168, 22)
        Me.mnuWsPurchase.Text = "&Purchase Silver"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(202, 6)
        '
        'mnuMfgrs
        '
        Me.mnuMfgrs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCreateProcess, Me.mnuMfgrIssue, Me.mnureceiveMfgr})
        Me.mnuMfgrs.Name = "mnuMfgrs"
        Me.mnuMfgrs.Size = New System.Drawing.Size(205, 22)
        Me.mnuMfgrs.Text = "Manufacturing"
        Me.mnuMfgrs.Visible = False
        '
        'mnuCreateProcess
        '
        Me.mnuCreateProcess.Name = "mnuCreateProcess"
        Me.mnuCreateProcess.Size = New System.Drawing.Size(287, 22)
        Me.mnuCreateProcess.Text = "Create a Process"
        Me.mnuCreateProcess.Visible = False
        '
        'mnuMfgrIssue
        '
        Me.mnuMfgrIssue.Name = "mnuMfgrIssue"
        Me.mnuMfgrIssue.Size = New System.Drawing.Size(287, 22)
        Me.mnuMfgrIssue.Text = "Issue Metal to Process"
        '
        'mnureceiveMfgr
        '
        Me.mnureceiveMfgr.Name = "mnureceiveMfgr"
        Me.mnureceiveMfgr.Size = New System.Drawing.Size(287, 22)
        Me.mnureceiveMfgr.Text = "Receive Back Metal from Process"
        '
        'mnuTransactions
        '
        Me.mnuTransactions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSale, Me.mnuSaleChallan, Me.mnuSampleIss, Me.mnuMetalPayment, Me.ToolStripSeparator7, Me.mnuPurchase, Me.mnuPurchaseChallan, Me.mnuOpeninStock, Me.mnuOldJewellaryPurchase, Me.ToolStripSeparator6, Me.mnuServicesBill, Me.mnuBarCodePrinting})
        Me.mnuTransactions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuTransactions.Name = "mnuTransactions"
        Me.mnuTransactions.Size = New System.Drawing.Size(94, 20)
        Me.mnuTransactions.Text = "&Retail Shop"
        '
        'mnuSale
        '
        Me.mnuSale.Image = CType(resources.GetObject("mnuSale.Image"), System.Drawing.Image)
        Me.mnuSale.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuSale.Name = "mnuSale"
        Me.mnuSale.ShortcutKeyDisplayString = "F1"
        Me.mnuSale.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuSale.Size = New System.Drawing.Size(269, 22)
        Me.mnuSale.Text = "&Sale"
        '
        'mnuSaleChallan
        '
        Me.mnuSaleChallan.Name = "mnuSaleChallan"
        Me.mnuSaleChallan.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuSaleChallan.Size = New System.Drawing.Size(269, 22)
        Me.mnuSaleChallan.Text = "Sale &Challan"
        '
        'mnuSampleIss
        '
        Me.mnuSampleIss.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSampleIssue, Me.mnuSampleReceive})
        Me.mnuSampleIss.Name = "mnuSampleIss"
        Me.mnuSampleIss.Size = New System.Drawing.Size(269, 22)
        Me.mnuSampleIss.Text = "Approval Goods"
        '
        'mnuSampleIssue
        '
        Me.mnuSampleIssue.Name = "mnuSampleIssue"
        Me.mnuSampleIssue.Size = New System.Drawing.Size(135, 22)
        Me.mnuSampleIssue.Text = "Issue"
        '
        'mnuSampleReceive
        '
        Me.mnuSampleReceive.Name = "mnuSampleReceive"
        Me.mnuSampleReceive.Size = New System.Drawing.Size(135, 22)
        Me.mnuSampleReceive.Text = "Receving"
        '
        'mnuMetalPayment
        '
        Me.mnuMetalPayment.Name = "mnuMetalPayment"
        Me.mnuMetalPayment.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuMetalPayment.Size = New System.Drawing.Size(269, 22)
        Me.mnuMetalPayment.Text = "Metal Given for Ornaments"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(266, 6)
        '
        'mnuPurchase
        '
        Me.mnuPurchase.Image = CType(resources.GetObject("mnuPurchase.Image"), System.Drawing.Image)
        Me.mnuPurchase.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuPurchase.Name = "mnuPurchase"
        Me.mnuPurchase.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuPurchase.Size = New System.Drawing.Size(269, 22)
        Me.mnuPurchase.Text = "&Purchase"
        '
        'mnuPurchaseChallan
        '
        Me.mnuPurchaseChallan.Name = "mnuPurchaseChallan"
        Me.mnuPurchaseChallan.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.mnuPurchaseChallan.Size = New System.Drawing.Size(269, 22)
        Me.mnuPurchaseChallan.Text = "Purchase Ch&allan"
        '
        'mnuOpeninStock
        '
        Me.mnuOpeninStock.Name = "mnuOpeninStock"
        Me.mnuOpeninStock.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuOpeninStock.Size = New System.Drawing.Size(269, 22)
        Me.mnuOpeninStock.Text = "Opening Stock"
        '
        'mnuOldJewellaryPurchase
        '
        Me.mnuOldJewellaryPurchase.Name = "mnuOldJewellaryPurchase"
        Me.mnuOldJewellaryPurchase.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuOldJewellaryPurchase.Size = New System.Drawing.Size(269, 22)
        Me.mnuOldJewellaryPurchase.Text = "Old Jewellary Purchase"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(266, 6)
        '
        'mnuServicesBill
        '
        Me.mnuServicesBill.Name = "mnuServicesBill"
        Me.mnuServicesBill.Size = New System.Drawing.Size(269, 22)
        Me.mnuServicesBill.Text = "Services &Bill"
        '
        'mnuBarCodePrinting
        '
        Me.mnuBarCodePrinting.Name = "mnuBarCodePrinting"
        Me.mnuBarCodePrinting.Size = New System.Drawing.Size(269, 22)
        Me.mnuBarCodePrinting.Text = "Generate BarCode"
        '
        'mnuAccounts
        '
        Me.mnuAccounts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecevings, Me.mnuPayments, Me.mnuJV, Me.mnuContra, Me.ToolStripSeparator12, Me.mnuSaleV, Me.mnuPurchaseV, Me.mnuCrnV, Me.mnuDrnV, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem11, Me.mnuUpdateCashDeno, Me.ToolStripMenuItem1, Me.mnuGirviAccounting, Me.mnuDepriciationV})
        Me.mnuAccounts.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAccounts.Name = "mnuAccounts"
        Me.mnuAccounts.Size = New System.Drawing.Size(91, 20)
        Me.mnuAccounts.Text = "&Accounting"
        '
        'mnuRecevings
        '
        Me.mnuRecevings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCR, Me.mnuQR})
        Me.mnuRecevings.Name = "mnuRecevings"
        Me.mnuRecevings.Size = New System.Drawing.Size(255, 22)
        Me.mnuRecevings.Text = "&Recevings"
        '
        'mnuCR
        '
        Me.mnuCR.Name = "mnuCR"
        Me.mnuCR.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnuCR.Size = New System.Drawing.Size(185, 22)
        Me.mnuCR.Text = "Cash"
        '
        'mnuQR
        '
        Me.mnuQR.Name = "mnuQR"
        Me.mnuQR.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuQR.Size = New System.Drawing.Size(185, 22)
        Me.mnuQR.Text = "Cheque"
        '
        'mnuPayments
        '
        Me.mnuPayments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCP, Me.mnuQP})
        Me.mnuPayments.Name = "mnuPayments"
        Me.mnuPayments.Size = New System.Drawing.Size(255, 22)
        Me.mnuPayments.Text = "&Payments"
        '
        'mnuCP
        '
        Me.mnuCP.Name = "mnuCP"
        Me.mnuCP.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuCP.Size = New System.Drawing.Size(185, 22)
        Me.mnuCP.Text = "Cash"
        '
        'mnuQP
        '
        Me.mnuQP.Name = "mnuQP"
        Me.mnuQP.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.mnuQP.Size = New System.Drawing.Size(185, 22)
        Me.mnuQP.Text = "Cheque"
        '
        'mnuJV
        '
        Me.mnuJV.Name = "mnuJV"
        Me.mnuJV.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuJV.Size = New System.Drawing.Size(255, 22)
        Me.mnuJV.Text = "&Journal Voucher"
        '
        'mnuContra
        '
        Me.mnuContra.Name = "mnuContra"
        Me.mnuContra.Size = New System.Drawing.Size(255, 22)
        Me.mnuContra.Text = "C&ontra Entry"
        Me.mnuContra.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(252, 6)
        '
        'mnuSaleV
        '
        Me.mnuSaleV.Name = "mnuSaleV"
        Me.mnuSaleV.Size = New System.Drawing.Size(255, 22)
        Me.mnuSaleV.Text = "Sale Voucher"
        '
        'mnuPurchaseV
        '
        Me.mnuPurchaseV.Name = "mnuPurchaseV"
        Me.mnuPurchaseV.Size = New System.Drawing.Size(255, 22)
        Me.mnuPurchaseV.Text = "Purchase Voucher"
        '
        'mnuCrnV
        '
        Me.mnuCrnV.Name = "mnuCrnV"
        Me.mnuCrnV.Size = New System.Drawing.Size(255, 22)
        Me.mnuCrnV.Text = "Credit Note Voucher"
        '
        'mnuDrnV
        '
        Me.mnuDrnV.Name = "mnuDrnV"
        Me.mnuDrnV.Size = New System.Drawing.Size(255, 22)
        Me.mnuDrnV.Text = "Debit Note Voucher"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(252, 6)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(255, 22)
        Me.ToolStripMenuItem13.Text = "Income Invoice"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(255, 22)
        Me.ToolStripMenuItem14.Text = "Expenses Invoice"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(252, 6)
        '
        'mnuUpdateCashDeno
        '
        Me.mnuUpdateCashDeno.Name = "mnuUpdateCashDeno"
        Me.mnuUpdateCashDeno.Size = New System.Drawing.Size(255, 22)
        Me.mnuUpdateCashDeno.Text = "Update Cash Denominations"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(252, 6)
        '
        'mnuGirviAccounting
        '
        Me.mnuGirviAccounting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAccountOpening, Me.mnuLoanAccount, Me.ToolStripMenuItem3, Me.mnuGriviTransfer, Me.ToolStripMenuItem6, Me.mnuInterestCalculation})
        Me.mnuGirviAccounting.Name = "mnuGirviAccounting"
        Me.mnuGirviAccounting.Size = New System.Drawing.Size(255, 22)
        Me.mnuGirviAccounting.Text = "Girvi / Loan Accounting"
        '
        'mnuAccountOpening
        '
        Me.mnuAccountOpening.Name = "mnuAccountOpening"
        Me.mnuAccountOpening.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuAccountOpening.Size = New System.Drawing.Size(269, 22)
        Me.mnuAccountOpening.Text = "Girvi &Account Opening"
        '
        'mnuLoanAccount
        '
        Me.mnuLoanAccount.Name = "mnuLoanAccount"
        Me.mnuLoanAccount.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuLoanAccount.Size = New System.Drawing.Size(269, 22)
        Me.mnuLoanAccount.Text = "&Loan Account Opening"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(266, 6)
        '
        'mnuGriviTransfer
        '
        Me.mnuGriviTransfer.Name = "mnuGriviTransfer"
        Me.mnuGriviTransfer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuGriviTransfer.Size = New System.Drawing.Size(269, 22)
        Me.mnuGriviTransfer.Text = "&Grivi Transfer"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(266, 6)
        '
        'mnuInterestCalculation
        '
        Me.mnuInterestCalculation.Name = "mnuInterestCalculation"
        Me.mnuInterestCalculation.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuInterestCalculation.Size = New System.Drawing.Size(269, 22)
        Me.mnuInterestCalculation.Text = "Interest Calculation"
        '
        'mnuDepriciationV
        '
        Me.mnuDepriciationV.Name = "mnuDepriciationV"
        Me.mnuDepriciationV.Size = New System.Drawing.Size(255, 22)
        Me.mnuDepriciationV.Text = "Depriciation Voucher"
        '
        'mnuFinReports
        '
        Me.mnuFinReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStock, Me.ToolStripSeparator8, Me.mnuFSaleReports, Me.mnuFPurcReports, Me.mnuApprovalReports, Me.ToolStripSeparator38, Me.mnuSlC, Me.mnuCrSaleChl, Me.mnuPChl, Me.mnuPurcCrChls, Me.ToolStripSeparator14, Me.mnuKachhiReports, Me.ToolStripSeparator20, Me.mnuILedger, Me.ToolStripSeparator11, Me.mnuLedger, Me.mnuLedgerWithItems, Me.ToolStripSeparator16, Me.ToolStripMenuItem20, Me.ToolStripSeparator22, Me.mnuGSTReports, Me.ToolStripSeparator9, Me.mnuLoanCust})
        Me.mnuFinReports.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFinReports.Name = "mnuFinReports"
        Me.mnuFinReports.Size = New System.Drawing.Size(68, 20)
        Me.mnuFinReports.Text = "&Reports"
        '
        'mnuStock
        '
        Me.mnuStock.Name = "mnuStock"
        Me.mnuStock.Size = New System.Drawing.Size(236, 22)
        Me.mnuStock.Text = "Closing Stock"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(233, 6)
        '
        'mnuFSaleReports
        '
        Me.mnuFSaleReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBillToBillSale, Me.CreditSaleReportToolStripMenuItem, Me.ToolStripMenuItem10, Me.mnuCustomerWiseSale})
        Me.mnuFSaleReports.Name = "mnuFSaleReports"
        Me.mnuFSaleReports.Size = New System.Drawing.Size(236, 22)
        Me.mnuFSaleReports.Text = "&Sale Reports"
        '
        'mnuBillToBillSale
        '
        Me.mnuBillToBillSale.Name = "mnuBillToBillSale"
        Me.mnuBillToBillSale.Size = New System.Drawing.Size(219, 22)
        Me.mnuBillToBillSale.Text = "&1. Bill To Bill"
        '
        'CreditSaleReportToolStripMenuItem
        '
        Me.CreditSaleReportToolStripMenuItem.Name = "CreditSaleReportToolStripMenuItem"
        Me.CreditSaleReportToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.CreditSaleReportToolStripMenuItem.Text = "&2. Credit Sale Report"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(216, 6)
        '
        'mnuCustomerWiseSale
        '
        Me.mnuCustomerWiseSale.Name = "mnuCustomerWiseSale"
        Me.mnuCustomerWiseSale.Size = New System.Drawing.Size(219, 22)
        Me.mnuCustomerWiseSale.Text = "&3. Customer Wise Sale"
        '
        'mnuFPurcReports
        '
        Me.mnuFPurcReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBillToBillPurc, Me.CreditPurchaseReportToolStripMenuItem})
        Me.mnuFPurcReports.Name = "mnuFPurcReports"
        Me.mnuFPurcReports.Size = New System.Drawing.Size(236, 22)
        Me.mnuFPurcReports.Text = "&Purchase Reports"
        '
        'mnuBillToBillPurc
        '
        Me.mnuBillToBillPurc.Name = "mnuBillToBillPurc"
        Me.mnuBillToBillPurc.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuBillToBillPurc.Size = New System.Drawing.Size(238, 22)
        Me.mnuBillToBillPurc.Text = "&1. Bill To Bill"
        '
        'CreditPurchaseReportToolStripMenuItem
        '
        Me.CreditPurchaseReportToolStripMenuItem.Name = "CreditPurchaseReportToolStripMenuItem"
        Me.CreditPurchaseReportToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.CreditPurchaseReportToolStripMenuItem.Text = "&2. Credit Purchase Report"
        '
        'mnuApprovalReports
        '
        Me.mnuApprovalReports.Name = "mnuApprovalReports"
        Me.mnuApprovalReports.Size = New System.Drawing.Size(236, 22)
        Me.mnuApprovalReports.Text = "Approval Goods"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(233, 6)
        '
        'mnuSlC
        '
        Me.mnuSlC.Name = "mnuSlC"
        Me.mnuSlC.Size = New System.Drawing.Size(236, 22)
        Me.mnuSlC.Text = "Sale Challan"
        '
        'mnuCrSaleChl
        '
        Me.mnuCrSaleChl.Name = "mnuCrSaleChl"
        Me.mnuCrSaleChl.Size = New System.Drawing.Size(236, 22)
        Me.mnuCrSaleChl.Text = "Credit Sale Challan"
        '
        'mnuPChl
        '
        Me.mnuPChl.Name = "mnuPChl"
        Me.mnuPChl.Size = New System.Drawing.Size(236, 22)
        Me.mnuPChl.Text = "Purchase Challan"
        '
        'mnuPurcCrChls
        '
        Me.mnuPurcCrChls.Name = "mnuPurcCrChls"
        Me.mnuPurcCrChls.Size = New System.Drawing.Size(236, 22)
        Me.mnuPurcCrChls.Text = "Credit Purchase Challans"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(233, 6)
        '
        'mnuKachhiReports
        '
        Me.mnuKachhiReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKachhiPurchaseRep, Me.mnuKachhiSaleRep, Me.mnuPartysLedgerKachhi, Me.mnuProfitFineSilverWise})
        Me.mnuKachhiReports.Name = "mnuKachhiReports"
        Me.mnuKachhiReports.Size = New System.Drawing.Size(236, 22)
        Me.mnuKachhiReports.Text = "Kachhi Reports"
        '
        'mnuKachhiPurchaseRep
        '
        Me.mnuKachhiPurchaseRep.Name = "mnuKachhiPurchaseRep"
        Me.mnuKachhiPurchaseRep.Size = New System.Drawing.Size(241, 22)
        Me.mnuKachhiPurchaseRep.Text = "&1. Purchase Report"
        '
        'mnuKachhiSaleRep
        '
        Me.mnuKachhiSaleRep.Name = "mnuKachhiSaleRep"
        Me.mnuKachhiSaleRep.Size = New System.Drawing.Size(241, 22)
        Me.mnuKachhiSaleRep.Text = "&2. Sale Report"
        '
        'mnuPartysLedgerKachhi
        '
        Me.mnuPartysLedgerKachhi.Name = "mnuPartysLedgerKachhi"
        Me.mnuPartysLedgerKachhi.Size = New System.Drawing.Size(241, 22)
        Me.mnuPartysLedgerKachhi.Text = "&3. Party's Ledger"
        '
        'mnuProfitFineSilverWise
        '
        Me.mnuProfitFineSilverWise.Name = "mnuProfitFineSilverWise"
        Me.mnuProfitFineSilverWise.Size = New System.Drawing.Size(241, 22)
        Me.mnuProfitFineSilverWise.Text = "&4. Profit - Fine Silver Wise"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(233, 6)
        '
        'mnuILedger
        '
        Me.mnuILedger.Name = "mnuILedger"
        Me.mnuILedger.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuILedger.Size = New System.Drawing.Size(236, 22)
        Me.mnuILedger.Text = "&Item Ledger"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(233, 6)
        '
        'mnuLedger
        '
        Me.mnuLedger.Name = "mnuLedger"
        Me.mnuLedger.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuLedger.Size = New System.Drawing.Size(236, 22)
        Me.mnuLedger.Text = "&Ledger"
        '
        'mnuLedgerWithItems
        '
        Me.mnuLedgerWithItems.Name = "mnuLedgerWithItems"
        Me.mnuLedgerWithItems.Size = New System.Drawing.Size(236, 22)
        Me.mnuLedgerWithItems.Text = "Led&ger With Items"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(233, 6)
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBankBook, Me.mnuCashBook, Me.mnuDayBook, Me.mnuJournalDayBook})
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(236, 22)
        Me.ToolStripMenuItem20.Text = "Account Books"
        '
        'mnuBankBook
        '
        Me.mnuBankBook.Name = "mnuBankBook"
        Me.mnuBankBook.Size = New System.Drawing.Size(160, 22)
        Me.mnuBankBook.Text = "Bank Book"
        '
        'mnuCashBook
        '
        Me.mnuCashBook.Name = "mnuCashBook"
        Me.mnuCashBook.Size = New System.Drawing.Size(160, 22)
        Me.mnuCashBook.Text = "Cash Book"
        '
        'mnuDayBook
        '
        Me.mnuDayBook.Name = "mnuDayBook"
        Me.mnuDayBook.Size = New System.Drawing.Size(160, 22)
        Me.mnuDayBook.Text = "&Day Book"
        '
        'mnuJournalDayBook
        '
        Me.mnuJournalDayBook.Name = "mnuJournalDayBook"
        Me.mnuJournalDayBook.Size = New System.Drawing.Size(160, 22)
        Me.mnuJournalDayBook.Text = "&Journal Book"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(233, 6)
        '
        'mnuGSTReports
        '
        Me.mnuGSTReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGSTRNew, Me.mnuGSTR2, Me.mnuGSTR3B, Me.ToolStripMenuItem54, Me.mnuBillWiseGST, Me.mnuBillWiseGSTWithTax, Me.ToolStripMenuItem24, Me.mnuEwayBill, Me.ToolStripMenuItem55, Me.mnuHSNCodeReportPurchase, Me.mnuInExGSTReport})
        Me.mnuGSTReports.Image = CType(resources.GetObject("mnuGSTReports.Image"), System.Drawing.Image)
        Me.mnuGSTReports.Name = "mnuGSTReports"
        Me.mnuGSTReports.Size = New System.Drawing.Size(236, 22)
        Me.mnuGSTReports.Text = "&GST REPORTS"
        '
        'mnuGSTRNew
        '
        Me.mnuGSTRNew.Name = "mnuGSTRNew"
        Me.mnuGSTRNew.Size = New System.Drawing.Size(313, 22)
        Me.mnuGSTRNew.Text = "&1. GSTR - 1 "
        '
        'mnuGSTR2
        '
        Me.mnuGSTR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDetailGSTR3B, Me.mnuSummaryGSTR3B})
        Me.mnuGSTR2.Name = "mnuGSTR2"
        Me.mnuGSTR2.Size = New System.Drawing.Size(313, 22)
        Me.mnuGSTR2.Text = "&2. GSTR - 2"
        '
        'mnuDetailGSTR3B
        '
        Me.mnuDetailGSTR3B.Name = "mnuDetailGSTR3B"
        Me.mnuDetailGSTR3B.Size = New System.Drawing.Size(152, 22)
        Me.mnuDetailGSTR3B.Text = "&1. Detailed"
        '
        'mnuSummaryGSTR3B
        '
        Me.mnuSummaryGSTR3B.Name = "mnuSummaryGSTR3B"
        Me.mnuSummaryGSTR3B.Size = New System.Drawing.Size(152, 22)
        Me.mnuSummaryGSTR3B.Text = "&2. Summary"
        '
        'mnuGSTR3B
        '
        Me.mnuGSTR3B.Name = "mnuGSTR3B"
        Me.mnuGSTR3B.Size = New System.Drawing.Size(313, 22)
        Me.mnuGSTR3B.Text = "&3. GSTR - 3 B"
        '
        'ToolStripMenuItem54
        '
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        Me.ToolStripMenuItem54.Size = New System.Drawing.Size(310, 6)
        '
        'mnuBillWiseGST
        '
        Me.mnuBillWiseGST.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGSTSale, Me.mnuGSTPurcase, Me.mnuGSTDRN, Me.mnuGSTCRN})
        Me.mnuBillWiseGST.Name = "mnuBillWiseGST"
        Me.mnuBillWiseGST.Size = New System.Drawing.Size(313, 22)
        Me.mnuBillWiseGST.Text = "&4. Voucher Wise GST"
        '
        'mnuGSTSale
        '
        Me.mnuGSTSale.Name = "mnuGSTSale"
        Me.mnuGSTSale.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTSale.Text = "&1. Sale"
        '
        'mnuGSTPurcase
        '
        Me.mnuGSTPurcase.Name = "mnuGSTPurcase"
        Me.mnuGSTPurcase.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTPurcase.Text = "&2. Purchase"
        '
        'mnuGSTDRN
        '
        Me.mnuGSTDRN.Name = "mnuGSTDRN"
        Me.mnuGSTDRN.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTDRN.Text = "&3. Debit Note"
        '
        'mnuGSTCRN
        '
        Me.mnuGSTCRN.Name = "mnuGSTCRN"
        Me.mnuGSTCRN.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTCRN.Text = "&4. Credit Note"
        '
        'mnuBillWiseGSTWithTax
        '
        Me.mnuBillWiseGSTWithTax.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGSTSaleWTax, Me.mnuGSTPurcWithTax, Me.mnuGSTDrnWTax, Me.mnuGSTnWTax})
        Me.mnuBillWiseGSTWithTax.Name = "mnuBillWiseGSTWithTax"
        Me.mnuBillWiseGSTWithTax.Size = New System.Drawing.Size(313, 22)
        Me.mnuBillWiseGSTWithTax.Text = "&5. Voucher Wise GST (Tax Bifurcated)"
        '
        'mnuGSTSaleWTax
        '
        Me.mnuGSTSaleWTax.Name = "mnuGSTSaleWTax"
        Me.mnuGSTSaleWTax.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTSaleWTax.Text = "&1. Sale"
        '
        'mnuGSTPurcWithTax
        '
        Me.mnuGSTPurcWithTax.Name = "mnuGSTPurcWithTax"
        Me.mnuGSTPurcWithTax.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTPurcWithTax.Text = "&2. Purchase"
        '
        'mnuGSTDrnWTax
        '
        Me.mnuGSTDrnWTax.Name = "mnuGSTDrnWTax"
        Me.mnuGSTDrnWTax.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTDrnWTax.Text = "&3. Debit Note"
        '
        'mnuGSTnWTax
        '
        Me.mnuGSTnWTax.Name = "mnuGSTnWTax"
        Me.mnuGSTnWTax.Size = New System.Drawing.Size(162, 22)
        Me.mnuGSTnWTax.Text = "&4. Credit Note"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(310, 6)
        '
        'mnuEwayBill
        '
        Me.mnuEwayBill.Name = "mnuEwayBill"
        Me.mnuEwayBill.Size = New System.Drawing.Size(313, 22)
        Me.mnuEwayBill.Text = "&6. E-Way Bill Generator"
        '
        'ToolStripMenuItem55
        '
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.ToolStripMenuItem55.Size = New System.Drawing.Size(310, 6)
        '
        'mnuHSNCodeReportPurchase
        '
        Me.mnuHSNCodeReportPurchase.Name = "mnuHSNCodeReportPurchase"
        Me.mnuHSNCodeReportPurchase.Size = New System.Drawing.Size(313, 22)
        Me.mnuHSNCodeReportPurchase.Text = "&7. HSN Code Report (Purchase)"
        '
        'mnuInExGSTReport
        '
        Me.mnuInExGSTReport.Name = "mnuInExGSTReport"
        Me.mnuInExGSTReport.Size = New System.Drawing.Size(313, 22)
        Me.mnuInExGSTReport.Text = "&5. Income/Expense GST Report"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(233, 6)
        '
        'mnuLoanCust
        '
        Me.mnuLoanCust.Name = "mnuLoanCust"
        Me.mnuLoanCust.Size = New System.Drawing.Size(236, 22)
        Me.mnuLoanCust.Text = "List of Loned C&ustomers"
        '
        'mnuMISReports
        '
        Me.mnuMISReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaleAna, Me.mnuPurcAna, Me.mnuProftReport, Me.mnuABC, Me.ToolStripSeparator21, Me.mnuAbcItem, Me.mnuXYZItem, Me.ToolStripSeparator10, Me.mnuFinalReports, Me.mnuInterestCalculator, Me.ToolStripMenuItem23})
        Me.mnuMISReports.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMISReports.Name = "mnuMISReports"
        Me.mnuMISReports.Size = New System.Drawing.Size(108, 20)
        Me.mnuMISReports.Text = "M I S Rep&orts "
        '
        'mnuSaleAna
        '
        Me.mnuSaleAna.Name = "mnuSaleAna"
        Me.mnuSaleAna.Size = New System.Drawing.Size(199, 22)
        Me.mnuSaleAna.Text = "&Sale Analysis"
        '
        'mnuPurcAna
        '
        Me.mnuPurcAna.Name = "mnuPurcAna"
        Me.mnuPurcAna.Size = New System.Drawing.Size(199, 22)
        Me.mnuPurcAna.Text = "&Purchase Analysis"
        '
        'mnuProftReport
        '
        Me.mnuProftReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBillToBillProfit, Me.mnuDayWiseProfit, Me.ToolStripSeparator24, Me.mnuLossReport})
        Me.mnuProftReport.Name = "mnuProftReport"
        Me.mnuProftReport.Size = New System.Drawing.Size(199, 22)
        Me.mnuProftReport.Text = "Profit &Reports"
        '
        'mnuBillToBillProfit
        '
        Me.mnuBillToBillProfit.Name = "mnuBillToBillProfit"
        Me.mnuBillToBillProfit.Size = New System.Drawing.Size(188, 22)
        Me.mnuBillToBillProfit.Text = "&1. Bill Wise Profit"
        '
        'mnuDayWiseProfit
        '
        Me.mnuDayWiseProfit.Name = "mnuDayWiseProfit"
        Me.mnuDayWiseProfit.Size = New System.Drawing.Size(188, 22)
        Me.mnuDayWiseProfit.Text = "&2. Day Wise Profit"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(185, 6)
        '
        'mnuLossReport
        '
        Me.mnuLossReport.Name = "mnuLossReport"
        Me.mnuLossReport.Size = New System.Drawing.Size(188, 22)
        Me.mnuLossReport.Text = "&a. Loss Report"
        '
        'mnuABC
        '
        Me.mnuABC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaleAbc, Me.mnuPurcAbc})
        Me.mnuABC.Name = "mnuABC"
        Me.mnuABC.Size = New System.Drawing.Size(199, 22)
        Me.mnuABC.Text = "ABC Analysis"
        '
        'mnuSaleAbc
        '
        Me.mnuSaleAbc.Name = "mnuSaleAbc"
        Me.mnuSaleAbc.Size = New System.Drawing.Size(150, 22)
        Me.mnuSaleAbc.Text = "&1. Sale"
        '
        'mnuPurcAbc
        '
        Me.mnuPurcAbc.Name = "mnuPurcAbc"
        Me.mnuPurcAbc.Size = New System.Drawing.Size(150, 22)
        Me.mnuPurcAbc.Text = "&2. Purchase"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(196, 6)
        '
        'mnuAbcItem
        '
        Me.mnuAbcItem.Name = "mnuAbcItem"
        Me.mnuAbcItem.Size = New System.Drawing.Size(199, 22)
        Me.mnuAbcItem.Text = "ABC Analysis (Item)"
        '
        'mnuXYZItem
        '
        Me.mnuXYZItem.Name = "mnuXYZItem"
        Me.mnuXYZItem.Size = New System.Drawing.Size(199, 22)
        Me.mnuXYZItem.Text = "XYZ Analysis"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(196, 6)
        '
        'mnuFinalReports
        '
        Me.mnuFinalReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTrialBalance, Me.mnuTradingAcNew, Me.ToolStripMenuItem16, Me.mnuBalanceSheetNEW, Me.mnuBooksPrinting, Me.ToolStripSeparator17, Me.mnuTradingAc, Me.mnuPNL, Me.mnuBalSheet})
        Me.mnuFinalReports.Name = "mnuFinalReports"
        Me.mnuFinalReports.Size = New System.Drawing.Size(199, 22)
        Me.mnuFinalReports.Text = "&Final Reports"
        '
        'mnuTrialBalance
        '
        Me.mnuTrialBalance.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLedgerTrialBalance, Me.mnuGroupTrialBalance, Me.mnuSummaryLedgerTrial})
        Me.mnuTrialBalance.Name = "mnuTrialBalance"
        Me.mnuTrialBalance.Size = New System.Drawing.Size(249, 22)
        Me.mnuTrialBalance.Text = "&1. Trial Balance"
        '
        'mnuLedgerTrialBalance
        '
        Me.mnuLedgerTrialBalance.Name = "mnuLedgerTrialBalance"
        Me.mnuLedgerTrialBalance.Size = New System.Drawing.Size(233, 22)
        Me.mnuLedgerTrialBalance.Text = "&1. Ledger Trial Balance"
        '
        'mnuGroupTrialBalance
        '
        Me.mnuGroupTrialBalance.Name = "mnuGroupTrialBalance"
        Me.mnuGroupTrialBalance.Size = New System.Drawing.Size(233, 22)
        Me.mnuGroupTrialBalance.Text = "&2. Group Trial Balance"
        '
        'mnuSummaryLedgerTrial
        '
        Me.mnuSummaryLedgerTrial.Name = "mnuSummaryLedgerTrial"
        Me.mnuSummaryLedgerTrial.Size = New System.Drawing.Size(233, 22)
        Me.mnuSummaryLedgerTrial.Text = "&3. Ledger Trial Summary"
        '
        'mnuTradingAcNew
        '
        Me.mnuTradingAcNew.Name = "mnuTradingAcNew"
        Me.mnuTradingAcNew.Size = New System.Drawing.Size(249, 22)
        Me.mnuTradingAcNew.Text = "&2. Trading A/c (New)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(249, 22)
        Me.ToolStripMenuItem16.Text = "&3. Profit and Loss A/c (New)"
        '
        'mnuBalanceSheetNEW
        '
        Me.mnuBalanceSheetNEW.Name = "mnuBalanceSheetNEW"
        Me.mnuBalanceSheetNEW.Size = New System.Drawing.Size(249, 22)
        Me.mnuBalanceSheetNEW.Text = "&4. Balance Sheet (New)"
        '
        'mnuBooksPrinting
        '
        Me.mnuBooksPrinting.Name = "mnuBooksPrinting"
        Me.mnuBooksPrinting.Size = New System.Drawing.Size(249, 22)
        Me.mnuBooksPrinting.Text = "&5. Books Printing"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(246, 6)
        '
        'mnuTradingAc
        '
        Me.mnuTradingAc.Name = "mnuTradingAc"
        Me.mnuTradingAc.Size = New System.Drawing.Size(249, 22)
        Me.mnuTradingAc.Text = "&a. Trading Account"
        '
        'mnuPNL
        '
        Me.mnuPNL.Name = "mnuPNL"
        Me.mnuPNL.Size = New System.Drawing.Size(249, 22)
        Me.mnuPNL.Text = "&b. Profit And Loss A/C"
        '
        'mnuBalSheet
        '
        Me.mnuBalSheet.Name = "mnuBalSheet"
        Me.mnuBalSheet.Size = New System.Drawing.Size(249, 22)
        Me.mnuBalSheet.Text = "&c. Balance Sheet "
        '
        'mnuInterestCalculator
        '
        Me.mnuInterestCalculator.Name = "mnuInterestCalculator"
        Me.mnuInterestCalculator.Size = New System.Drawing.Size(199, 22)
        Me.mnuInterestCalculator.Text = "Interest Calculator"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(196, 6)
        '
        'mnuUtilities
        '
        Me.mnuUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackRest, Me.ToolStripSeparator30, Me.mnuSetup, Me.mnuCompanySetup, Me.ToolStripSeparator35, Me.mnuInvAuditor, Me.mnuFinAuditor, Me.mnuFinYearTools, Me.ToolStripMenuItem21, Me.mnuChgData, Me.mnuWallperChanger, Me.ToolStripSeparator13, Me.mnuSendSMS, Me.mnuEmail, Me.ToolStripSeparator36, Me.mnuSQLBuilder, Me.mnuTelephoneDiary, Me.ToolStripMenuItem7, Me.UpdateFranchiseToolStripMenuItem, Me.mnuRemoveData, Me.ToolStripMenuItem19, Me.SMSSettingToolStripMenuItem, Me.EmailSettingToolStripMenuItem, Me.mnuDC})
        Me.mnuUtilities.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUtilities.Name = "mnuUtilities"
        Me.mnuUtilities.Size = New System.Drawing.Size(67, 20)
        Me.mnuUtilities.Text = "&Utilities"
        '
        'mnuBackRest
        '
        Me.mnuBackRest.Name = "mnuBackRest"
        Me.mnuBackRest.Size = New System.Drawing.Size(266, 22)
        Me.mnuBackRest.Text = "&Backup and Restore Database"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(263, 6)
        '
        'mnuSetup
        '
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(266, 22)
        Me.mnuSetup.Text = "&Setup Box"
        '
        'mnuCompanySetup
        '
        Me.mnuCompanySetup.Name = "mnuCompanySetup"
        Me.mnuCompanySetup.Size = New System.Drawing.Size(266, 22)
        Me.mnuCompanySetup.Text = "Company S&etup"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(263, 6)
        '
        'mnuInvAuditor
        '
        Me.mnuInvAuditor.Name = "mnuInvAuditor"
        Me.mnuInvAuditor.Size = New System.Drawing.Size(266, 22)
        Me.mnuInvAuditor.Text = "&Inventory Auditor"
        '
        'mnuFinAuditor
        '
        Me.mnuFinAuditor.Name = "mnuFinAuditor"
        Me.mnuFinAuditor.Size = New System.Drawing.Size(266, 22)
        Me.mnuFinAuditor.Text = "&Fianacial Auditor"
        '
        'mnuFinYearTools
        '
        Me.mnuFinYearTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChangeFinYearDates, Me.mnuCloseYear, Me.mnuRecallOpeiningLedgerBal, Me.mnuRecallOpeiningItemBal})
        Me.mnuFinYearTools.Name = "mnuFinYearTools"
        Me.mnuFinYearTools.Size = New System.Drawing.Size(266, 22)
        Me.mnuFinYearTools.Text = "Financial Year Closing"
        '
        'mnuChangeFinYearDates
        '
        Me.mnuChangeFinYearDates.Name = "mnuChangeFinYearDates"
        Me.mnuChangeFinYearDates.Size = New System.Drawing.Size(338, 22)
        Me.mnuChangeFinYearDates.Text = "&a. Change Financial Year Closing Date"
        '
        'mnuCloseYear
        '
        Me.mnuCloseYear.Name = "mnuCloseYear"
        Me.mnuCloseYear.Size = New System.Drawing.Size(338, 22)
        Me.mnuCloseYear.Text = "&b. Saparate Financial Year"
        '
        'mnuRecallOpeiningLedgerBal
        '
        Me.mnuRecallOpeiningLedgerBal.Name = "mnuRecallOpeiningLedgerBal"
        Me.mnuRecallOpeiningLedgerBal.Size = New System.Drawing.Size(338, 22)
        Me.mnuRecallOpeiningLedgerBal.Text = "&c. Reload Ledger Balances from last year"
        '
        'mnuRecallOpeiningItemBal
        '
        Me.mnuRecallOpeiningItemBal.Name = "mnuRecallOpeiningItemBal"
        Me.mnuRecallOpeiningItemBal.Size = New System.Drawing.Size(338, 22)
        Me.mnuRecallOpeiningItemBal.Text = "&d. Reload Item Balances form last year"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(263, 6)
        '
        'mnuChgData
        '
        Me.mnuChgData.Name = "mnuChgData"
        Me.mnuChgData.Size = New System.Drawing.Size(266, 22)
        Me.mnuChgData.Text = "UPDATE CHANGED DATABASE"
        '
        'mnuWallperChanger
        '
        Me.mnuWallperChanger.Name = "mnuWallperChanger"
        Me.mnuWallperChanger.Size = New System.Drawing.Size(266, 22)
        Me.mnuWallperChanger.Text = "Change &Wallpaper"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(263, 6)
        '
        'mnuSendSMS
        '
        Me.mnuSendSMS.Name = "mnuSendSMS"
        Me.mnuSendSMS.Size = New System.Drawing.Size(266, 22)
        Me.mnuSendSMS.Text = "Send SMS"
        '
        'mnuEmail
        '
        Me.mnuEmail.Image = CType(resources.GetObject("mnuEmail.Image"), System.Drawing.Image)
        Me.mnuEmail.Name = "mnuEmail"
        Me.mnuEmail.Size = New System.Drawing.Size(266, 22)
        Me.mnuEmail.Text = "&E-Mail"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(263, 6)
        '
        'mnuSQLBuilder
        '
        Me.mnuSQLBuilder.Image = CType(resources.GetObject("mnuSQLBuilder.Image"), System.Drawing.Image)
        Me.mnuSQLBuilder.Name = "mnuSQLBuilder"
        Me.mnuSQLBuilder.Size = New System.Drawing.Size(266, 22)
        Me.mnuSQLBuilder.Text = "SQL &Builder"
        '
        'mnuTelephoneDiary
        '
        Me.mnuTelephoneDiary.Image = CType(resources.GetObject("mnuTelephoneDiary.Image"), System.Drawing.Image)
        Me.mnuTelephoneDiary.Name = "mnuTelephoneDiary"
        Me.mnuTelephoneDiary.Size = New System.Drawing.Size(266, 22)
        Me.mnuTelephoneDiary.Text = "Telephone Directory"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(266, 22)
        Me.ToolStripMenuItem7.Text = "Change &Wallpaper"
        '
        'UpdateFranchiseToolStripMenuItem
        '
        Me.UpdateFranchiseToolStripMenuItem.Name = "UpdateFranchiseToolStripMenuItem"
        Me.UpdateFranchiseToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdateFranchiseToolStripMenuItem.Text = "Update Franchise"
        '
        'mnuRemoveData
        '
        Me.mnuRemoveData.Name = "mnuRemoveData"
        Me.mnuRemoveData.Size = New System.Drawing.Size(266, 22)
        Me.mnuRemoveData.Text = "Remove Data"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(263, 6)
        '
        'SMSSettingToolStripMenuItem
        '
        Me.SMSSettingToolStripMenuItem.Name = "SMSSettingToolStripMenuItem"
        Me.SMSSettingToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.SMSSettingToolStripMenuItem.Text = "SMS Setting"
        '
        'EmailSettingToolStripMenuItem
        '
        Me.EmailSettingToolStripMenuItem.Name = "EmailSettingToolStripMenuItem"
        Me.EmailSettingToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.EmailSettingToolStripMenuItem.Text = "Email Setting"
        '
        'mnuDC
        '
        Me.mnuDC.Name = "mnuDC"
        Me.mnuDC.Size = New System.Drawing.Size(266, 22)
        Me.mnuDC.Text = "Data Converter"
        '
        'mnuExit
        '
        Me.mnuExit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.mnuQuit})
        Me.mnuExit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(44, 20)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = CType(resources.GetObject("mnuAbout.Image"), System.Drawing.Image)
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(113, 22)
        Me.mnuAbout.Text = "About"
        '
        'mnuQuit
        '
        Me.mnuQuit.Image = CType(resources.GetObject("mnuQuit.Image"), System.Drawing.Image)
        Me.mnuQuit.Name = "mnuQuit"
        Me.mnuQuit.Size = New System.Drawing.Size(113, 22)
        Me.mnuQuit.Text = "Quit"
        '
        'mnuHotKeys
        '
        Me.mnuHotKeys.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCascading, Me.mnuCloseAllForms, Me.mnuBillList, Me.mnuSampleLedger, Me.ToolStripSeparator37, Me.mnuChangeFirmYear, Me.ToolStripMenuItem22, Me.mnuRegister, Me.ToolStripMenuItem18, Me.HelpToolStripMenuItem, Me.SoftwareLockToolStripMenuItem})
        Me.mnuHotKeys.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuHotKeys.Name = "mnuHotKeys"
        Me.mnuHotKeys.Size = New System.Drawing.Size(75, 20)
        Me.mnuHotKeys.Text = "&Hot Keys"
        '
        'mnuCascading
        '
        Me.mnuCascading.Name = "mnuCascading"
        Me.mnuCascading.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.mnuCascading.Size = New System.Drawing.Size(338, 22)
        Me.mnuCascading.Text = "&Cascading"
        '
        'mnuCloseAllForms
        '
        Me.mnuCloseAllForms.Name = "mnuCloseAllForms"
        Me.mnuCloseAllForms.Size = New System.Drawing.Size(338, 22)
        Me.mnuCloseAllForms.Text = "Close All Forms Alltogather"
        '
        'mnuBillList
        '
        Me.mnuBillList.Name = "mnuBillList"
        Me.mnuBillList.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuBillList.Size = New System.Drawing.Size(338, 22)
        Me.mnuBillList.Text = "List of Bills for a party"
        '
        'mnuSampleLedger
        '
        Me.mnuSampleLedger.Name = "mnuSampleLedger"
        Me.mnuSampleLedger.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuSampleLedger.Size = New System.Drawing.Size(338, 22)
        Me.mnuSampleLedger.Text = "Party-Sample Ledger"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(335, 6)
        '
        'mnuChangeFirmYear
        '
        Me.mnuChangeFirmYear.Name = "mnuChangeFirmYear"
        Me.mnuChangeFirmYear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuChangeFirmYear.Size = New System.Drawing.Size(338, 22)
        Me.mnuChangeFirmYear.Text = "Change Company / Financial Year"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(335, 6)
        '
        'mnuRegister
        '
        Me.mnuRegister.Image = CType(resources.GetObject("mnuRegister.Image"), System.Drawing.Image)
        Me.mnuRegister.Name = "mnuRegister"
        Me.mnuRegister.Size = New System.Drawing.Size(338, 22)
        Me.mnuRegister.Text = "Register the Pro&duct"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(335, 6)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Image = CType(resources.GetObject("HelpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'SoftwareLockToolStripMenuItem
        '
        Me.SoftwareLockToolStripMenuItem.Name = "SoftwareLockToolStripMenuItem"
        Me.SoftwareLockToolStripMenuItem.Size = New System.Drawing.Size(338, 22)
        Me.SoftwareLockToolStripMenuItem.Text = "SoftwareLock"
        '
        'MyToolStrip
        '
        Me.MyToolStrip.AutoSize = False
        Me.MyToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnWSSale, Me.btnPurchase, Me.btnSaleList, Me.btnPurchaseList, Me.ToolStripSeparator2, Me.btnCalculator, Me.btnHelp, Me.ToolStripSeparator1, Me.btnRegister, Me.btnOnlineSupport, Me.RefreshWallpaper, Me.ToolStripSeparator39, Me.btnProjectClose})
        Me.MyToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.MyToolStrip.Name = "MyToolStrip"
        Me.MyToolStrip.Size = New System.Drawing.Size(1020, 32)
        Me.MyToolStrip.TabIndex = 6
        Me.MyToolStrip.Text = "ToolStrip"
        '
        'btnWSSale
        '
        Me.btnWSSale.AutoSize = False
        Me.btnWSSale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnWSSale.Image = CType(resources.GetObject("btnWSSale.Image"), System.Drawing.Image)
        Me.btnWSSale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWSSale.Name = "btnWSSale"
        Me.btnWSSale.Size = New System.Drawing.Size(40, 30)
        Me.btnWSSale.Text = "Wholesale Sale"
        '
        'btnPurchase
        '
        Me.btnPurchase.AutoSize = False
        Me.btnPurchase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPurchase.Image = CType(resources.GetObject("btnPurchase.Image"), System.Drawing.Image)
        Me.btnPurchase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(40, 30)
        Me.btnPurchase.Text = "PURCHASE INVOICE"
        '
        'btnSaleList
        '
        Me.btnSaleList.AutoSize = False
        Me.btnSaleList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaleList.Image = CType(resources.GetObject("btnSaleList.Image"), System.Drawing.Image)
        Me.btnSaleList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaleList.Name = "btnSaleList"
        Me.btnSaleList.Size = New System.Drawing.Size(40, 30)
        Me.btnSaleList.Text = "Sale List"
        '
        'btnPurchaseList
        '
        Me.btnPurchaseList.AutoSize = False
        Me.btnPurchaseList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPurchaseList.Image = CType(resources.GetObject("btnPurchaseList.Image"), System.Drawing.Image)
        Me.btnPurchaseList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPurchaseList.Name = "btnPurchaseList"
        Me.btnPurchaseList.Size = New System.Drawing.Size(40, 30)
        Me.btnPurchaseList.Text = "Purchase List"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 32)
        '
        'btnCalculator
        '
        Me.btnCalculator.AutoSize = False
        Me.btnCalculator.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCalculator.Image = CType(resources.GetObject("btnCalculator.Image"), System.Drawing.Image)
        Me.btnCalculator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalculator.Name = "btnCalculator"
        Me.btnCalculator.Size = New System.Drawing.Size(40, 30)
        Me.btnCalculator.Text = "Calculator"
        '
        'btnHelp
        '
        Me.btnHelp.AutoSize = False
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Black
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(40, 30)
        Me.btnHelp.Text = "Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 32)
        '
        'btnRegister
        '
        Me.btnRegister.AutoSize = False
        Me.btnRegister.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRegister.Image = CType(resources.GetObject("btnRegister.Image"), System.Drawing.Image)
        Me.btnRegister.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(40, 30)
        Me.btnRegister.Text = "Register your software"
        '
        'btnOnlineSupport
        '
        Me.btnOnlineSupport.AutoSize = False
        Me.btnOnlineSupport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOnlineSupport.Image = CType(resources.GetObject("btnOnlineSupport.Image"), System.Drawing.Image)
        Me.btnOnlineSupport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOnlineSupport.Name = "btnOnlineSupport"
        Me.btnOnlineSupport.Size = New System.Drawing.Size(40, 30)
        Me.btnOnlineSupport.Text = "Online Support"
        '
        'RefreshWallpaper
        '
        Me.RefreshWallpaper.AutoSize = False
        Me.RefreshWallpaper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshWallpaper.Image = CType(resources.GetObject("RefreshWallpaper.Image"), System.Drawing.Image)
        Me.RefreshWallpaper.ImageTransparentColor = System.Drawing.Color.Black
        Me.RefreshWallpaper.Name = "RefreshWallpaper"
        Me.RefreshWallpaper.Size = New System.Drawing.Size(38, 28)
        Me.RefreshWallpaper.Text = "Refresh Wallpaper"
        Me.RefreshWallpaper.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(6, 32)
        '
        'btnProjectClose
        '
        Me.btnProjectClose.AutoSize = False
        Me.btnProjectClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectClose.Image = CType(resources.GetObject("btnProjectClose.Image"), System.Drawing.Image)
        Me.btnProjectClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectClose.Name = "btnProjectClose"
        Me.btnProjectClose.Size = New System.Drawing.Size(40, 30)
        Me.btnProjectClose.Text = "Close the Software"
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StatusStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1, Me.tsUser, Me.tsStatus, Me.tsFinStart, Me.tsFinEnd, Me.tsDataPath, Me.tsDemo, Me.Ver, Me.ProgressBar1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 583)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1020, 26)
        Me.StatusStrip.TabIndex = 21
        Me.StatusStrip.Text = "StatusStrip"
        Me.ToolTip.SetToolTip(Me.StatusStrip, "MedisysWin-Status Bar")
        Me.StatusStrip.UseWaitCursor = True
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me._StatusBar1_Panel1.Image = CType(resources.GetObject("_StatusBar1_Panel1.Image"), System.Drawing.Image)
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(17, 26)
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsUser
        '
        Me.tsUser.Name = "tsUser"
        Me.tsUser.Size = New System.Drawing.Size(119, 21)
        Me.tsUser.Text = "ToolStripStatusLabel2"
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(119, 21)
        Me.tsStatus.Text = "ToolStripStatusLabel3"
        '
        'tsFinStart
        '
        Me.tsFinStart.Name = "tsFinStart"
        Me.tsFinStart.Size = New System.Drawing.Size(119, 21)
        Me.tsFinStart.Text = "ToolStripStatusLabel4"
        '
        'tsFinEnd
        '
        Me.tsFinEnd.Name = "tsFinEnd"
        Me.tsFinEnd.Size = New System.Drawing.Size(119, 21)
        Me.tsFinEnd.Text = "ToolStripStatusLabel5"
        '
        'tsDataPath
        '
        Me.tsDataPath.Name = "tsDataPath"
        Me.tsDataPath.Size = New System.Drawing.Size(119, 21)
        Me.tsDataPath.Text = "ToolStripStatusLabel5"
        '
        'tsDemo
        '
        Me.tsDemo.Name = "tsDemo"
        Me.tsDemo.Size = New System.Drawing.Size(119, 21)
        Me.tsDemo.Text = "ToolStripStatusLabel5"
        '
        'Ver
        '
        Me.Ver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ver.Name = "Ver"
        Me.Ver.Size = New System.Drawing.Size(149, 21)
        Me.Ver.Text = "ToolStripStatusLabel2"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 20)
        '
        'pBox
        '
        Me.pBox.BackColor = System.Drawing.SystemColors.Control
        Me.pBox.Location = New System.Drawing.Point(858, 36)
        Me.pBox.Name = "pBox"
        Me.pBox.Size = New System.Drawing.Size(1, 1)
        Me.pBox.TabIndex = 25
        Me.pBox.TabStop = False
        '
        'frGroupBox
        '
        Me.frGroupBox.Controls.Add(Me.TextBox2)
        Me.frGroupBox.Controls.Add(Me.TextBox1)
        Me.frGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGroupBox.Location = New System.Drawing.Point(387, 460)
        Me.frGroupBox.Name = "frGroupBox"
        Me.frGroupBox.Size = New System.Drawing.Size(290, 70)
        Me.frGroupBox.TabIndex = 27
        Me.frGroupBox.TabStop = False
        Me.frGroupBox.Text = "Our Local Partner"
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox2.Location = New System.Drawing.Point(13, 44)
        Me.TextBox2.MaxLength = 20
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(263, 23)
        Me.TextBox2.TabIndex = 31
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox1.Location = New System.Drawing.Point(13, 19)
        Me.TextBox1.MaxLength = 20
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(263, 23)
        Me.TextBox1.TabIndex = 30
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(682, 27)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(10, 22)
        Me.TextBox3.TabIndex = 31
        Me.TextBox3.Visible = False
        '
        'txtActivationID
        '
        Me.txtActivationID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtActivationID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationID.Location = New System.Drawing.Point(698, 27)
        Me.txtActivationID.Name = "txtActivationID"
        Me.txtActivationID.Size = New System.Drawing.Size(10, 22)
        Me.txtActivationID.TabIndex = 30
        Me.txtActivationID.Visible = False
        '
        'txtHardwareID
        '
        Me.txtHardwareID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHardwareID.Location = New System.Drawing.Point(714, 27)
        Me.txtHardwareID.Name = "txtHardwareID"
        Me.txtHardwareID.ReadOnly = True
        Me.txtHardwareID.Size = New System.Drawing.Size(10, 22)
        Me.txtHardwareID.TabIndex = 29
        Me.txtHardwareID.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1020, 609)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.txtActivationID)
        Me.Controls.Add(Me.txtHardwareID)
        Me.Controls.Add(Me.frGroupBox)
        Me.Controls.Add(Me.pBox)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MyToolStrip)
        Me.Controls.Add(Me.MyMenu)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MyMenu
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MyMenu.ResumeLayout(False)
        Me.MyMenu.PerformLayout()
        Me.MyToolStrip.ResumeLayout(False)
        Me.MyToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frGroupBox.ResumeLayout(False)
        Me.frGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
