''' <summary>Accounting › Girvi / Loan Accounting (J57, J59, J60) and the girvi voucher in the party ledger (J72).</summary>
Public Class GirviTests

    Private Shared ReadOnly Apr1 As New Date(2026, 4, 1)

    ''' <summary>A girvi account opened through its menu: one gold ring of 20 g at 91.6 %, rate 60000 per 10 g, cash lent.</summary>
    Friend Shared Function OpenGirvi(party As String, lent As Double) As trnGirviRecd
        ' Opens the account-opening form through its main-menu item, so the form is built the way
        ' a user would reach it; the fields below are filled before Save is pressed.
        Dim f = Ui.Menu(Of trnGirviRecd)(Function(m) m.mnuAccountOpening)
        f.dtpOpenDate.Value = Apr1
        f.txtCsCode.Text = party
        ' Fine weight is 20 × 91.6 / 100 = 18.32 g, and its value at 60000 per 10 g is 18.32 ×
        ' 6000 = 109920; J57 checks both figures on the form.
        f.ItemGrid.Rows.Add("RING", "GOLD RING", "GOLD", 2, 20, 91.6, "", 60000, "", "PAIR")
        ' A lent amount of 0 makes Save refuse with "Please enter the amount lent.", which the
        ' refusal test relies on.
        f.txtMoneyPaid.Text = lent
        f.txtInttRate.Text = "2"
        f.cboRateType.Text = "Monthly"
        f.txtPeriod.Text = "12"
        f.cmbCB.Text = "Cash"
        ' The form is returned even when Save is refused, so callers can read what it shows or
        ' left blank.
        f.cmdSave.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Every test starts from a fresh session holding the two parties and the ring item, so account
    ''' and voucher numbers begin again at 000001.
    ''' </summary>
    Private Shared Sub Setup()
        Session.Start()
        ReportsTests.AddParty("RAM", "RAM LAL")
        ReportsTests.AddParty("SHYAM", "SHYAM LAL")
        ReportsTests.AddItem("RING", "GOLD RING")
    End Sub

    <Fact>
    Public Sub J57_GirviAccountOpeningWritesAccountVoucherItemsAndLedger()
        Ui.Run(Sub()
                   Setup()
                   Dim f = OpenGirvi("RAM", 30000)
                   Assert.Contains("The GIRVI ACCOUNT has been opened.", Ui.Messages)
                   Assert.Equal("000001", f.txtAcNo.Text)
                   Assert.Equal("18.32|109920", f.txtTotFine.Text & "|" & f.txtTotValue.Text)
                   Dim a = Session.Rows("SELECT * FROM BankAccount_Mas").Rows
                   Assert.Equal("000001|RAM|30000|OPEN|GIRVI ACCOUNT|2|Monthly|2026-04-01", String.Join("|", a(0)("AccountNo"), a(0)("Pr_Code"), a(0)("MoneyPaid"), a(0)("Status"), a(0)("Trn_Type"), a(0)("InterestRate"), a(0)("PeriodType"), CDate(a(0)("AccountDate")).ToString("yyyy-MM-dd")))
                   ' This voucher key ties together the rows the opening writes in
                   ' Consolidate_Trn, Item_Trn and Ledger_Trn for account 000001.
                   Dim cno As String = CompCode & FinYear & "000001GIRVIRECD"
                   Assert.Equal(30000.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE Cno=? And VType='GIRVI RECEIVED'", cno)))
                   Dim i = Session.Rows("SELECT * FROM Item_Trn WHERE Cno=?", cno).Rows
                   ' The pledged ring goes in as a receipt of 2 pieces, 20 g and 18.32 g pure,
                   ' with nothing issued.
                   Assert.Equal("RING|2|20|18.32|0", String.Join("|", i(0)("Itm_Code"), i(0)("Tr_QRec"), i(0)("Tr_WRec"), i(0)("Tr_PureWRec"), i(0)("Tr_WIss")))
                   Dim l = Session.Rows("SELECT Pr_Code, Ld_AmtDr, Ld_AmtCr, AccNo FROM Ledger_Trn WHERE Cno=? ORDER BY Sr_No", cno).Rows
                   ' Two ledger lines carry the account number: the party is debited with the
                   ' 30000 lent and cash is credited with the same amount.
                   Assert.Equal("RAM:30000:0:000001|CASH:0:30000:000001", String.Join("|", l.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))
                   ' The party master's running debit is raised by the amount lent.
                   Assert.Equal(30000.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='RAM'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J59_GirviTransferIssuesTheItemsToTheNewPartyAndMarksTheAccount()
        Ui.Run(Sub()
                   Setup()
                   OpenGirvi("RAM", 30000)
                   Dim f = Ui.Menu(Of trnGirviTfr)(Function(m) m.mnuGriviTransfer)
                   f.dtpVoucherDate.Value = New Date(2026, 5, 1)
                   ' Typing "1" is enough, because the form finds account 000001 from it.
                   f.txtAcNo.Text = "1"
                   f.txtToCode.Text = "SHYAM"
                   ' The transfer amount (32000) is independent of the 30000 first lent.
                   f.txtAmount.Text = "32000"
                   f.cmbCB.Text = "Cash"
                   f.cmdSave.PerformClick()
                   Assert.Contains("The GIRVI TRANSFER has been saved.", Ui.Messages)
                   Assert.Equal("RAM LAL|2|20", f.txtFromName.Text & "|" & f.txtTotPcs.Text & "|" & f.txtTotWeight.Text)
                   ' The transfer voucher uses the same account number with its own suffix, so it
                   ' sits beside the opening voucher without clashing.
                   Dim cno As String = CompCode & FinYear & "000001GIRVITFR"
                   Assert.Equal("SHYAM|RAM|32000", String.Join("|", Session.Rows("SELECT Pr_Code, Cn_Form, Cn_Net FROM Consolidate_Trn WHERE Cno=? And VType='GIRVI TRANSFER'", cno).Rows(0).ItemArray))
                   Dim i = Session.Rows("SELECT Pr_Code, Itm_Code, Tr_QIss, Tr_WIss, Tr_PureWIss, Tr_WRec FROM Item_Trn WHERE Cno=?", cno).Rows
                   Assert.Equal("SHYAM|RING|2|20|18.32|0", String.Join("|", i(0).ItemArray))
                   Dim l = Session.Rows("SELECT Pr_Code, Ld_AmtDr, Ld_AmtCr, AccNo FROM Ledger_Trn WHERE Cno=? ORDER BY Sr_No", cno).Rows
                   ' The ledger is the mirror of the opening: the new party is credited and cash
                   ' is debited.
                   Assert.Equal("SHYAM:0:32000:000001|CASH:32000:0:000001", String.Join("|", l.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))
                   ' Once transferred, the account's status moves from OPEN to TRANSFER.
                   Assert.Equal("TRANSFER", Session.Scalar("SELECT Status FROM BankAccount_Mas WHERE AccountNo='000001'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J60_InterestCalculationOnAGirviAccountFromItsDateAndRate()
        Ui.Run(Sub()
                   Setup()
                   OpenGirvi("RAM", 30000)
                   Dim f = Ui.Menu(Of frmInttCalculatorGirvi)(Function(m) m.mnuInterestCalculation)
                   f.txtAcNo.Text = "1"
                   f.dtpToDate.Value = New Date(2026, 5, 16)
                   f.cmdOk.PerformClick()
                   Assert.Equal("RAM LAL|01/04/2026|2|Monthly", f.txtCsName.Text & "|" & f.txtFromDate.Text & "|" & f.txtInttRate.Text & "|" & f.cboRateType.Text)
                   ' From 1 April to 16 May is 30 + 15 = 45 days. At 2 % a month on 30000, that is
                   ' 600 a month, and 600 × 45 / 30 = 900.
                   Assert.Equal("45|900.00|30900.00", f.txtDays.Text & "|" & f.txtInttAmt.Text & "|" & f.txtTotalAmt.Text)
                   ' A yearly rate divides by 365 days.
                   f.cboRateType.Text = "Yearly"
                   f.txtInttRate.Text = "12"
                   ' Changing only the rate and its type and pressing OK again recalculates from
                   ' the account already loaded: 30000 × 12 % × 45 / 365 = 443.84.
                   f.cmdOk.PerformClick()
                   Assert.Equal("443.84|30443.84", f.txtInttAmt.Text & "|" & f.txtTotalAmt.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J72_GirviVoucherInThePartyLedgerOpensItsAccount()
        Ui.Run(Sub()
                   Setup()
                   OpenGirvi("RAM", 30000)
                   ' The opening form is closed first, so that the voucher opened from the ledger
                   ' below is the only trnGirviRecd left open.
                   Ui.CloseAll()
                   Dim f = Ui.Menu(Of RptPartyLedger)(Function(m) m.mnuLedger)
                   ReportsTests.Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   ' The key-press handler is what loads the party for the typed code before the
                   ' dates are set.
                   ReportsTests.Press(f, "txtLcode_KeyPress")
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   Assert.StartsWith("01/04/2026|000001|GIRVI RECEIVED|30000.00|0.00|30000.00|DR|", ReportsTests.Cells(f.Grid, 1))
                   ' Pressing Enter on the girvi row opens the voucher behind it in its own form.
                   ReportsTests.EnterOnRow(f, f.Grid, 1, "Grid_KeyPress")
                   Dim v = Application.OpenForms.OfType(Of trnGirviRecd)().Single()
                   Assert.Equal("000001|000001|RAM|RAM LAL|30000", v.txtAcNo.Text & "|" & v.lblVchrNo.Text & "|" & v.txtCsCode.Text & "|" & v.txtCsName.Text & "|" & v.txtMoneyPaid.Text)
                   Assert.StartsWith("RING|GOLD RING|GOLD|2|20|91.6|18.32|60000|", ReportsTests.Cells(v.ItemGrid, 0))
                   ' A voucher reopened from the ledger is for viewing only, so its Save button is
                   ' disabled.
                   Assert.False(v.cmdSave.Enabled)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub GirviFormsRefuseUnknownPartiesAccountsAndNoAmount()
        Ui.Run(Sub()
                   Setup()
                   ' An unknown party code and a zero amount are refused one after the other, each
                   ' with its own message.
                   OpenGirvi("NOBODY", 30000)
                   OpenGirvi("RAM", 0)
                   Assert.Equal({"No Customer available.", "Please enter the amount lent."}, Ui.Messages)
                   ' Neither refused opening may write anything, so the ledger count plus the
                   ' account count must add up to 0.
                   Assert.Equal(0L, CLng(Session.Scalar("SELECT Count(*) FROM Ledger_Trn")) + CLng(Session.Scalar("SELECT Count(*) FROM BankAccount_Mas")))
                   Ui.Messages.Clear()
                   Dim t = Ui.Menu(Of trnGirviTfr)(Function(m) m.mnuGriviTransfer)
                   ' No account 7 exists, so both the transfer form and the interest calculator
                   ' are expected to refuse it.
                   t.txtAcNo.Text = "7"
                   t.txtToCode.Text = "SHYAM"
                   t.txtAmount.Text = "100"
                   t.cmdSave.PerformClick()
                   Dim c = Ui.Menu(Of frmInttCalculatorGirvi)(Function(m) m.mnuInterestCalculation)
                   c.txtAcNo.Text = "7"
                   c.cmdOk.PerformClick()
                   Assert.Equal({"No Girvi Account available.", "No Girvi Account available."}, Ui.Messages)
                   Assert.Equal("", c.txtInttAmt.Text)
                   ' The refused transfer must not leave a voucher behind.
                   Assert.Equal(0L, CLng(Session.Scalar("SELECT Count(*) FROM Consolidate_Trn")))
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
