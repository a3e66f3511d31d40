Imports System.Reflection

''' <summary>The Accounting menu: cash, bank, journal and amount vouchers, income/expense invoices, denominations, loans, depreciation.</summary>
Public Class AccountingTests

    ''' <summary>Presses a key on a control, as the user does, so its KeyPress handlers run.</summary>
    Friend Shared Sub Key(ByVal c As Control, Optional ByVal ch As Char = ChrW(13))
        ' Focus comes first, so the control is the active one when its KeyPress handlers run, as
        ' it would be for a typed key. The key defaults to ChrW(13), the Enter key, and every call
        ' in this class uses that default.
        c.Focus()
        ' OnKeyPress is Protected on Control, so it is found by reflection with the NonPublic and
        ' Instance flags and invoked on c. It raises the control's KeyPress event with the given
        ' character, which runs the form's handlers just as a typed key would.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyPressEventArgs(ch)})
        Ui.Pump()
    End Sub

    ''' <summary>A control of the form by its name (some are Private to the form).</summary>
    Friend Shared Function C(ByVal f As Form, ByVal name As String) As Object
        ' Controls.Find with True searches every nested container, so controls inside panels or
        ' group boxes are found too. Index 0 takes the first match, and an unknown name throws
        ' IndexOutOfRangeException on the empty array. The result is returned as Object, so
        ' callers reach Text, SelectedItem or PerformClick through late binding whatever the
        ' control's type.
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>A debtor (or creditor) with one open bill of the given type.</summary>
    Friend Shared Sub PartyWithBill(ByVal code As String, ByVal grp As String, ByVal vtype As String, ByVal cno As String, ByVal amount As Double)
        ' The party deals bill by bill (BillToBill 'Y') and starts with zero opening balances, so
        ' the running amounts asserted later start from nil. In this class, group '005' goes with
        ' customers' sale bills and '006' with suppliers' purchase bills.
        Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,Pr_Address,City_Name,City_Pin,Pr_Phone,BillToBill,Pr_OBalDr,Pr_ObalCr) VALUES (?,?,?,'001','-','JAIPUR','302001','-','Y',0,0)", code, code & " NAME", grp)
        ' The bill is not cancelled (Cn_Canc 'N') and nothing is paid on it (Cn_Amtpay 0), so its
        ' whole amount is open to adjustment. Its voucher number 000007 is what later shows as 7
        ' in a receipt's narration.
        Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Fin_Yr,Vtype,Pr_Code,Vchrno,Vchrdt,Cn_Net,Cn_Amtpay,Cn_Canc,Invoice_Type) VALUES ('001',?,'2627',?,?,'000007','2026-05-10',?,0,'N','TI')", cno, vtype, code, amount)
    End Sub

    ''' <summary>A value of the work table the voucher prints from; the report viewer must be open.</summary>
    Friend Shared Function Printed(ByVal field As String) As Object
        ' The viewer is asserted first, so a value read from Tempfile is tied to a report that
        ' actually opened.
        Assert.True(Application.OpenForms.OfType(Of rptViewer)().Any())
        ' field is pasted into the SELECT as it stands, so it may be an expression: J48 passes
        ' Sum(TN1) to total a column over every printed row. ExecuteScalar returns the first
        ' column of the first row, so for a plain field only the first row's value is checked.
        Return Session.Db("OleDbCommand", "SELECT " & field & " FROM Tempfile", TCn).ExecuteScalar()
    End Function

    ''' <summary>Debits less credits over every ledger line: 0 when each voucher balances.</summary>
    Friend Shared Function Balance() As Double
        ' Each voucher posts equal debits and credits, so after any number of balanced saves,
        ' edits and deletes the two sums cancel. A voucher written or removed by half leaves a
        ' difference other than 0.
        Return CDbl(Session.Scalar("SELECT Sum(Ld_AmtDr)-Sum(Ld_AmtCr) FROM Ledger_Trn"))
    End Function

    ''' <summary>
    ''' A cash receipt of 600 against a 1000 sale bill is followed end to end: the voucher number,
    ''' the bill's paid amount, the tag, the two ledger lines, the running amounts of P1 and CASH,
    ''' and the printed report.
    ''' </summary>
    <Fact>
    Public Sub J44_CashReceiptAdjustedAgainstABillPostsCashAndParty()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   Dim f = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCR)
                   ' On a fresh session the first cash receipt is numbered 000001, and saving
                   ' stores that same number in Paramfile's CASH_RECNO. That counter starts as
                   ' "0", as AFailedSaveIsRolledBackWhole shows.
                   Assert.Equal("000001", C(f, "txtVoucherNo").Text)
                   C(f, "txtLCode").Text = "P1"
                   ' Enter on the party code loads the party's open bills into the grid. Column 12
                   ' of each row carries the bill's Cno, here INV1 in row 0.
                   Key(C(f, "txtLCode"))
                   Assert.Equal("INV1", f.Grid.Item(12, 0).Value)
                   C(f, "txtAmount").Text = "600"
                   ' Column 6 is the amount adjusted against that bill by this voucher. 600 of
                   ' INV1's 1000 leaves 400 open, and Cn_Amtpay records the 600.
                   f.Grid.Item(6, 0).Value = 600
                   f.cmdSave.PerformClick()
                   Assert.Contains("Voucher Saved.", Messages)
                   Assert.Equal("000001", Session.Scalar("SELECT CASH_RECNO FROM Paramfile"))
                   Assert.Equal(600.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='INV1'")))
                   ' TagBills_Trn holds the link from the receipt to INV1, with the same 600 that
                   ' was entered in the grid.
                   Assert.Equal(600.0, CDbl(Session.Scalar("SELECT Tag_Amount FROM TagBills_Trn WHERE Tag_BillCno='INV1' AND Vtype='CASH RECEIVED'")))
                   ' Counts are compared with 2L because the value comes back boxed as Object, and
                   ' a boxed Integer 2 would not equal a Long count. The two lines are CASH's
                   ' debit and P1's credit.
                   Assert.Equal(2L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn WHERE Vtype='CASH RECEIVED'"))
                   Assert.Equal(0.0, Balance())
                   ' P1 is credited and CASH debited by the same 600, matching the two ledger
                   ' lines and leaving Balance at 0.
                   Assert.Equal(600.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Assert.Equal(600.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='CASH'")))
                   ' Bottom brings back the voucher just saved before Print, and its number 000001
                   ' is what the report's TFLD6 then carries.
                   f.cmdBottom.PerformClick()
                   ReportsTests.AnswerPrint("cmdScreen")
                   f.cmdPrint.PerformClick()
                   Assert.Equal("CASHRECEIVED", ReportName)
                   ' For a cash receipt TFLD6 holds the voucher number; for a cheque receipt in
                   ' J46 the same field holds the cheque number 123456.
                   Assert.Equal("000001", Printed("TFLD6"))
                   ' The report shows the voucher's row once.
                   Assert.Equal(1, ReportsTests.Viewer().DataSource.Tables("TempFile").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' This is the payment side of J44. A cash payment clears an 800 purchase bill in full, so the
    ''' bill is marked Tagged 'Y', the payment's own Consolidate_Trn row is a debit (Cn_DbCr 'DR'),
    ''' S1 is debited and CASH credited 800.
    ''' </summary>
    <Fact>
    Public Sub J45_CashPaymentAgainstAPurchaseBillDebitsTheSupplier()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("S1", "006", "PURCHASE INVOICE", "PB1", 800)
                   Dim f = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCP)
                   C(f, "txtLCode").Text = "S1"
                   Key(C(f, "txtLCode"))
                   C(f, "txtAmount").Text = "800"
                   f.Grid.Item(6, 0).Value = 800
                   f.cmdSave.PerformClick()
                   Assert.Contains("Voucher Saved.", Messages)
                   Assert.Equal("000001", Session.Scalar("SELECT CASH_PAYNO FROM Paramfile"))
                   ' Tagged becomes 'Y' because the 800 paid equals the bill's 800; J44's part
                   ' payment of 600 is checked only through Cn_Amtpay.
                   Assert.Equal("Y", Session.Scalar("SELECT Tagged FROM Consolidate_Trn WHERE Cno='PB1'"))
                   Assert.Equal("DR", Session.Scalar("SELECT Cn_DbCr FROM Consolidate_Trn WHERE Vtype='CASH PAYMENT'"))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal(800.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='S1'")))
                   Assert.Equal(800.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='CASH'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>Fills and saves a cheque voucher for a party with one open bill.</summary>
    Private Shared Function Cheque(ByVal item As Func(Of MainForm, ToolStripItem), ByVal party As String, ByVal amount As Double, Optional ByVal discount As Double = 0) As trnBankVoucher
        ' All the cheque fields are filled so that the save can go through: the bank name, cheque
        ' number 123456, and a cheque date copied from the form's own voucher date. The helper
        ' does not assert the save. It returns the form so callers can go on to navigate, print or
        ' delete.
        Dim f = Ui.Menu(Of trnBankVoucher)(item)
        C(f, "txtLCode").Text = party
        Key(C(f, "txtLCode"))
        C(f, "txtAmount").Text = amount.ToString
        C(f, "cboBankName").Text = "DEMO BANK"
        C(f, "txtChqNo").Text = "123456"
        C(f, "txtChqDate").Text = C(f, "txtVoucherDate").Text
        ' Row 0 gets the amount in column 6 and the discount in column 7. Both count toward
        ' settling the bill: in J47, 450 paid and 50 discount clear a 500 bill.
        f.Grid.Item(6, 0).Value = amount
        f.Grid.Item(7, 0).Value = discount
        C(f, "cmdSave").PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' A 1000 cheque receipt clears INV1 in full, keeps the cheque number on the voucher and debits
    ''' BANK instead of CASH. BANK_RECNO counts bank receipts apart from CASH_RECNO.
    ''' </summary>
    <Fact>
    Public Sub J46_ChequeReceiptPostsBankAndPartyAndPrintsTheVoucher()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   Dim f = Cheque(Function(m) m.mnuQR, "P1", 1000)
                   Assert.Contains("Voucher Saved.", Messages)
                   Assert.Equal("000001", Session.Scalar("SELECT BANK_RECNO FROM Paramfile"))
                   Assert.Equal("123456", Session.Scalar("SELECT Cn_ChqNo FROM Consolidate_Trn WHERE Vtype='CHEQUE RECEIVED'"))
                   Assert.Equal(1000.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='INV1'")))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal(1000.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='BANK'")))
                   f.cmdBottom.PerformClick()
                   ' With No queued before Print, the cheque receipt prints CHQRECEIVED, whose
                   ' TFLD6 is the cheque number.
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.cmdPrint.PerformClick()
                   Assert.Equal("CHQRECEIVED", ReportName)
                   Assert.Equal("123456", Printed("TFLD6"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A 500 cheque payment clears PB1, advances BANK_PAYNO and debits S1. With Yes queued before
    ''' Print it produces CHEQUEPRINT, whose TFLD0 carries the payee's name, "S1 NAME", from
    ''' PartyWithBill.
    ''' </summary>
    <Fact>
    Public Sub J47_ChequePaymentPostsAndPrintsTheCheque()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("S1", "006", "PURCHASE INVOICE", "PB1", 500)
                   Dim f = Cheque(Function(m) m.mnuQP, "S1", 500)
                   Assert.Contains("Voucher Saved.", Messages)
                   Assert.Equal("000001", Session.Scalar("SELECT BANK_PAYNO FROM Paramfile"))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='S1'")))
                   f.cmdBottom.PerformClick()
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdPrint.PerformClick()
                   Assert.Equal("CHEQUEPRINT", ReportName)
                   Assert.Equal("S1 NAME", Printed("TFLD0"))
                   ' A discount on a bill settles it together with the amount paid.
                   Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Fin_Yr,Vtype,Pr_Code,Vchrno,Vchrdt,Cn_Net,Cn_Amtpay,Cn_Canc,Invoice_Type) VALUES ('001','PB2','2627','PURCHASE INVOICE','S1','000008','2026-05-11',500,0,'N','TI')")
                   ' Cheque fills grid row 0, so this relies on PB2 being the first bill listed
                   ' once PB1 is fully paid. 450 paid plus 50 discount bring PB2's Cn_Amtpay to
                   ' its full 500.
                   Cheque(Function(m) m.mnuQP, "S1", 450, 50)
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='PB2'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A journal voucher of 500 each way is saved, loaded back by its number, printed and modified.
    ''' As the row values show, the grid columns run code, name, debit, credit, narration.
    ''' </summary>
    <Fact>
    Public Sub J48_JournalVoucherPostsBalancedLinesAndAdvancesItsNumber()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of trnJournalVoucher)(Function(m) m.mnuJV)
                   ' A new journal voucher takes today's date.
                   Assert.Equal(Now.Date, f.dtpVoucherDate.Value.Date)
                   f.Grid.Rows.Add("CASH", "CASH", "500", "0", "capital brought in")
                   f.Grid.Rows.Add("CAPITAL", "CAPITAL ACCOUNT", "0", "500", "capital brought in")
                   ' A No is queued before each journal save in this class that is expected to go
                   ' through.
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.cmdSave.PerformClick()
                   Assert.Contains("Record Save", Messages)
                   Assert.Equal("000001", Session.Scalar("SELECT JOURNALV_NO FROM Paramfile"))
                   ' Both lines of the voucher are filed under the same Cno.
                   Assert.Equal(2L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn WHERE Vtype='JOURNAL VOUCHER' AND Cno='2627001000001JV'"))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='CAPITAL'")))
                   ' After the save the number field has moved on to 000002, one past the stored
                   ' JOURNALV_NO.
                   Assert.Equal("000002", C(f, "txtVoucherNo").Text)
                   ' Typing the short number 1 and pressing Enter loads voucher 000001 back. Print
                   ' and the modification below then work on it.
                   C(f, "txtVoucherNo").Text = "1"
                   Key(C(f, "txtVoucherNo"))
                   f.cmdPrint.PerformClick()
                   Assert.Equal("JVPRINT", ReportName)
                   ' Sum(TN1) totals a printed column over every row of Tempfile, and for this
                   ' balanced 500 voucher the total is 500.
                   Assert.Equal(500.0, CDbl(Printed("Sum(TN1)")))
                   ' Modified so that INTT takes CAPITAL's line: the party taken off goes back to nil.
                   f.Grid.Rows.RemoveAt(1)
                   f.Grid.Rows.Add("INTT", "INTEREST", "0", "500", "")
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.cmdSave.PerformClick()
                   ' The save replaces the voucher's lines. INTT now holds the 500 credit, and
                   ' CAPITAL, no longer on the voucher, is back to 0.
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='INTT'")))
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='CAPITAL'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A cash payment, a cheque payment and a journal voucher are each saved and then deleted, and
    ''' after each delete no party may keep any running amount.
    ''' </summary>
    <Fact>
    Public Sub DeletedCashChequeAndJournalVouchersLeaveNoBalance()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("S1", "006", "PURCHASE INVOICE", "PB1", 1000)
                   ' Held adds Pr_CAmtDr and Pr_CAmtCr instead of subtracting them. A delete that
                   ' left both sides raised would therefore show as more than 0 instead of
                   ' cancelling out.
                   Dim Held = Function() CDbl(Session.Scalar("SELECT Sum(Pr_CAmtDr+Pr_CAmtCr) FROM Party_Mas"))
                   Dim f = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCP)
                   C(f, "txtLCode").Text = "S1"
                   Key(C(f, "txtLCode"))
                   C(f, "txtAmount").Text = "600"
                   f.Grid.Item(6, 0).Value = 600
                   f.cmdSave.PerformClick()
                   ' Bottom loads the saved payment first, so Delete has a voucher on screen to
                   ' remove.
                   f.cmdBottom.PerformClick()
                   f.cmdDelete.PerformClick()
                   Assert.Equal(0.0, Held())
                   Dim b = Cheque(Function(m) m.mnuQP, "S1", 500)
                   b.cmdBottom.PerformClick()
                   b.cmdDelete.PerformClick()
                   Assert.Equal(0.0, Held())
                   Dim j = Ui.Menu(Of trnJournalVoucher)(Function(m) m.mnuJV)
                   j.Grid.Rows.Add("CASH", "CASH", "500", "0", "")
                   j.Grid.Rows.Add("CAPITAL", "CAPITAL ACCOUNT", "0", "500", "")
                   Ui.Answers.Enqueue(DialogResult.No)
                   j.cmdSave.PerformClick()
                   ' The journal voucher is loaded back by its number before Delete. Afterwards
                   ' Ledger_Trn must be empty, so none of the three vouchers left a line behind.
                   C(j, "txtVoucherNo").Text = "1"
                   Key(C(j, "txtVoucherNo"))
                   j.cmdDelete.PerformClick()
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn"))
                   Assert.Equal(0.0, Held())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>Saves an amount voucher of the kind the menu item opens: party, amount, the other ledger by name.</summary>
    Private Shared Function AmountVoucher(ByVal item As Func(Of MainForm, ToolStripItem), ByVal party As String, ByVal other As String) As trnVouchers
        ' Every amount voucher made here is for 250 with the remark "adjustment", and the other
        ' ledger is chosen by its name in cmbFrom. The save message has three dots, unlike the
        ' cash voucher's "Voucher Saved.", and the ledger must balance after the save.
        Dim f = Ui.Menu(Of trnVouchers)(item)
        C(f, "txtLCode").Text = party
        Key(C(f, "txtLCode"))
        C(f, "txtAmount").Text = "250"
        C(f, "txtRemark").Text = "adjustment"
        ' SelectedItem picks the list entry equal to the name; for its second voucher, J50 sets
        ' Text instead.
        C(f, "cmbFrom").SelectedItem = other
        f.cmdSave.PerformClick()
        Assert.Contains("Voucher Saved...", Messages)
        Assert.Equal(0.0, Balance())
        Return f
    End Function

    ''' <summary>
    ''' A 250 sale voucher debits P1 and credits the SALES ledger. A second voucher of 100 then
    ''' raises P1 to 350, and deleting that one brings both parties back to 250.
    ''' </summary>
    <Fact>
    Public Sub J50_SaleVoucherDebitsThePartyAndCreditsTheSaleLedger()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   Dim f = AmountVoucher(Function(m) m.mnuSaleV, "P1", "SALES ACCOUNT")
                   ' The voucher gets its own Consolidate_Trn row, with a Cno ending in
                   ' VOURCHERS_SV and Cn_Net 250. SaleVoucherBillIsMarkedPaidByACashReceipt shows
                   ' a receipt listing that row as a bill.
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_SV'")))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='SALES'")))
                   ' The next number, typed after the save, is a new voucher: the saved one stays.
                   C(f, "txtVoucherNo").Text = "2"
                   Key(C(f, "txtVoucherNo"))
                   C(f, "txtLCode").Text = "P1"
                   Key(C(f, "txtLCode"))
                   ' Before the second voucher is entered, P1's balance shows the first voucher's
                   ' 250 as a debit: "250 Dr".
                   Assert.Equal("250 Dr", C(f, "txtLBalance").Text)
                   C(f, "txtAmount").Text = "100"
                   C(f, "cmbFrom").Text = "SALES ACCOUNT"
                   f.cmdSave.PerformClick()
                   Assert.Equal(2L, Session.Scalar("SELECT Count(*) FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_SV'"))
                   ' 250 from the first voucher plus 100 from the second give 350.
                   Assert.Equal(350.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   ' Its delete takes it off both parties' balances.
                   f.cmdDelete.PerformClick()
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='SALES'")))
                   ' The first voucher modified, its save failing (the vouchers' table gone): its ledger pair stays.
                   C(f, "txtVoucherNo").Text = "8"
                   Key(C(f, "txtVoucherNo"))
                   ' Once the table is dropped, no later step can read Consolidate_Trn, so only
                   ' Ledger_Trn is checked, by the voucher number at the start of its Cno.
                   Session.Scalar("DROP TABLE Consolidate_Trn")
                   f.cmdSave.PerformClick()
                   Assert.Equal(2L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn WHERE Cno LIKE '000008%'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' This is the mirror of the sale voucher. A purchase voucher is filed under Vtype PURCHASE
    ''' INVOICE, credits the supplier 250 and debits the PURCHASE ledger 250.
    ''' </summary>
    <Fact>
    Public Sub J51_PurchaseVoucherCreditsThePartyAndDebitsThePurchaseLedger()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("S1", "006", "PURCHASE INVOICE", "PB1", 1000)
                   AmountVoucher(Function(m) m.mnuPurchaseV, "S1", "PURCHASE ACCOUNT")
                   Assert.Equal("PURCHASE INVOICE", Session.Scalar("SELECT Vtype FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_PV'"))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='S1'")))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='PURCHASE'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A credit note of 250 is filed as CREDIT NOTE and credits the customer P1; J53's debit note
    ''' does the opposite to a supplier.
    ''' </summary>
    <Fact>
    Public Sub J52_CreditNoteCreditsTheParty()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   AmountVoucher(Function(m) m.mnuCrnV, "P1", "SALES ACCOUNT")
                   Assert.Equal("CREDIT NOTE", Session.Scalar("SELECT Vtype FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_CRN'"))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A debit note of 250 is filed as DEBIT NOTE and debits the supplier S1.
    ''' </summary>
    <Fact>
    Public Sub J53_DebitNoteDebitsTheParty()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("S1", "006", "PURCHASE INVOICE", "PB1", 1000)
                   AmountVoucher(Function(m) m.mnuDrnV, "S1", "PURCHASE ACCOUNT")
                   Assert.Equal("DEBIT NOTE", Session.Scalar("SELECT Vtype FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_DRN'"))
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='S1'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A sale voucher becomes a bill that a cash receipt can settle. It appears in row 1 of the
    ''' receipt's grid, after INV1, and paying its full 250 marks it Tagged 'Y'.
    ''' </summary>
    <Fact>
    Public Sub SaleVoucherBillIsMarkedPaidByACashReceipt()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   AmountVoucher(Function(m) m.mnuSaleV, "P1", "SALES ACCOUNT")
                   Dim f = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCR)
                   C(f, "txtLCode").Text = "P1"
                   Key(C(f, "txtLCode"))
                   ' INV1 is listed in row 0, so the sale voucher's Cno, ending in VOURCHERS_SV,
                   ' is looked for in row 1.
                   Assert.EndsWith("VOURCHERS_SV", f.Grid.Item(12, 1).Value)
                   C(f, "txtAmount").Text = "250"
                   f.Grid.Item(6, 1).Value = 250
                   f.cmdSave.PerformClick()
                   Assert.Equal(250.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_SV'")))
                   Assert.Equal("Y", Session.Scalar("SELECT Tagged FROM Consolidate_Trn WHERE Cno LIKE '%VOURCHERS_SV'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>Enters one ledger line of an income or expense invoice and saves it.</summary>
    Private Shared Function InEx(ByVal item As Func(Of MainForm, ToolStripItem), ByVal party As String, ByVal ledger As String, ByVal tax As String) As trnSaleIncomeExps
        ' The tax type is set and confirmed with Enter before the line is added. Enter with column
        ' 7 of row 0 current makes the form work out the line's totals, as the taxable amount
        ' checked in J54 shows. The row values are the ledger, a blank, 9983, amount 1000, a
        ' description, tax rate 3 and discount 0.
        Dim f = Ui.Menu(Of trnSaleIncomeExps)(item)
        C(f, "cboTaxType").Text = tax
        Key(C(f, "cboTaxType"))
        C(f, "txtPartyCode").Text = party
        f.Grid.Rows.Add(ledger, "", "9983", "1000", "service", "3", "0")
        f.Grid.Focus()
        f.Grid.CurrentCell = f.Grid.Item(7, 0)
        Key(f.Grid)
        f.cmdSave.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' An income invoice of 1000 under a 3% interstate tax puts the whole tax in IGST. 3% of 1000
    ''' is 30, so Cn_Net is 1030, P1 is debited 1030 and the SERVICE ledger is credited 1000, with
    ''' the ledger still balancing.
    ''' </summary>
    <Fact>
    Public Sub J54_IncomeInvoiceWithIgstPostsLedgerTaxAndParty()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   Dim f = InEx(Function(m) m.ToolStripMenuItem13, "P1", "SERVICE", "GST SALE 3% INTERSTATE")
                   Assert.Equal("000001", Session.Scalar("SELECT IncomeInvNo FROM Paramfile"))
                   Dim cno As String = "2627001P1000001INEX"
                   ' The invoice is stored as a SALE INVOICE with Bill_Type 'INEX' under the
                   ' expected Cno, together with one Item_Trn line for SERVICE and one Cash_Trn
                   ' row.
                   Assert.Equal(1030.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE Cno=? AND Vtype='SALE INVOICE' AND Bill_Type='INEX'", cno)))
                   Assert.Equal(30.0, CDbl(Session.Scalar("SELECT Cn_IgstAmt FROM Consolidate_Trn WHERE Cno=?", cno)))
                   Assert.Equal(1L, Session.Scalar("SELECT Count(*) FROM Item_Trn WHERE Cno=? AND Itm_Code='SERVICE'", cno))
                   Assert.Equal(1L, Session.Scalar("SELECT Count(*) FROM Cash_Trn WHERE Cno=?", cno))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal(1030.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Assert.Equal(1000.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='SERVICE'")))
                   f.cmdPrint.PerformClick()
                   Assert.Equal("INCOME", ReportName)
                   ' The report's query, strSQL, must name this invoice's Cno.
                   Assert.Contains(cno, strSQL)
                   Assert.True(Application.OpenForms.OfType(Of rptViewer)().Any())
                   ' A line with a 10% discount: the taxable value, the tax and the invoice are on 900.
                   C(f, "txtPartyCode").Text = "P1"
                   f.Grid.Rows.Add("SERVICE", "", "9983", "1000", "service", "3", "10")
                   f.Grid.Focus()
                   f.Grid.CurrentCell = f.Grid.Item(7, 0)
                   Key(f.Grid)
                   ' With 10 in the discount column, 1000 less 10% gives 900 taxable. 3% of 900 is
                   ' 27, so the second invoice's Cn_Net is 927.
                   Assert.Equal("900", C(f, "txtTaxableAmt").Text)
                   f.cmdSave.PerformClick()
                   Assert.Equal(927.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE VchrNo='000002' AND Bill_Type='INEX'")))
                   Assert.Equal(0.0, Balance())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The local tax at the same 3% is split: Cn_SgstAmt holds 15, half of the 30 that J54 put in
    ''' IGST, and the net is still 1030. The supplier S1 is credited 1030 and the OTH ledger debited
    ''' 1000.
    ''' </summary>
    <Fact>
    Public Sub J55_ExpenseInvoiceWithLocalGstCreditsTheSupplier()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("S1", "006", "PURCHASE INVOICE", "PB1", 1000)
                   Dim f = InEx(Function(m) m.ToolStripMenuItem14, "S1", "OTH", "GST PURCHASE 3% LOCAL")
                   Dim cno As String = "2627001S1000001INEX"
                   Assert.Equal(1030.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE Cno=? AND Vtype='PURCHASE INVOICE'", cno)))
                   Assert.Equal(15.0, CDbl(Session.Scalar("SELECT Cn_SgstAmt FROM Consolidate_Trn WHERE Cno=?", cno)))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal(1030.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='S1'")))
                   Assert.Equal(1000.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='OTH'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The cash denomination screen keeps one closing row per day. Saving the same date twice
    ''' replaces its detail instead of adding a second row.
    ''' </summary>
    <Fact>
    Public Sub J56_CashDenominationsKeepOneClosingPerDay()
        Ui.Run(Sub()
                   Session.Start()
                   ' A 1500 debit to CASH dated yesterday leaves CASH with a 1500 debit balance by
                   ' today.
                   Session.Scalar("INSERT INTO Ledger_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Ld_AmtDr,Ld_AmtCr,Fin_Yr) VALUES ('001','X1','JOURNAL VOUCHER','CASH','000001',?,1500,0,'2627')", Now.Date.AddDays(-1))
                   Dim f = Ui.Menu(Of trnCasshDeno)(Function(m) m.mnuUpdateCashDeno)
                   Assert.Equal("000001", C(f, "txtVoucherNo").Text)
                   ' The date is typed day first (dd/MM/yyyy) and confirmed with Enter, which
                   ' fills in the cash balance and its side.
                   C(f, "txtVoucherDate").Text = Format(Now, "dd/MM/yyyy")
                   Key(C(f, "txtVoucherDate"))
                   Assert.Equal("1500", C(f, "txtLBalance").Text)
                   Assert.Equal("DR", C(f, "lblBalType").Text)
                   C(f, "txtRemark").Text = "500 x 3"
                   f.cmdSave.PerformClick()
                   Assert.Contains("VOUCHER SAVED..", Messages)
                   ' Entering the same date again loads the detail saved for it, "500 x 3", so the
                   ' second save is an edit of that day's row.
                   C(f, "txtVoucherDate").Text = Format(Now, "dd/MM/yyyy")
                   Key(C(f, "txtVoucherDate"))
                   Assert.Equal("500 x 3", C(f, "txtRemark").Text)
                   C(f, "txtRemark").Text = "2000 x 1"
                   f.cmdSave.PerformClick()
                   ' There is one row, still number 1, with the same 1500 DR balance and the newer
                   ' detail "2000 x 1", so the second save replaced the first rather than adding
                   ' to it.
                   Dim t = Session.Rows("SELECT CashDenoNo,CashBalance,CashType,CashDetail FROM Cash_Book_Closing")
                   Assert.Equal(1, t.Rows.Count)
                   Assert.Equal(1L, CLng(t.Rows(0)("CashDenoNo")))
                   Assert.Equal(1500.0, CDbl(t.Rows(0)("CashBalance")))
                   Assert.Equal("DR", t.Rows(0)("CashType"))
                   Assert.Equal("2000 x 1", t.Rows(0)("CashDetail"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Opening a loan account debits the borrower with the money paid out plus interest. The payout
    ''' is credited to cash or bank, and the rest is credited to interest.
    ''' </summary>
    <Fact>
    Public Sub J58_LoanAccountOpeningPostsPartyCashAndInterest()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   ' Accounts are opened through the view that Update Changed Database makes again.
                   Ui.Menu(Of MainForm)(Function(m) m.mnuChgData)
                   Dim f = Ui.Menu(Of trnLoanAcc)(Function(m) m.mnuLoanAccount)
                   Assert.Equal("000001", C(f, "txtAcNo").Text)
                   C(f, "txtCsCode").Text = "P1"
                   Key(C(f, "txtCsCode"))
                   Assert.Equal("P1 NAME", C(f, "txtCsName").Text)
                   C(f, "txtMoneyPaid").Text = "10000"
                   C(f, "cmbCB").Text = "Cash"
                   C(f, "txtInstt").Text = "12"
                   C(f, "txtInstAmt").Text = "1000"
                   f.cmdSave.PerformClick()
                   Assert.Contains("The NEW ACCOUNT has been opened.", Messages)
                   Assert.Equal("P1", Session.Scalar("SELECT Pr_Code FROM BankAccount_Mas WHERE AccountNo='000001' AND Trn_Type='LOAN ACCOUNT' AND Status='OPEN'"))
                   ' 12 instalments of 1000 make 12000, which is the loan's Cn_Net and P1's debit.
                   ' 10000 was paid in cash, so the 2000 left over is credited to INTT.
                   Assert.Equal(12000.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE Vtype='GIRVI LOAN' AND Vchrno='000001'")))
                   Assert.Equal(12000.0, CDbl(Session.Scalar("SELECT Ld_AmtDr FROM Ledger_Trn WHERE Pr_Code='P1'")))
                   Assert.Equal(10000.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='CASH'")))
                   Assert.Equal(2000.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='INTT'")))
                   Assert.Equal(0.0, Balance())
                   ' The balances kept in Party_Mas agree with those rows.
                   Assert.Equal(12000.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Assert.Equal(10000.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='CASH'")))
                   Assert.Equal(2000.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='INTT'")))
                   f.cmdPrint.PerformClick()
                   Assert.Equal("LOAN ACCOUNT", ReportName)
                   Assert.True(Application.OpenForms.OfType(Of rptViewer)().Any())
                   ' Add after it opens the next account; paid by cheque, it leaves the bank and stays on screen.
                   f.cmdAdd.PerformClick()
                   Assert.True(f.cmdSave.Enabled)
                   f.dtpOpenDate.Value = New Date(2026, 4, 10)
                   C(f, "txtCsCode").Text = "P1"
                   Key(C(f, "txtCsCode"))
                   ' Paid by Bank with a bank name, the 5000 is credited to BANK instead of CASH.
                   ' 12 instalments of 500 make 6000, and the ledger totals must still cancel.
                   C(f, "txtMoneyPaid").Text = "5000"
                   C(f, "cmbCB").Text = "Bank"
                   C(f, "cboBankName").Text = "DEMO BANK"
                   C(f, "txtInstt").Text = "12"
                   C(f, "txtInstAmt").Text = "500"
                   f.cmdSave.PerformClick()
                   Assert.Equal(5000.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='BANK'")))
                   Assert.Equal(0.0, Balance())
                   Assert.Equal("000002", C(f, "txtAcNo").Text)
                   ' Found again after Add, Edit and Save keep the date the account was opened on.
                   f.cmdAdd.PerformClick()
                   ' Bottom after Add brings back the last account, 000002. Edit then Save must
                   ' keep the open date set above instead of replacing it.
                   f.cmdBottom.PerformClick()
                   f.cmdEdit.PerformClick()
                   f.cmdSave.PerformClick()
                   Assert.Equal(New Date(2026, 4, 10), CDate(Session.Scalar("SELECT AccountDate FROM BankAccount_Mas WHERE AccountNo='000002'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' For the asset parties of a chosen group, btnDep works out an amount to post. Saving credits
    ''' the asset and debits the chosen depreciation ledger by that amount.
    ''' </summary>
    <Fact>
    Public Sub J61_DepreciationVoucherCreditsEachAssetAndDebitsDepreciation()
        Ui.Run(Sub()
                   Session.Start()
                   ' Group 013 is created as its own parent (Grp_Under '013'), with type Assets.
                   ' FURN sits in it with a 10000 opening debit, and DEP, in group '011', takes
                   ' the depreciation.
                   Session.Scalar("INSERT INTO Group_Mas (Grp_Id,Grp_Code,Grp_Name,Grp_Type,Grp_Under) VALUES (13,'013','FIXED ASSETS','Assets','013')")
                   Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_OBalDr,Pr_ObalCr) VALUES ('FURN','FURNITURE','013',10000,0)")
                   Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_OBalDr,Pr_ObalCr) VALUES ('DEP','DEPRECIATION','011',0,0)")
                   Dim f = Ui.Menu(Of trnDepVchr)(Function(m) m.mnuDepriciationV)
                   C(f, "txtGrpCode").Text = "013"
                   Key(C(f, "txtGrpCode"))
                   Assert.Equal("FIXED ASSETS", C(f, "txtGrpName").Text)
                   C(f, "txtPrCode").Text = "DEP"
                   Key(C(f, "txtPrCode"))
                   ' After Ok and btnDep, column 5 of row 0 holds the amount to post: 3000 against
                   ' FURN's 10000.
                   f.cmdOk.PerformClick()
                   f.btnDep.PerformClick()
                   Assert.Equal(3000.0, CDbl(f.dgv(5, 0).Value))
                   f.cmdSave.PerformClick()
                   Assert.Contains("Saved...", Messages)
                   ' The saved depreciation advances JOURNALV_NO to a ten-digit "0000000001",
                   ' unlike the six-digit "000001" that a journal voucher leaves in J48.
                   Assert.Equal("0000000001", Session.Scalar("SELECT JOURNALV_NO FROM Paramfile"))
                   ' FURN's credit is filed under a Cno ending in Dep, and DEP's matching debit
                   ' keeps the ledger at 0.
                   Assert.Equal(3000.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='FURN' AND Cno='26270010000000001Dep'")))
                   Assert.Equal(3000.0, CDbl(Session.Scalar("SELECT Ld_AmtDr FROM Ledger_Trn WHERE Pr_Code='DEP'")))
                   Assert.Equal(0.0, Balance())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>Enter in the current-amount column of bill row r (the grid has moved down a row when the key arrives).</summary>
    Private Shared Sub EnterAmount(ByVal f As trnCashVoucher, ByVal r As Integer)
        f.Grid.Focus()
        f.Grid.CurrentCell = f.Grid.Item(6, r + 1)
        ' Key sends its default Enter, the key that accepts the amount typed in the cell.
        Key(f.Grid)
    End Sub

    ''' <summary>
    ''' Two open bills are settled bill by bill by a 1200 receipt: INV1 of 1000 (number 000007) and
    ''' INV2 of 500 (000008). The receipt is then edited down to 1000 and finally deleted.
    ''' </summary>
    <Fact>
    Public Sub CashReceiptIsAdjustedBillWiseThenEditedAndCancelled()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Fin_Yr,Vtype,Pr_Code,Vchrno,Vchrdt,Cn_Net,Cn_Amtpay,Cn_Canc,Invoice_Type) VALUES ('001','INV2','2627','SALE INVOICE','P1','000008','2026-05-11',500,0,'N','TI')")
                   Dim f = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCR)
                   C(f, "txtLCode").Text = "P1"
                   Key(C(f, "txtLCode"))
                   C(f, "txtAmount").Text = "1200"
                   ' More than the bill's balance is refused; a blank amount takes what the bill and the voucher leave.
                   f.Grid.Item(6, 0).Value = 1500
                   EnterAmount(f, 0)
                   Assert.Contains("Current Amount is Greater Than Bill Balance", Messages)
                   Assert.Equal(0, f.Grid.Item(6, 0).Value)
                   ' With the cell at 0, Enter takes the smaller of the bill's 1000 and the
                   ' voucher's 1200, which is 1000. For INV2 it takes the smaller of its 500 and
                   ' the 200 the voucher has left, which is 200. Together they make 1200, the
                   ' adjusted total.
                   EnterAmount(f, 0)
                   EnterAmount(f, 1)
                   Assert.Equal(1000.0, CDbl(f.Grid.Item(6, 0).Value))
                   Assert.Equal(200.0, CDbl(f.Grid.Item(6, 1).Value))
                   Assert.Equal("1200", C(f, "txtAdjustedAmt").Text)
                   ' The narration lists the bill numbers 7 and 8, taken from Vchrno 000007 and
                   ' 000008.
                   Assert.Equal("Adst Agst BNo- ,7,8", C(f, "txtNarration").Text)
                   f.cmdSave.PerformClick()
                   ' INV1, paid in full, is tagged, while INV2 has 200 of its 500 paid.
                   Assert.Equal("Y", Session.Scalar("SELECT Tagged FROM Consolidate_Trn WHERE Cno='INV1'"))
                   Assert.Equal(200.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='INV2'")))
                   ' Edit: the amount comes down to the first bill only; the old tags are undone and the change is logged.
                   f.cmdBottom.PerformClick()
                   f.cmdEdit.PerformClick()
                   C(f, "txtAmount").Text = "1000"
                   f.Grid.Item(6, 1).Value = 0
                   f.cmdSave.PerformClick()
                   ' ModifyCons records the edit's old and new amounts, 1200 and 1000. INV2's 200
                   ' is taken back to 0, and P1 keeps a 1000 credit.
                   Dim log = Session.Rows("SELECT OldAmount,NewAmount FROM ModifyCons WHERE Vtype='CASH RECEIVED'")
                   Assert.Equal("1200", log.Rows(0)(0).ToString)
                   Assert.Equal("1000", log.Rows(0)(1).ToString)
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='INV2'")))
                   Assert.Equal(1000.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='P1'")))
                   ' Delete cancels the voucher and frees the bill.
                   f.cmdBottom.PerformClick()
                   f.cmdDelete.PerformClick()
                   Assert.Contains("Voucher Deleted.", Messages)
                   ' The voucher row stays but is marked cancelled (Cn_Canc 'Y'). Its tags and
                   ' ledger lines are removed, and INV1 has nothing paid again.
                   Assert.Equal("Y", Session.Scalar("SELECT Cn_Canc FROM Consolidate_Trn WHERE Vtype='CASH RECEIVED'"))
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='INV1'")))
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM TagBills_Trn"))
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Without add, modify and delete rights, the voucher forms refuse each action. With add
    ''' allowed, an unbalanced journal voucher, one dated outside the year and an amount voucher
    ''' with no amount are each refused, and nothing is written.
    ''' </summary>
    <Fact>
    Public Sub VouchersAreRefusedWithoutRightsOutsideTheYearOrUnbalanced()
        Ui.Run(Sub()
                   Session.Start()
                   Session.Scalar("UPDATE User_Rights SET VouAdd='N', VouModi='N', VouDele='N'")
                   Dim c1 = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCR)
                   Dim b1 = Ui.Menu(Of trnBankVoucher)(Function(m) m.mnuQP)
                   ' Opening each of the two forms gives the no-add message once, so it appears
                   ' exactly twice.
                   Assert.Equal(2, Messages.Where(Function(x) x = "You do not have the rights to enter the new one. Call Administrator").Count())
                   c1.cmdEdit.PerformClick()
                   b1.cmdDelete.PerformClick()
                   Assert.Contains("You do not have the rights to modify. Call Administrator", Messages)
                   Assert.Contains("You do not have the rights to delete. Call Administrator", Messages)
                   Ui.CloseAll()
                   Session.Scalar("UPDATE User_Rights SET VouAdd='Y'")
                   ' Clearing the earlier refusals keeps them from satisfying the Contains checks
                   ' that follow.
                   Messages.Clear()
                   Dim j = Ui.Menu(Of trnJournalVoucher)(Function(m) m.mnuJV)
                   j.Grid.Rows.Add("CASH", "CASH", "500", "0", "")
                   j.Grid.Rows.Add("CAPITAL", "CAPITAL ACCOUNT", "0", "400", "")
                   ' A 500 debit against a 400 credit does not balance, so the save is refused.
                   j.cmdSave.PerformClick()
                   Assert.Contains("Debit Amount And Credit Amount Not Matched. Please Check..", Messages)
                   ' Column 3 is the credit, so setting it to 500 balances the voucher. The date
                   ' is then moved to one the year check refuses, which leaves that as the only
                   ' reason for the save to fail.
                   j.Grid.Item(3, 1).Value = "500"
                   j.dtpVoucherDate.Value = New Date(2027, 4, 1)
                   j.cmdSave.PerformClick()
                   Assert.Contains("Crossing Financial Year Limitations. Please Check?", Messages)
                   Dim v = Ui.Menu(Of trnVouchers)(Function(m) m.mnuSaleV)
                   v.cmdSave.PerformClick()
                   Assert.Contains("Please enter the amount", Messages)
                   ' None of the refused saves posted a ledger line or used a number, so
                   ' JOURNALV_NO is still "0".
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn"))
                   Assert.Equal("0", Session.Scalar("SELECT JOURNALV_NO FROM Paramfile"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A save that fails partway must leave nothing behind. The voucher number, the voucher row,
    ''' its ledger lines and the bill's paid amount must all be as they were before.
    ''' </summary>
    <Fact>
    Public Sub AFailedSaveIsRolledBackWhole()
        Ui.Run(Sub()
                   Session.Start()
                   PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 1000)
                   ' This SQLite trigger aborts every insert into TagBills_Trn with the message
                   ' 'disk full', so the receipt's save fails when it writes its tag. Whatever the
                   ' save wrote before that must be undone for the asserts below to hold.
                   Session.Scalar("CREATE TRIGGER Fail BEFORE INSERT ON TagBills_Trn BEGIN SELECT RAISE(ABORT, 'disk full'); END")
                   Dim f = Ui.Menu(Of trnCashVoucher)(Function(m) m.mnuCR)
                   C(f, "txtLCode").Text = "P1"
                   Key(C(f, "txtLCode"))
                   C(f, "txtAmount").Text = "600"
                   f.Grid.Item(6, 0).Value = 600
                   f.cmdSave.PerformClick()
                   ' The failure is seen through its text, which must reach Messages.
                   Assert.Contains(Messages, Function(x) x.Contains("disk full"))
                   ' CASH_RECNO is still "0", so the receipt number was not used.
                   Assert.Equal("0", Session.Scalar("SELECT CASH_RECNO FROM Paramfile"))
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Consolidate_Trn WHERE Vtype='CASH RECEIVED'"))
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn"))
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='INV1'")))
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
