Imports System.Reflection

''' <summary>The Reports menu (J62-J77) and the report viewers, on vouchers written as the program's voucher code writes them.</summary>
Public Class ReportsTests

    ' ---- rows as the program's own code writes them ----

    ''' <summary>A customer as masParty saves one (Sundry Debtors).</summary>
    Friend Shared Sub AddParty(code As String, name As String, Optional obalDr As Double = 0, Optional obalCr As Double = 0, Optional phone As String = "-")
        ' Writes the customer row straight into Party_Mas with a fixed group, company and city.
        ' The one phone value fills both the phone and the mobile column. Every running-amount
        ' column starts at zero, so the ledgers must build balances from the two opening columns
        ' and from Ledger_Trn alone.
        Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,City_Code,City_Name,Pr_Address,Pr_Phone,Pr_Mobile,Pr_OBalDr,Pr_ObalCr,Pr_AmtDr,Pr_AmtCr,Pr_CAmtDr,Pr_CAmtCr,Pr_SearchName) VALUES (?,?,'005','001','1','JAIPUR','STATION ROAD',?,?,?,?,0,0,0,0,?)",
                       code, name, phone, phone, obalDr, obalCr, name)
    End Sub

    ''' <summary>An item as masItem saves one.</summary>
    Friend Shared Sub AddItem(code As String, name As String, Optional metal As String = "GOLD")
        ' Every balance column starts at zero, so the stock reports can only get their figures
        ' from the Item_Trn rows that Bill writes. The pack is always GMS, which is the unit the
        ' stock grid shows beside the item name.
        Session.Scalar("INSERT INTO Item_Mas (Itm_Code,Itm_Name,Itm_Pack,Metal_Name,Company_code,Cat_Code,Div_Code,Itm_Cbal,Itm_WBal,Itm_PureWt,Itm_GemBal,Itm_HSNCode) VALUES (?,?,'GMS',?,'001','1','1',0,0,0,0,'7113')", code, name, metal)
    End Sub

    ''' <summary>A cash voucher as trnCashVoucher.SaveData writes it: the bill row, the cash row and the party row.</summary>
    Friend Shared Sub CashVoucher(vtype As String, party As String, no As String, day As Date, amount As Double)
        ' The voucher key is FinYear, CompCode, party, number and a suffix for the direction. For
        ' a receipt of voucher 000001, the tests expect FinYear & "001RAM000001CASHREC", so they
        ' rely on CompCode being the same "001" that is written into COMPANY_CODE.
        Dim cno As String = FinYear & CompCode & party & no & If(vtype = "CASH PAYMENT", "CASHPAY", "CASHREC")
        ' Dates are stored as MM/dd/yyyy text, while the report forms are typed dd/MM/yyyy. The
        ' reports must read this order for their date ranges to match.
        Dim d As String = Format(day, "MM/dd/yyyy")
        ' Only the exact type "CASH RECEIVED" counts as a receipt. Any other vtype, including a
        ' misspelt one, is written as a payment.
        Dim recd As Boolean = (vtype = "CASH RECEIVED")
        ' The bill row marks a receipt CR and a payment DR. It always stores the amount paid as
        ' zero and the narration as BY CASH.
        Session.Scalar("INSERT INTO Consolidate_Trn (COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,User_Id) VALUES ('001',?,?,?,?,?,?,?,'CASH',?,?,'N',0,'BY CASH','ADMIN')",
                       cno, d, FinYear, vtype, party, no, d, amount, If(recd, "CR", "DR"))
        ' The cash account's side comes first, with Sr_No "2". A receipt debits CASH and a payment
        ' credits it. This is why the cash book's opening grows by receipts made before its range.
        Ledger(cno, vtype, "CASH", party, no, d, If(recd, amount, 0), If(recd, 0, amount), "2")
        ' The party's mirror row credits the party on a receipt. For a receipt of 2000 this gives
        ' Ld_AmtCr 2000 and Ld_AmtDr 0 for the party, which is the "RAM:2000:0" the day book test
        ' expects.
        Ledger(cno, vtype, party, "CASH", no, d, If(recd, 0, amount), If(recd, amount, 0), "1")
    End Sub

    ''' <summary>
    ''' Writes one Ledger_Trn row; Bill, CashVoucher and others build their double entries from two
    ''' calls. LD_CQ starts as "-", the value the bookmark button turns to "Y" and back. The
    ''' narration is always BY CASH, which is why the ledger grid shows it on sale rows too.
    ''' </summary>
    Friend Shared Sub Ledger(cno As String, vtype As String, code As String, from As String, no As String, d As String, dr As Double, cr As Double, srNo As String, Optional invType As String = "")
        ' The group, the user and the entry type are fixed. Invoice_Type defaults to an empty
        ' string, not null.
        Session.Scalar("INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,SLNO,Sr_No,User_Id,Entry_type,Invoice_Type) VALUES ('001',?,?,?,'005',?,?,?,?,?,?,'BY CASH',?,'-','0',?,'ADMIN','STAG',?)",
                       cno, d, vtype, code, no, d, dr, cr, from, FinYear, srNo, invType)
    End Sub

    ''' <summary>A bill as trnSaleBarcode (sale) or trnPurchase (purchase) writes it: the bill, one item line, the party and the sale/purchase account.</summary>
    Friend Shared Sub Bill(vtype As String, party As String, no As String, day As Date, item As String, qty As Double, wt As Double, net As Double, Optional paid As Double = 0, Optional phone As String = "-")
        ' A sale invoice's key does not contain the party but the fixed series "CS" and the suffix
        ' "JWSALE". For sale 000001 this gives FinYear & "001CS000001JWSALE", as the party ledger
        ' row shows. Every other type appends its full vtype text to the number instead.
        Dim cno As String = If(vtype = "SALE INVOICE", FinYear & CompCode & "CS" & no & "JWSALE", FinYear & CompCode & no & vtype)
        Dim d As String = Format(day, "MM/dd/yyyy")
        ' SAMPLE ISSUE is grouped with sales, so it lands on the issue side. SAMPLE RECEIVE and
        ' every purchase type land on the receipt side.
        Dim sale As Boolean = vtype.StartsWith("SALE") Or vtype = "SAMPLE ISSUE"
        ' Gross and net are both the net figure, and Cn_Amtpay takes the amount paid. The credit
        ' reports list net minus paid, for example 5000 - 2000 = 3000. The phone goes into
        ' Cn_Doctor and the buyer name "BUYER " & number into Cn_Person.
        Session.Scalar("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Dis,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE,Bill_Series,Cn_Tax,Cn_Doctor,Cn_Person,Cn_ChqNo,Invoice_Type) VALUES (?,?,?,?,?,?,?,?,0,0,0,0,?,?,'CASH','N','001','JW',0,?,?,'-','')",
                       cno, d, vtype, no, d, FinYear, party, net, net, paid, phone, "BUYER " & no)
        ' A single item line puts quantity, weight and pure weight on either the issue or the
        ' receipt columns, never both. Pure weight always equals gross weight. The rate is net
        ' divided by weight, for example 5000 / 10 = 500. Math.Max keeps the divisor at least 1,
        ' so a zero weight cannot divide by zero. The metal is always GOLD, whatever the item
        ' master says.
        Session.Scalar("INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QIss,Tr_QRec,Tr_Wiss,Tr_WRec,Tr_PureWIss,Tr_PureWRec,StoneWt,Tr_TrdCp,SLNO) VALUES ('001',?,?,?,?,?,?,?,'GMS','GOLD',?,?,?,?,?,?,0,?,1)",
                       cno, d, vtype, party, no, d, item, If(sale, qty, 0), If(sale, 0, qty), If(sale, wt, 0), If(sale, 0, wt), If(sale, wt, 0), If(sale, 0, wt), net / Math.Max(wt, 1))
        ' Only sales get a Cash_Trn row. It holds the buyer's name, city and phone, which the
        ' phone search and the buyer-name columns can read.
        If sale Then Session.Scalar("INSERT INTO Cash_Trn (Cno,FIN_YR,VchrNo,VchrDt,NAME,ADDRESS,CITY,PHONE,LST_CST,PIN,PAN,AADHAR,GSTIN) VALUES (?,?,?,?,?,'-','JAIPUR',?,'','','','','')", cno, FinYear, no, d, "BUYER " & no, phone)
        ' A sale debits the party and names SALES as the other side. A purchase credits the party
        ' against PURCHASE. The amount is the full net even when part of it was paid.
        Ledger(cno, vtype, party, If(sale, "SALES", "PURCHASE"), no, d, If(sale, net, 0), If(sale, 0, net), "1")
        ' This is the balancing row on the SALES or PURCHASE account, with Sr_No "2". Its debit
        ' and credit are the reverse of the party row above it.
        Ledger(cno, vtype, If(sale, "SALES", "PURCHASE"), party, no, d, If(sale, 0, net), If(sale, net, 0), "2")
    End Sub

    ''' <summary>A journal voucher as trnJournalVoucher saves it: one Ledger_Trn row per grid line.</summary>
    Friend Shared Sub JournalVoucher(no As String, day As Date, drParty As String, crParty As String, amount As Double)
        ' A journal voucher's key is FinYear, CompCode, number and "JV"; the party is not part of
        ' it. Both rows of one voucher therefore share the key.
        Dim cno As String = FinYear & CompCode & no & "JV"
        Dim d As String = Format(day, "MM/dd/yyyy")
        ' The debit line is SLNO 0, and the journal book lists it before the credit line of the
        ' same voucher. LD_RECODT takes the voucher date and the bounce flag starts at N.
        Session.Scalar("INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) VALUES ('001',?,?,'JOURNAL VOUCHER','005',?,?,?,?,0,'-',?,'-','BEING ADJUSTED','0',0,?,'N','ADMIN','STAG')", cno, d, drParty, no, d, amount, FinYear, d)
        ' The credit line is SLNO 1, holding the same amount on the other party. The pair always
        ' balances.
        Session.Scalar("INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) VALUES ('001',?,?,'JOURNAL VOUCHER','005',?,?,?,0,?,'-',?,'-','BEING ADJUSTED','0',1,?,'N','ADMIN','STAG')", cno, d, crParty, no, d, amount, FinYear, d)
    End Sub

    ''' <summary>A girvi loan account as trnGirviRecd opens one.</summary>
    Friend Shared Sub LoanAccount(no As String, day As Date, party As String, money As Double, Optional status As String = "OPEN")
        ' Opens a loan account with fixed pieces, weight, rate and period. The metal value is
        ' twice the money lent, and FirstVNo repeats the account number. The status defaults to
        ' OPEN; passing "CLOSE" gives an account the loan report must leave out.
        Session.Scalar("INSERT INTO BankAccount_Mas (AccountNo,AccountDate,Pr_Code,MoneyPaid,NoOfPcs,Weight,ValueOfMetal,InterestRate,Period,PeriodType,Status,FirstVNo,Trn_Type,ChqNo,BankName,Remark,Company_Code) VALUES (?,?,?,?,1,10,?,2,12,'M',?,?,'GIRVI RECEIVED','-','-','-','001')",
                       no, Format(day, "MM/dd/yyyy"), party, money, money * 2, status, no)
    End Sub

    ''' <summary>A kachhi bill as trnKachhiPurchaseWS / trnSaleKachhiWS saves its head row.</summary>
    Friend Shared Sub KachhiBill(vtype As String, party As String, no As String, day As Date, fine As Double, bhav As Double, labour As Double, cash As Double)
        ' This is the same MM/dd/yyyy text form as the other vouchers.
        Dim d As String = Format(day, "MM/dd/yyyy")
        ' The bill total is fine × bhav / 1000 plus labour, rounded to two places. For example,
        ' 1000 × 90000 / 1000 + 500 = 90500, and 500 × 95000 / 1000 + 300 = 47800.
        Dim total As Double = Math.Round(fine * bhav / 1000 + labour, 2)
        ' The key is FinYear, party, number and vtype, with no company code. For example, FinYear
        ' & "RAMK1KACHHI PURCHASE" is what opening the bill puts in LedgerCno. NetMetalValue is
        ' the total less labour. CN_NET is the total less the cash deposit, for example 47800 -
        ' 10000 = 37800. The same fine weight fills both of the silver-adjustment columns.
        Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,FineMetalR,LabourChg,FineMetalG,NetFineMetal,Bhav,NetMetalValue,NetLabour,NetTotal,OldBalance,CashDeposit,CN_NET,AdjNetFineSilverforBhav,FineSilverAdjusted) VALUES ('001',?,?,?,?,?,?,?,?,0,0,?,?,?,?,?,0,?,?,?,?)",
                       FinYear & party & no & vtype, d, vtype, no, d, FinYear, party, fine, fine, bhav, total - labour, labour, total, cash, total - cash, fine, fine)
    End Sub

    ' ---- the user's keys ----

    ''' <summary>Sends a key to a form's KeyPress handler as the user's typing does.</summary>
    Friend Shared Sub Press(f As Form, handler As String, Optional key As Char = ChrW(13))
        ' The handler is found by name among public and non-public instance methods, and called
        ' with the form as sender. The key defaults to Enter (char 13). A misspelt handler name
        ' makes GetMethod return Nothing, so the call fails at once. Pump then lets whatever the
        ' handler queued run before the test reads the form.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(f, New Object() {f, New KeyPressEventArgs(key)})
        Ui.Pump()
    End Sub

    ''' <summary>Enter on a grid row: the row is made current, then Enter goes to the grid's KeyPress handler.</summary>
    Friend Shared Sub EnterOnRow(f As Form, grid As DataGridView, row As Integer, handler As String)
        ' The grid is focused before its current cell is set, as when the user clicks into it.
        grid.Focus()
        ' Column 0 of the row is made current, because the handlers read the row from CurrentCell.
        grid.CurrentCell = grid(0, row)
        ' Pumping here lets the selection-change events run before Enter arrives.
        Ui.Pump()
        Press(f, handler)
    End Sub

    ''' <summary>A control of a form by its name (some forms keep theirs Private).</summary>
    Friend Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        ' The search covers nested containers, so controls inside panels or group boxes are found.
        ' The first match is taken. A missing name throws an index error, and a control of another
        ' type throws a cast error.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Friend Shared Function Cells(grid As DataGridView, row As Integer) As String
        ' Joins every column of one row with "|". Convert.ToString turns a Nothing cell into an
        ' empty string, which is why expected strings such as "||OPENING BALANCE|||1000|DR" hold
        ' runs of empty fields.
        Return String.Join("|", Enumerable.Range(0, grid.ColumnCount).Select(Function(c) Convert.ToString(grid(c, row).Value)))
    End Function

    ''' <summary>The viewer's report, after frmPrint answered Screen (or Print).</summary>
    Friend Shared Function Viewer() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' Takes the last rptViewer in the open-forms list, which is the one the most recent print
        ' opened. It throws if no viewer is open.
        Dim v As rptViewer = Application.OpenForms.OfType(Of rptViewer)().Last()
        ' The viewer's report source is cast to a Crystal ReportDocument. The tests read its name,
        ' its title and the data tables bound to it.
        Return CType(v.CRV.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
    End Function

    ''' <summary>frmPrint is answered with the button named; an input box with the text given.</summary>
    Friend Shared Sub AnswerPrint(button As String, Optional input As String = "")
        ' The handler is registered before the click that opens the modal form, because that click
        ' blocks until the form closes. The tests call AnswerPrint again before each action whose
        ' modal needs a different answer.
        Ui.OnModal = Sub(m)
                         ' The print dialog is answered by clicking the button with the given
                         ' name, for example cmdScreen or cmdPrint.
                         If TypeOf m Is frmPrint Then
                             CType(m.Controls.Find(button, True)(0), Button).PerformClick()
                         Else
                             ' Any other modal, such as the export name prompt, gets the same text
                             ' in every TextBox it has. An empty button name is passed in that
                             ' case, because the button is not used.
                             For Each t In m.Controls.OfType(Of TextBox)()
                                 t.Text = input
                             Next
                         End If
                     End Sub
    End Sub

    ''' <summary>
    ''' Three fixed days, used with the dd/MM/yyyy ranges the tests type. Apr10 and May5 are the
    ''' edges of several ranges, to show both edges are included.
    ''' </summary>
    Private Shared ReadOnly Apr10 As New Date(2026, 4, 10)
    Private Shared ReadOnly May5 As New Date(2026, 5, 5)
    ''' <summary>
    ''' Jun1 lies after the end of most ranges the tests enter. Vouchers on it prove that the
    ''' reports leave out entries past the "to" date.
    ''' </summary>
    Private Shared ReadOnly Jun1 As New Date(2026, 6, 1)

    <Fact>
    Public Sub J72_PartyLedgerShowsOpeningRunningBalanceAndTotalsAndOpensTheVoucher()
        Ui.Run(Sub()
                   Session.Start()
                   ' The party opens with 1000 on the debit side, the balance the first grid row
                   ' must show.
                   AddParty("RAM", "RAM LAL", obalDr:=1000)
                   AddItem("RING", "GOLD RING")
                   ' The sale comes in at 5000 on the first day of the range.
                   Bill("SALE INVOICE", "RAM", "000001", Apr10, "RING", 1, 10, 5000)
                   CashVoucher("CASH RECEIVED", "RAM", "000001", May5, 2000)
                   ' This receipt falls after the range, so it must not appear in the grid or in
                   ' the totals.
                   CashVoucher("CASH RECEIVED", "RAM", "000002", Jun1, 500)
                   Dim f = Ui.Menu(Of RptPartyLedger)(Function(m) m.mnuLedger)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   ' Enter in the code box looks the party up and fills its name label.
                   Press(f, "txtLcode_KeyPress")
                   Assert.Equal("RAM LAL", Ctl(Of Label)(f, "LblPrName").Text)
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   ' The opening row holds only the balance and its side. The empty fields are the
                   ' columns it leaves blank.
                   Assert.Equal("||OPENING BALANCE|||1000|DR|||||||", Cells(f.Grid, 0))
                   ' The running balance after the sale is 1000 + 5000 = 6000 DR. The row also
                   ' shows the account on the other side and the voucher key that Bill built.
                   Assert.Equal("10/04/2026|000001|SALE INVOICE|5000.00|0.00|6000.00|DR|BY CASH|SALES ACCOUNT|RAM|" & FinYear & "001CS000001JWSALE|||-", Cells(f.Grid, 1))
                   ' The receipt takes the balance down: 6000 - 2000 = 4000 DR.
                   Assert.Equal("05/05/2026|000001|CASH RECEIVED|0.00|2000.00|4000.00|DR|BY CASH|CASH|RAM|" & FinYear & "001RAM000001CASHREC|||-", Cells(f.Grid, 2))
                   ' The totals row adds only the entries in the range, 5000 debit and 2000
                   ' credit. The opening 1000 is not part of either.
                   Assert.Equal("|||5000.00|2000.00|||||||||", Cells(f.Grid, 3))
                   ' The bookmark marks the entry of the chosen row, and takes the mark off again.
                   f.Grid.CurrentCell = f.Grid(0, 2)
                   Ctl(Of Button)(f, "btnBookMarkEntry").PerformClick()
                   ' The mark is stored in Ld_CQ, which Ledger writes as "-".
                   Assert.Equal("Y", Session.Scalar("SELECT Ld_CQ FROM Ledger_Trn WHERE Pr_Code='RAM' AND Cno=?", FinYear & "001RAM000001CASHREC"))
                   Ctl(Of Button)(f, "btnBookMarkEntry").PerformClick()
                   Assert.Equal("-", Session.Scalar("SELECT Ld_CQ FROM Ledger_Trn WHERE Pr_Code='RAM' AND Cno=?", FinYear & "001RAM000001CASHREC"))
                   ' Enter on a row opens the voucher it names.
                   EnterOnRow(f, f.Grid, 1, "Grid_KeyPress")
                   Dim v = Application.OpenForms.OfType(Of trnSaleBarcode)().Single()
                   Assert.Equal("000001", Ctl(Of TextBox)(v, "txtVoucherNo").Text)
                   ' The party code is filled as well as the number, which shows the form loaded
                   ' the bill's own row.
                   Assert.Equal("RAM", Ctl(Of TextBox)(v, "txtPCode").Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Viewer_TempfileMode_PartyLedgerIsShownPrintedAndExported()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL", obalDr:=1000)
                   ' The voucher number X25 appears nowhere else, so it can pick out this report's
                   ' PDF among the others in the print folder.
                   CashVoucher("CASH RECEIVED", "RAM", "X25", May5, 400)
                   Dim f = Ui.Menu(Of RptPartyLedger)(Function(m) m.mnuLedger)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   Press(f, "txtLcode_KeyPress")
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   ' The print dialog answer is set to Screen before the click, since the dialog
                   ' opens as a modal.
                   AnswerPrint("cmdScreen")
                   Ctl(Of Button)(f, "cmdPrintRep").PerformClick()
                   Ui.Pump()
                   Dim r = Viewer()
                   Assert.Equal("PartyLedger", r.ReportName)
                   Assert.Equal("Party Ledger Between 01/04/2026 and 31/05/2026", r.SummaryInfo.ReportTitle)
                   ' The report in this mode is fed from the temporary table TempFile. It holds
                   ' only the opening row and the one voucher; the grid's totals row is not copied
                   ' into it.
                   Dim t = r.DataSource.Tables("TempFile")
                   Assert.Equal(2, t.Rows.Count)
                   ' TFLD5 holds the particulars, TN3 the balance and TFLD6 its side.
                   Assert.Equal("OPENING BALANCE|1000|DR", t.Rows(0)("TFLD5") & "|" & t.Rows(0)("TN3") & "|" & t.Rows(0)("TFLD6"))
                   Assert.Equal("05/05/2026", CStr(t.Rows(1)("TFLD3")))
                   ' The receipt leaves 1000 - 400 = 600 on the debit side. TN1 and TN2 are the
                   ' debit and credit amounts, and TFLD12 holds the party name.
                   Assert.Equal("CASH RECEIVED|0|400|600|DR|RAM LAL", String.Join("|", t.Rows(1)("TFLD5"), t.Rows(1)("TN1"), t.Rows(1)("TN2"), t.Rows(1)("TN3"), t.Rows(1)("TFLD6"), t.Rows(1)("TFLD12")))
                   Dim v = Application.OpenForms.OfType(Of rptViewer)().Last()
                   ' Print: frmPrint again, then the PDF printer.
                   Dim before As Integer = PdfCount()
                   ' Files written from two seconds before the print onward count as candidates.
                   ' This covers the coarse file times some file systems keep.
                   Dim since As Date = Date.Now.AddSeconds(-2)
                   AnswerPrint("cmdPrint")
                   v.btnPrint.PerformClick()
                   ' On failure, the messages the program showed are put into the assertion text.
                   Assert.True(PdfCount() > before, String.Join(";", Ui.Messages))
                   ' The PDF cups-pdf wrote for this ledger (it names voucher X25) holds its amounts too.
                   Dim pdfText = Function(pdf As String)
                                     ' Runs pdftotext with "-" as the output, so the text arrives
                                     ' on standard output and is read in full before the wait.
                                     Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                                     Dim s As String = p.StandardOutput.ReadToEnd()
                                     p.WaitForExit()
                                     Return s
                                 End Function
                   Dim text As String = ""
                   ' The PDF appears some time after the job is queued, so the folder is polled
                   ' for up to 60 × 500 ms, that is 30 seconds.
                   For i As Integer = 1 To 60
                       Threading.Thread.Sleep(500)
                       ' Only PDFs in the PDF folder of the home directory that were written since
                       ' the print are read, and only those whose text names X25 are kept.
                       text = String.Join("", IO.Directory.GetFiles(IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), "*.pdf").Where(Function(x) IO.File.GetLastWriteTime(x) >= since).Select(pdfText).Where(Function(x) x.Contains("X25")))
                       ' The loop stops as soon as any matching text was found.
                       If text <> "" Then Exit For
                   Next
                   ' The amount of the receipt must be in the printed text.
                   Assert.Contains("400", text)
                   ' The running balance after the receipt must be in it too.
                   Assert.Contains("600", text)
                   ' Export: the file named in the input box, in the export folder.
                   AnswerPrint("", "ledger1")
                   v.btxExcel.PerformClick()
                   ' The export path is the folder shown in the viewer plus the name typed and the
                   ' Excel extension.
                   Dim file As String = v.txtFilePath.Text & "ledger1.xls"
                   ' Backslashes are turned into slashes so that a path built with Windows
                   ' separators opens on this file system.
                   Assert.Contains("OPENING BALANCE", IO.File.ReadAllText(file.Replace("\", "/")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J63_BillToBillListsShowTheBillsOfTheRangeWithTheirTotalAndOpenTheBill()
        ' Four bills are written: three sales on the three fixed days and one purchase. The sale
        ' list must show only the first two sales.
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddItem("RING", "GOLD RING")
                   Bill("SALE INVOICE", "RAM", "000001", Apr10, "RING", 1, 10, 5000)
                   Bill("SALE INVOICE", "RAM", "000002", May5, "RING", 1, 4, 3000)
                   Bill("SALE INVOICE", "RAM", "000003", Jun1, "RING", 1, 2, 700)
                   Bill("PURCHASE INVOICE", "RAM", "P1", May5, "RING", 2, 20, 9000)
                   Dim f = Ui.Menu(Of rptGridReports)(Function(m) m.mnuBillToBillSale)
                   f.txtFromDate.Text = "10/04/2026"
                   f.txtToDate.Text = "05/05/2026"
                   ' The range runs from Apr10 to May5, exactly the days of the first two sales.
                   f.cmdOk.PerformClick()
                   ' Both edges of the range are in it.
                   Assert.Equal(2, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' Column 0 is the bill number, column 2 the buyer name that Bill stores, and
                   ' column 7 the net.
                   Assert.Equal("000002|BUYER 000002|3000", f.dgv(0, 1).Value & "|" & f.dgv(2, 1).Value & "|" & f.dgv(7, 1).Value)
                   ' The total is 5000 + 3000 = 8000. The sale after the range and the purchase
                   ' are not counted.
                   Assert.Equal("8000", f.txtTotalAmount.Text)
                   ' Enter on the second row opens that bill, 000002, in the sale form.
                   EnterOnRow(f, f.dgv, 1, "dgv_KeyPress")
                   Dim v = Application.OpenForms.OfType(Of trnSaleBarcode)().Single()
                   Assert.Equal("000002", Ctl(Of TextBox)(v, "txtVoucherNo").Text)
                   ' The toolbar's purchase list.
                   Dim p = Ui.Menu(Of rptGridReports)(Function(m) m.btnPurchaseList)
                   p.txtFromDate.Text = "01/04/2026"
                   p.txtToDate.Text = "31/05/2026"
                   p.cmdOk.PerformClick()
                   ' The purchase P1 is the only row, with its net 9000 in column 7.
                   Assert.Equal("P1|9000", p.dgv(0, 0).Value & "|" & p.dgv(7, 0).Value)
                   Assert.Equal("9000", p.txtTotalAmount.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J64_CreditReportsListOnlyBillsWithABalanceLeft()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddItem("RING", "GOLD RING")
                   ' This bill is part paid: 5000 with 2000 paid leaves 3000 due.
                   Bill("SALE INVOICE", "RAM", "000001", Apr10, "RING", 1, 10, 5000, paid:=2000)
                   ' This bill is paid in full, so the credit list must leave it out.
                   Bill("SALE INVOICE", "RAM", "000002", May5, "RING", 1, 4, 3000, paid:=3000)
                   Bill("PURCHASE INVOICE", "RAM", "P1", May5, "RING", 2, 20, 9000)
                   Dim f = Ui.Menu(Of rptGridReports)(Function(m) m.CreditSaleReportToolStripMenuItem)
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   Assert.Equal(1, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' The columns hold number, party name, net, paid and balance. This report shows
                   ' the party name, not the buyer name the bill list shows.
                   Assert.Equal("000001|RAM LAL|5000|2000|3000", String.Join("|", {0, 2, 3, 4, 5}.Select(Function(c) f.dgv(c, 0).Value)))
                   ' The total is the sum of the balances, here only 3000.
                   Assert.Equal("3000", f.txtTotalAmount.Text)
                   Dim p = Ui.Menu(Of rptGridReports)(Function(m) m.CreditPurchaseReportToolStripMenuItem)
                   p.txtFromDate.Text = "01/04/2026"
                   p.txtToDate.Text = "31/05/2026"
                   p.cmdOk.PerformClick()
                   ' The purchase was written with nothing paid, so all of its 9000 is left.
                   Assert.Equal("P1|RAM LAL|9000|0|9000", String.Join("|", {0, 2, 3, 4, 5}.Select(Function(c) p.dgv(c, 0).Value)))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Viewer_MainDatabaseMode_SaleListIsShownPrintedAndExported()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddItem("RING", "GOLD RING")
                   ' The report here is built from the main database tables, not from TempFile.
                   Bill("SALE INVOICE", "RAM", "000001", Apr10, "RING", 1, 10, 5000)
                   ' This bill lies after the range and must be missing from the report table.
                   Bill("SALE INVOICE", "RAM", "000002", Jun1, "RING", 1, 2, 700)
                   Dim f = Ui.Menu(Of rptGridReports)(Function(m) m.btnSaleList)
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   AnswerPrint("cmdScreen")
                   f.cmdPrintRep.PerformClick()
                   Ui.Pump()
                   Dim r = Viewer()
                   Assert.Equal("InvReports", r.ReportName)
                   Assert.Equal("List of Sale Bills Between 01/04/2026 and 31/05/2026", r.SummaryInfo.ReportTitle)
                   ' The report's data table Cons_Party joins the bill rows to the party name. The
                   ' single row it holds shows that the bill after the range was filtered out.
                   Dim t = r.DataSource.Tables("Cons_Party")
                   Assert.Equal("000001|RAM LAL|5000", t.Rows.Cast(Of DataRow).Select(Function(x) x("VchrNo") & "|" & x("Pr_Name") & "|" & x("Cn_Net")).Single())
                   Dim v = Application.OpenForms.OfType(Of rptViewer)().Last()
                   Dim before As Integer = PdfCount()
                   AnswerPrint("cmdPrint")
                   ' Printing asks the print dialog again before the job goes to the printer.
                   v.btnPrint.PerformClick()
                   Assert.True(PdfCount() > before, String.Join(";", Ui.Messages))
                   ' The Word export prompt gets the name salelist.
                   AnswerPrint("", "salelist")
                   v.btnWord.PerformClick()
                   ' The exported document must contain the party name from the report, read
                   ' through the same slash conversion as the Excel export.
                   Assert.Contains("RAM LAL", IO.File.ReadAllText((v.txtFilePath.Text & "salelist.doc").Replace("\", "/")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Viewer2_BarcodeLabelsChosenForPrintGoToThePrinter()
        Ui.Run(Sub()
                   Session.Start()
                   ' No bills are needed: the labels are typed directly into the form's grid.
                   Dim f = Ui.Menu(Of frmBarCodePrinting)(Function(m) m.mnuBarCodePrinting)
                   f.dgv.Rows.Add()
                   ' Zip pairs each grid column 1 to 6 with the text typed into it. The last
                   ' column is given 3, the number of labels the count below expects.
                   For Each c In {1, 2, 3, 4, 5, 6}.Zip({"GOLD CHAIN", "5.5", "5.25", "22", "1015.55.2522", "3"}, Function(i, s) Tuple.Create(i, s))
                       f.dgv(c.Item1, 0).Value = c.Item2
                   Next
                   Dim before As Integer = PdfCount()
                   AnswerPrint("cmdPrint")
                   f.cmdPrint.PerformClick()
                   Ui.Pump()
                   ' Three labels went to the printer.
                   Dim cmd = Session.Db("OleDbCommand", "SELECT Count(*) FROM Tempfile WHERE TFld1='*1015.55.2522*' AND TFld2='GOLD CHAIN'", TCn)
                   ' One TempFile row is expected per label, three in all.
                   Assert.Equal(3, CInt(cmd.ExecuteScalar()))
                   Assert.True(PdfCount() > before, String.Join(";", Ui.Messages))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J62_ClosingStockAsOnADateCountsReceiptsAndIssuesUpToItAndGoesToExcel()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddItem("RING", "GOLD RING")
                   ' The invoice brings 2 pieces and 20 g in on the first day.
                   Bill("PURCHASE INVOICE", "RAM", "P1", Apr10, "RING", 2, 20, 9000)
                   ' The challan brings in another piece of 5 g. It is counted under "all" but not
                   ' under "bills only".
                   Bill("PURCHASE CHALLAN", "RAM", "C1", Apr10, "RING", 1, 5, 2000)
                   Bill("SALE INVOICE", "RAM", "000001", May5, "RING", 1, 8, 5000)
                   ' This sale lies after the date counted up to until the last part of the test.
                   Bill("SALE INVOICE", "RAM", "000002", Jun1, "RING", 1, 2, 700)
                   Dim f = Ui.Menu(Of rptStockAsOnDate)(Function(m) m.mnuStock)
                   f.txtToDate.Text = "05/05/2026"
                   ' The date is entered with Enter in its box before OK.
                   Press(f, "txtToDate_KeyPress")
                   f.rbtAll.Checked = True
                   f.cmdOk.PerformClick()
                   ' Up to and with 5 May: 3 in, 1 out; 25 g in, 8 g out.
                   Assert.Equal("GOLD RING|GMS|3.00|1.00|2.00|25.000|8.000|17.000|0.000|0.000|0.000", Cells(f.dgv, 0))
                   ' Bills only: the purchase challan is left out.
                   f.rbtBills.Checked = True
                   f.cmdOk.PerformClick()
                   ' Only the first 48 characters are compared, which is exactly the eight figures
                   ' up to the closing weight. Without the challan this gives 2 in, 1 out, 1 left
                   ' and 20 - 8 = 12 g.
                   Assert.Equal("GOLD RING|GMS|2.00|1.00|1.00|20.000|8.000|12.000", Cells(f.dgv, 0).Substring(0, 48))
                   f.btxExcel.PerformClick()
                   ' Row 0 of the sheet is taken by another row, so the item is row 1. The figures
                   ' there carry no fixed decimals, and the columns that are zero are still
                   ' present.
                   Assert.Equal("GOLD RING|GMS|2|1|1|20|8|12|0|0|0", ShownSheet()(1))
                   ' A date typed and not entered is the one counted up to; one that is no date is refused.
                   f.rbtAll.Checked = True
                   ' The new date is typed without pressing Enter, yet OK uses it.
                   f.txtToDate.Text = "01/06/2026"
                   f.cmdOk.PerformClick()
                   ' Up to Jun1 the second sale counts as well: 1 + 1 = 2 out, 8 + 2 = 10 g out,
                   ' leaving 1 piece and 25 - 10 = 15 g.
                   Assert.Equal("GOLD RING|GMS|3.00|2.00|1.00|25.000|10.000|15.000|0.000|0.000|0.000", Cells(f.dgv, 0))
                   ' This date has the right length but the day does not exist in that month.
                   f.txtToDate.Text = "31/02/2026"
                   f.cmdOk.PerformClick()
                   Assert.Equal("Enter correct date.", Messages.Last())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>The rows of the newest workbook the Excel stand-in saved where it shows one.</summary>
    Friend Shared Function ShownSheet() As List(Of String)
        ' Workbooks are looked for in the Excel folder under the test's own base directory.
        Dim dir As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        Dim file As String
        ' The stand-in saves a shown workbook again 300 ms after its last change, later on a busy
        ' machine, so the newest file is read once it has not been written for a second.
        For wait As Integer = 1 To 20
            ' Each pass waits 800 ms before checking, so 20 passes give up after about 16 seconds
            ' and read whatever is newest.
            Threading.Thread.Sleep(800)
            ' The newest file is chosen by last write time. An empty folder makes Last throw.
            file = IO.Directory.GetFiles(dir).OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last()
            ' The loop leaves once the file has been quiet for more than a second.
            If Date.Now - IO.File.GetLastWriteTime(file) > TimeSpan.FromSeconds(1) Then Exit For
        Next
        ' Opens the workbook through Excel interop and reads the first sheet late-bound.
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim ws As Object = app.Workbooks.Open(file).Worksheets(1)
        Dim rows As New List(Of String)
        ' Reads up to 50 rows of 20 cells each and stops at the first row that is wholly empty.
        For r As Integer = 1 To 50
            Dim cells As New List(Of String)
            For c As Integer = 1 To 20
                cells.Add(Convert.ToString(ws.Cells(r, c).Value))
            Next
            If cells.All(Function(x) x = "") Then Exit For
            ' Trailing empty cells are trimmed from each row, which is why expected rows end at
            ' their last value. Empty cells inside a row still leave their "||".
            rows.Add(String.Join("|", cells).TrimEnd("|"c))
        Next
        Return rows
    End Function

    <Fact>
    Public Sub J65_J66_CustomerWiseSaleFindsBillsByPhoneOpensThemAndTakesAPaymentAgainstOne()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("RING", "GOLD RING")
                   ' Sale bills are written under the party code CS with a phone number. Both
                   ' bills of this phone share the prefix that is searched.
                   Bill("SALE INVOICE", "CS", "000001", Apr10, "RING", 1, 10, 5000, paid:=1000, phone:="9800000001")
                   Bill("SALE INVOICE", "CS", "000002", May5, "RING", 1, 4, 3000, paid:=3000, phone:="9800000001")
                   ' This phone does not start with the searched digits, so the bill must not be
                   ' found.
                   Bill("SALE INVOICE", "CS", "000003", Jun1, "RING", 1, 2, 700, phone:="9811111111")
                   Dim f = Ui.Menu(Of rptSaleSearchWithPhoneNo)(Function(m) m.mnuCustomerWiseSale)
                   Ctl(Of TextBox)(f, "txtNo").Text = "98000"
                   ' The combo's text picks the phone as the field the digits are matched against.
                   Ctl(Of ComboBox)(f, "cmbNoType").Text = "PHONE NO"
                   Ctl(Of Button)(f, "cmdOk").PerformClick()
                   Dim g = Ctl(Of DataGridView)(f, "dgv")
                   Assert.Equal(2, g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' The columns are number, buyer, phone, net, paid and balance: 5000 - 1000 =
                   ' 4000 due.
                   Assert.Equal("000001|BUYER 000001|9800000001|5000|1000|4000", String.Join("|", {2, 4, 5, 7, 8, 9}.Select(Function(c) g(c, 0).Value)))
                   ' The second bill was paid in full, so its balance is 0.
                   Assert.Equal("000002|0", g(2, 1).Value & "|" & g(9, 1).Value)
                   ' Enter opens the bill of the row chosen.
                   EnterOnRow(f, g, 1, "dgv_KeyPress")
                   Assert.Equal("000002", Ctl(Of TextBox)(Application.OpenForms.OfType(Of trnSaleBarcode)().Single(), "txtVoucherNo").Text)
                   ' J66: the row's button takes a payment against that bill.
                   g.CurrentCell = g(0, 0)
                   ' The button column is 12. Calling the content-click handler directly with that
                   ' column and row 0 stands for pressing the row's button.
                   f.GetType().GetMethod("dgv_CellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {g, New DataGridViewCellEventArgs(12, 0)})
                   Ui.Pump()
                   Dim w = Application.OpenForms.OfType(Of trnBillWiseCashRecd)().Single()
                   ' The receipt form opens for bill 000001 with its 4000 still due.
                   Assert.Equal("000001|4000", Ctl(Of TextBox)(w, "txtInvoiceNo").Text & "|" & Ctl(Of TextBox)(w, "txtBalance").Text)
                   Ctl(Of TextBox)(w, "txtCash").Text = "1500"
                   Ctl(Of Button)(w, "cmdSave").PerformClick()
                   Assert.Contains("The Cash Recd has been saved.", Ui.Messages)
                   ' The bill's paid amount rises from 1000 to 2500.
                   Assert.Equal(2500.0, CDbl(Session.Scalar("SELECT Cn_AmtPay FROM Consolidate_Trn WHERE VchrNo='000001' AND VType='SALE INVOICE'")))
                   ' The cash is debited 1500 under a key built from the sale key with PAYOUT in
                   ' place of JWSALE.
                   Assert.Equal(1500.0, CDbl(Session.Scalar("SELECT Sum(Ld_AmtDr) FROM Ledger_Trn WHERE Pr_Code='CASH' AND Cno=?", FinYear & "001CS000001PAYOUT")))
                   ' A second click on Save takes nothing twice.
                   Ctl(Of Button)(w, "cmdSave").PerformClick()
                   ' After the second Save the paid amount is still 2500, so the cash was not
                   ' taken again.
                   Assert.Equal(2500.0, CDbl(Session.Scalar("SELECT Cn_AmtPay FROM Consolidate_Trn WHERE VchrNo='000001' AND VType='SALE INVOICE'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J71_ItemLedgerShowsOpeningStockReceiptsIssuesAndBalancesAndOpensTheBill()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddItem("RING", "GOLD RING")
                   ' This purchase, before the range, becomes the opening stock: 2 pieces and 20
                   ' g.
                   Bill("PURCHASE INVOICE", "RAM", "P1", Apr10, "RING", 2, 20, 9000)
                   Bill("SALE INVOICE", "RAM", "000001", May5, "RING", 1, 8, 5000)
                   Bill("PURCHASE INVOICE", "RAM", "P2", May5, "RING", 3, 6, 4000)
                   ' This sale, after the range, must not appear.
                   Bill("SALE INVOICE", "RAM", "000002", Jun1, "RING", 1, 2, 700)
                   Dim f = Ui.Menu(Of rptItemLedger)(Function(m) m.mnuILedger)
                   Ctl(Of TextBox)(f, "txtIcode").Text = "RING"
                   Press(f, "txtIcode_KeyPress")
                   Assert.Equal("GOLD RING", Ctl(Of Label)(f, "LblItemName").Text)
                   f.txtFromDate.Text = "01/05/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   ' The chosen columns are number, type, quantity and weight received, quantity
                   ' and weight issued, and the running quantity and weight.
                   Dim row = Function(r As Integer) String.Join("|", {1, 2, 3, 4, 7, 8, 11, 12}.Select(Function(c) Convert.ToString(f.Grid(c, r).Value)))
                   ' The opening row shows only the balance brought forward, 2 pieces and 20 g.
                   Assert.Equal("|OPENING STOCK|||||2|20", row(0))
                   ' The day's purchase comes before its sale (ordered by type), each with its running balance.
                   Assert.Equal("P2|PURCHASE INVOICE|3|6|0|0|5|26", row(1))
                   ' The sale of 1 piece and 8 g leaves 5 - 1 = 4 pieces and 26 - 8 = 18 g.
                   Assert.Equal("000001|SALE INVOICE|0|0|1|8|4|18", row(2))
                   ' The receipt totals start from the opening stock.
                   Assert.Equal("||5|26|1|8||", row(3))
                   ' Row 2 is the sale, so Enter opens it in the sale form.
                   EnterOnRow(f, f.Grid, 2, "Grid_KeyPress")
                   Assert.Equal("000001", Ctl(Of TextBox)(Application.OpenForms.OfType(Of trnSaleBarcode)().Single(), "txtVoucherNo").Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J74_CashBookRunsTheCashAccountAndBankBookTheBank()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   ' This receipt before the range debits the cash account 500, which becomes the
                   ' cash book's opening.
                   CashVoucher("CASH RECEIVED", "RAM", "000001", Apr10, 500)
                   CashVoucher("CASH RECEIVED", "RAM", "000002", May5, 2000)
                   ' Paying 300 credits the cash account on the same day as the 2000 received.
                   CashVoucher("CASH PAYMENT", "RAM", "000001", May5, 300)
                   Dim f = Ui.Menu(Of RptPartyLedger)(Function(m) m.mnuCashBook)
                   ' The same ledger form serves as the cash book. Only its header differs, by the
                   ' menu item used.
                   Assert.Equal("CASH BOOK", Ctl(Of Label)(f, "lblHeader").Text)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "CASH"
                   Press(f, "txtLcode_KeyPress")
                   f.txtFromDate.Text = "01/05/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   Dim row = Function(r As Integer) String.Join("|", Enumerable.Range(1, 6).Select(Function(c) Convert.ToString(f.Grid(c, r).Value)))
                   Assert.Equal("|OPENING BALANCE|||500|DR", row(0))
                   ' On the shared day the payment row comes first: 500 - 300 = 200 DR.
                   Assert.Equal("000001|CASH PAYMENT|0.00|300.00|200.00|DR", row(1))
                   ' The receipt then raises it to 200 + 2000 = 2200 DR.
                   Assert.Equal("000002|CASH RECEIVED|2000.00|0.00|2200.00|DR", row(2))
                   ' Print keeps the cash-book report.
                   AnswerPrint("cmdScreen")
                   f.cmdPrintRep.PerformClick()
                   ' Printing from the cash book uses the detailed cash and bank book report
                   ' rather than the party ledger report.
                   Assert.Equal("CashBankBookDetailed", Viewer().ReportName)
                   ' The report's TempFile holds the opening and the two vouchers.
                   Assert.Equal(3, Viewer().DataSource.Tables("TempFile").Rows.Count)
                   ' The bank book menu opens the same form with its own header.
                   Dim b = Ui.Menu(Of RptPartyLedger)(Function(m) m.mnuBankBook)
                   Assert.Equal("BANK BOOK", Ctl(Of Label)(b, "lblHeader").Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J75_DayBookShowsEveryLedgerRowOfTheDates()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   CashVoucher("CASH RECEIVED", "RAM", "000001", Apr10, 500)
                   CashVoucher("CASH RECEIVED", "RAM", "000002", May5, 2000)
                   CashVoucher("CASH PAYMENT", "RAM", "000001", Jun1, 300)
                   ' The print dialog answer is set before the dates form is opened, because OK on
                   ' that form goes straight to the print dialog.
                   AnswerPrint("cmdScreen")
                   Dim f = Ui.Menu(Of frmGetDates)(Function(m) m.mnuDayBook)
                   f.txtFromDate.Text = "10/04/2026"
                   f.txtToDate.Text = "05/05/2026"
                   f.cmdOk.PerformClick()
                   Ui.Pump()
                   Dim r = Viewer()
                   Assert.Equal("DayBook", r.ReportName)
                   Assert.Equal("Day Book between 10/04/2026 and 05/05/2026", r.SummaryInfo.ReportTitle)
                   ' Both edge days, both sides of each voucher.
                   Dim t = r.DataSource.Tables("Party_Ledger")
                   ' Each voucher in the range brings both its rows: cash debited and party
                   ' credited. The payment after the range brings none. The rows are sorted here
                   ' so that their order in the table does not matter.
                   Assert.Equal("CASH:0:2000|CASH:0:500|RAM:2000:0|RAM:500:0", String.Join("|", t.Rows.Cast(Of DataRow).Select(Function(x) x("Pr_Code") & ":" & x("Ld_AmtCr") & ":" & x("Ld_AmtDr")).OrderBy(Function(x) x)))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J76_JournalBookListsTheJournalVouchersOfTheDatesAndOpensOne()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddParty("SHYAM", "SHYAM LAL")
                   ' Each voucher debits the first party and credits the second. The one dated
                   ' Jun1 falls outside the range.
                   JournalVoucher("000001", Apr10, "RAM", "SHYAM", 700)
                   JournalVoucher("000002", May5, "SHYAM", "RAM", 250)
                   JournalVoucher("000003", Jun1, "RAM", "SHYAM", 99)
                   ' A cash voucher in the range must not appear, since the book lists only
                   ' journal vouchers.
                   CashVoucher("CASH RECEIVED", "RAM", "000001", May5, 2000)
                   Dim f = Ui.Menu(Of rptJVBook)(Function(m) m.mnuJournalDayBook)
                   f.txtFromDate.Text = "10/04/2026"
                   Press(f, "txtFromDate_KeyPress")
                   f.txtToDate.Text = "05/05/2026"
                   Press(f, "txtToDate_KeyPress")
                   f.cmdOk.PerformClick()
                   Dim g = f.jvControlGrid
                   ' Each voucher shows its debit line first, then its credit line, with the
                   ' party's name in column 4.
                   Assert.Equal("000001:700:0:RAM LAL|000001:0:700:SHYAM LAL|000002:250:0:SHYAM LAL|000002:0:250:RAM LAL",
                                String.Join("|", g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(1).Value & ":" & r.Cells(2).Value & ":" & r.Cells(3).Value & ":" & r.Cells(4).Value)))
                   g.Focus()
                   ' Row 2 is the first line of voucher 000002. Column 1 is made current because
                   ' that is the column the grid's values are read from.
                   g.CurrentCell = g(1, 2)
                   Press(f, "jvControlGrid_KeyPress")
                   Dim v = Application.OpenForms.OfType(Of trnJournalVoucher)().Single()
                   Assert.Equal("000002", Ctl(Of TextBox)(v, "txtVoucherNo").Text)
                   f.btxExcel.PerformClick()
                   ' The sheet holds the four grid rows and one more row before the first empty
                   ' one.
                   Assert.Equal(5, ShownSheet().Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J77_LoanedCustomersListsOpenLoansByDayOfMonthAndPrintsThem()
        Ui.Run(Sub()
                   Session.Start()
                   ' Only this party is given a phone; the other keeps the default "-".
                   AddParty("RAM", "RAM LAL", phone:="9800000001")
                   AddParty("SHYAM", "SHYAM LAL")
                   LoanAccount("L1", Apr10, "RAM", 10000)
                   LoanAccount("L2", May5, "SHYAM", 4000)
                   ' A loan opened on day 1 of the month lies outside days 5 to 10.
                   LoanAccount("L3", Jun1, "RAM", 500)
                   ' A loan opened on day 5 with status CLOSE falls in the range but must be left
                   ' out because it is closed.
                   LoanAccount("L4", May5, "RAM", 800, "CLOSE")
                   Dim f = Ui.Menu(Of rptLoanedCustomers)(Function(m) m.mnuLoanCust)
                   ' The range is in days of the month, not dates, so loans from any month whose
                   ' day falls in 5 to 10 can match.
                   Ctl(Of TextBox)(f, "txtFrDt").Text = "5"
                   Ctl(Of TextBox)(f, "txtToDt").Text = "10"
                   Ctl(Of Button)(f, "cmdOk").PerformClick()
                   Dim g = Ctl(Of DataGridView)(f, "Grid")
                   ' Both edge days are included. The columns are account, opening date, party
                   ' name, money lent and phone.
                   Assert.Equal("L1:10/04/2026:RAM LAL:10000:9800000001|L2:05/05/2026:SHYAM LAL:4000:-",
                                String.Join("|", g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & ":" & r.Cells(1).Value & ":" & r.Cells(2).Value & ":" & r.Cells(3).Value & ":" & r.Cells(7).Value)))
                   AnswerPrint("cmdScreen")
                   Ctl(Of Button)(f, "cmdPrintRep").PerformClick()
                   Dim rep = Viewer()
                   Assert.Equal("AccList", rep.ReportName)
                   Assert.Equal("List of Accounts opened between dates 5 and 10", rep.SummaryInfo.ReportTitle)
                   ' The report table also holds rows with an empty account column. Only the two
                   ' account rows are compared, with the money in TN1.
                   Assert.Equal("L1:10000|L2:4000", String.Join("|", rep.DataSource.Tables("TempFile").Rows.Cast(Of DataRow).Where(Function(x) x("TFLD2").ToString <> "").Select(Function(x) x("TFLD2") & ":" & x("TN1"))))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J73_LedgerWithItemsShowsTheWeightOfEachBillBesideItsAmount()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   AddItem("RING", "GOLD RING")
                   ' This party has no opening balance, so the first row shows 0, on the CR side.
                   Bill("SALE INVOICE", "RAM", "000001", Apr10, "RING", 1, 10, 5000)
                   Bill("PURCHASE INVOICE", "RAM", "P1", May5, "RING", 2, 6, 4000)
                   CashVoucher("CASH RECEIVED", "RAM", "000001", May5, 2000)
                   Dim f = Ui.Menu(Of rptLWI)(Function(m) m.mnuLedgerWithItems)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   Press(f, "txtLcode_KeyPress")
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   Dim row = Function(r As Integer) String.Join("|", Enumerable.Range(1, 10).Select(Function(c) Convert.ToString(f.Grid(c, r).Value)))
                   ' The opening of zero is shown on the credit side.
                   Assert.Equal("|OPENING BALANCE|||||||0|CR", row(0))
                   ' The sale shows 5000 debit with its weight 10 in the issue column, making the
                   ' balance 5000 DR.
                   Assert.Equal("000001|SALE INVOICE|5000.00|||0.00|10||5000.00|DR", row(1))
                   ' The receipt of 2000 leaves 5000 - 2000 = 3000 DR and has no weight.
                   Assert.Equal("000001|CASH RECEIVED|0.00|||2000.00|||3000.00|DR", row(2))
                   ' The purchase adds 6 to the receipt weight. Its 4000 credit turns the balance
                   ' to 3000 - 4000, shown as 1000 CR.
                   Assert.Equal("P1|PURCHASE INVOICE|0.00|6||4000.00|||1000.00|CR", row(3))
                   ' The totals row sums amounts and weights in the range: 5000 debit, 6 g
                   ' received, 6000 credit and 10 g issued.
                   Assert.Equal("||5000.00|6.000||6000.00|10.000|||", row(4))
                   AnswerPrint("cmdScreen")
                   Ctl(Of Button)(f, "cmdPrintRep").PerformClick()
                   Dim t = Viewer().DataSource.Tables("TempFile")
                   ' The printed rows are sorted on TN30, which keeps the grid's order. The
                   ' opening row reaches the report with zero amounts.
                   Assert.Equal("OPENING BALANCE:0:0:0:CR|SALE INVOICE:5000:0:5000:DR|CASH RECEIVED:0:2000:3000:DR|PURCHASE INVOICE:0:4000:1000:CR",
                                String.Join("|", t.Rows.Cast(Of DataRow).OrderBy(Function(x) x("TN30")).Select(Function(x) String.Join(":", x("TFLD5"), x("TN1"), x("TN2"), x("TN3"), x("TFLD6")))))
                   ' Row 1 is the sale, so Enter opens it in the sale form.
                   EnterOnRow(f, f.Grid, 1, "Grid_KeyPress")
                   Assert.Equal("000001", Ctl(Of TextBox)(Application.OpenForms.OfType(Of trnSaleBarcode)().Single(), "txtVoucherNo").Text)
                   ' A day that the month does not have is refused with a message.
                   f.txtToDate.Text = "31/04/2026"
                   f.cmdOk.PerformClick()
                   Assert.Contains("Enter correct date.", Ui.Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J68_KachhiReportsListTheBillsOfTheRangeAndOpenOne()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   ' This purchase lies in the range: 1000 × 90000 / 1000 + 500 = 90500.
                   KachhiBill("KACHHI PURCHASE", "RAM", "K1", Apr10, 1000, 90000, 500, 0)
                   ' This purchase lies after the range and must be left out.
                   KachhiBill("KACHHI PURCHASE", "RAM", "K2", Jun1, 200, 90000, 0, 0)
                   ' This sale has 10000 paid in cash, so its net is 47800 - 10000 = 37800.
                   KachhiBill("KACHHI SALE", "RAM", "S1", May5, 500, 95000, 300, 10000)
                   Dim f = Ui.Menu(Of rptKachhiReports)(Function(m) m.mnuKachhiPurchaseRep)
                   f.txtFromDate.Text = "01/04/2026"
                   f.txtToDate.Text = "31/05/2026"
                   f.cmdOk.PerformClick()
                   Assert.Equal(1, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' The columns are number, party, fine, metal value, labour, cash and net. The
                   ' metal value 90000 is the total less labour.
                   Assert.Equal("K1|RAM LAL|1000|90000|500|0|90500", String.Join("|", Enumerable.Range(1, 7).Select(Function(c) f.dgv(c, 0).Value)))
                   ' The sale report is the same form opened from another menu item.
                   Dim s = Ui.Menu(Of rptKachhiReports)(Function(m) m.mnuKachhiSaleRep)
                   s.txtFromDate.Text = "01/04/2026"
                   s.txtToDate.Text = "31/05/2026"
                   s.cmdOk.PerformClick()
                   ' The metal value is 500 × 95000 / 1000 = 47500, and the net is the total less
                   ' the cash.
                   Assert.Equal("S1|RAM LAL|500|47500|300|10000|37800", String.Join("|", Enumerable.Range(1, 7).Select(Function(c) s.dgv(c, 0).Value)))
                   ' A ten-character text that is no date is refused.
                   s.txtToDate.Text = "31/02/2026"
                   s.cmdOk.PerformClick()
                   Assert.Equal("Enter correct date.", Messages.Last())
                   ' The purchase report is still open, and Enter on its row opens that bill.
                   EnterOnRow(f, f.dgv, 0, "dgv_KeyPress")
                   ' Enter opens the bill in the kachhi purchase form.
                   Assert.Equal(FinYear & "RAMK1KACHHI PURCHASE", LedgerCno)
                   Assert.Equal("K1", Application.OpenForms.OfType(Of trnKachhiPurchaseWS)().Single().txtRefNo.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J69_KachhiPartyLedgerRunsSilverAndCashBalances()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   ' Sets the opening silver to 100 and the kachhi cash openings to zero, as there
                   ' is no parameter for them.
                   Session.Scalar("UPDATE Party_Mas SET Pr_SilverOpenK=100, Pr_OBalDrK=0, Pr_OBalCrK=0 WHERE Pr_Code='RAM'")
                   ' The sale adds 500 fine and 500 × 95000 / 1000 + 300 = 47800 in cash owed.
                   KachhiBill("KACHHI SALE", "RAM", "S1", Apr10, 500, 95000, 300, 0)
                   ' Cash received against the kachhi account, with no silver.
                   KachhiBill("CASH RECD KACHHI", "RAM", "R1", May5, 0, 0, 5000, 0)
                   ' This sale lies after the range and must not appear.
                   KachhiBill("KACHHI SALE", "RAM", "S2", Jun1, 10, 95000, 0, 0)
                   Dim f = Ui.Menu(Of rptKPLedger)(Function(m) m.mnuPartysLedgerKachhi)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   Press(f, "txtLcode_KeyPress")
                   Ctl(Of TextBox)(f, "txtFromDate").Text = "01/04/2026"
                   Ctl(Of TextBox)(f, "txtToDate").Text = "31/05/2026"
                   Ctl(Of Button)(f, "cmdOk").PerformClick()
                   Dim g = Ctl(Of DataGridView)(f, "Grid")
                   Dim row = Function(r As Integer) String.Join("|", Enumerable.Range(1, 8).Select(Function(c) Convert.ToString(g(c, r).Value)))
                   ' The last two columns run the silver balance and the cash balance, starting
                   ' from 100 and 0.
                   Assert.Equal("|OPENING BALANCE|||||100|0", row(0))
                   ' The silver balance becomes 100 + 500 = 600 and the cash balance 47800.
                   Assert.Equal("S1|SALE INVOICE|500|47800|||600|47800", row(1))
                   ' The cash received takes 5000 off: 47800 - 5000 = 42800. The silver stays at
                   ' 600.
                   Assert.Equal("R1|CASH REVCEIVED|||0|5000|600|42800", row(2))
                   ' The opening and the two vouchers in the range give three rows.
                   Assert.Equal(3, g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J70_ProfitFineSilverWiseRunsTheFineSilverBalanceOfKachhiBills()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   ' The purchase brings 1000 fine into the balance on the first day of the range.
                   KachhiBill("KACHHI PURCHASE", "RAM", "K1", Apr10, 1000, 90000, 500, 0)
                   ' A fractional fine weight checks that 300.5 passes through without rounding.
                   KachhiBill("KACHHI SALE", "RAM", "S1", May5, 300.5, 95000, 300, 0)
                   ' This sale lies after the range.
                   KachhiBill("KACHHI SALE", "RAM", "S2", Jun1, 10, 95000, 0, 0)
                   Dim f = Ui.Menu(Of rptProfitFineSilverWise)(Function(m) m.mnuProfitFineSilverWise)
                   Ctl(Of TextBox)(f, "txtFromDate").Text = "10/04/2026"
                   Ctl(Of TextBox)(f, "txtToDate").Text = "05/05/2026"
                   Ctl(Of Button)(f, "cmdOk").PerformClick()
                   Dim g = Ctl(Of DataGridView)(f, "dgv")
                   Assert.StartsWith("10/04/2026|K1|RAM LAL|1000||1000", Cells(g, 0))
                   ' The sale's 300.5 goes in the issue column, leaving 1000 - 300.5 = 699.5.
                   Assert.StartsWith("05/05/2026|S1|RAM LAL||300.5|699.5", Cells(g, 1))
                   ' The totals row has "Total" in the party column, with 1000 received and 300.5
                   ' issued.
                   Assert.StartsWith("||Total|1000|300.5|", Cells(g, 2))
                   Ctl(Of Button)(f, "btxExcel").PerformClick()
                   ' The sale row is the third row of the exported sheet and keeps the figures
                   ' unformatted.
                   Assert.Contains("|S1|RAM LAL||300.5|699.5", ShownSheet()(2))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J67_ApprovalGoodsReportShowsEachPartysIssuesAndReceiptsAndOpensThem()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("APP", "APPROVAL PARTY")
                   ' Moves the party to group '777' before any bill is written; the rows below are
                   ' expected with it.
                   Session.Scalar("UPDATE Party_Mas SET Grp_Code='777' WHERE Pr_Code='APP'")
                   AddItem("RING", "GOLD RING")
                   ' Bill counts SAMPLE ISSUE as an issue, so its 10 g goes to the issue columns.
                   Bill("SAMPLE ISSUE", "APP", "A1", Apr10, "RING", 1, 10, 5000)
                   ' SAMPLE RECEIVE is written on the receipt side with 4 g.
                   Bill("SAMPLE RECEIVE", "APP", "R1", May5, "RING", 1, 4, 2000)
                   ' This issue lies after the range and must not be listed.
                   Bill("SAMPLE ISSUE", "APP", "A2", Jun1, "RING", 1, 3, 1500)
                   Dim f = Ui.Menu(Of rptSampleReports)(Function(m) m.mnuApprovalReports)
                   f.txtFromDate.Text = "10/04/2026"
                   f.txtToDate.Text = "05/05/2026"
                   f.cmdOk.PerformClick()
                   Dim row = Function(r As Integer) String.Join("|", Enumerable.Range(0, 8).Select(Function(c) Convert.ToString(f.dgv(c, r).Value)))
                   ' The columns are date, number, party, weight issued, weight received, two zero
                   ' columns and the amount.
                   Assert.Equal("10/04/2026|A1|APPROVAL PARTY|10|0|0|0|5000", row(0))
                   Assert.Equal("05/05/2026|R1|APPROVAL PARTY|0|4|0|0|2000", row(1))
                   Assert.DoesNotContain(f.dgv.Rows.Cast(Of DataGridViewRow), Function(r) Convert.ToString(r.Cells(1).Value) = "A2")
                   ' The grand balance closes the list, issued 10 less received 4.
                   Dim last = f.dgv.Rows.Cast(Of DataGridViewRow).Last(Function(r) Not r.IsNewRow).Index
                   Assert.Equal("Balance Gold|6", f.dgv(3, last).Value & "|" & f.dgv(4, last).Value)
                   ' Row 0 is the issue A1, which opens in the sample issue form.
                   EnterOnRow(f, f.dgv, 0, "Grid_KeyPress")
                   Assert.Equal("A1", Ctl(Of TextBox)(Application.OpenForms.OfType(Of trnSampleIssue)().Single(), "txtVoucherNo").Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub LedgerBalanceRunsAcrossSidesTakesBothDateEdgesAndRefusesAMissingPartyOrDate()
        Ui.Run(Sub()
                   Session.Start()
                   ' Both sides in the master: only the debit side is taken.
                   AddParty("RAM", "RAM LAL", obalDr:=300, obalCr:=200)
                   ' This party has a credit opening and no vouchers at all.
                   AddParty("NIL", "NO ENTRIES", obalCr:=50)
                   ' This receipt falls the day before the range, so it only changes the opening.
                   CashVoucher("CASH RECEIVED", "RAM", "000001", Apr10.AddDays(-1), 100)
                   CashVoucher("CASH RECEIVED", "RAM", "000002", Apr10, 500)
                   CashVoucher("CASH PAYMENT", "RAM", "000001", May5, 300)
                   ' This payment falls the day after the range. It changes only the opening of a
                   ' later range.
                   CashVoucher("CASH PAYMENT", "RAM", "000002", May5.AddDays(1), 1000)
                   Dim f = Ui.Menu(Of RptPartyLedger)(Function(m) m.mnuLedger)
                   ' OK with no party chosen is refused with a message.
                   f.cmdOk.PerformClick()
                   Assert.Contains("Select Party", Ui.Messages)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   ' A two-digit year is refused.
                   f.txtFromDate.Text = "10/04/26"
                   f.cmdOk.PerformClick()
                   Assert.Contains("Enter correct date.", Ui.Messages)
                   ' From here the range covers exactly the days of the receipt and the first
                   ' payment.
                   f.txtFromDate.Text = "10/04/2026"
                   f.txtToDate.Text = "05/05/2026"
                   f.cmdOk.PerformClick()
                   ' Column 5 holds the balance and column 6 its side.
                   Dim bal = Function(r As Integer) f.Grid(5, r).Value & " " & f.Grid(6, r).Value
                   ' 300 Dr less the 100 received the day before the range.
                   Assert.Equal("200 DR", bal(0))
                   ' Received 500 on the first day: the side turns to CR; paid 300 on the last day: nothing left, shown CR.
                   Assert.Equal("300.00 CR", bal(1))
                   Assert.Equal("0.00 CR", bal(2))
                   ' The totals row sums only the range: 300 paid on the debit side and 500
                   ' received on the credit side.
                   Assert.Equal("300.00|500.00", f.Grid(3, 3).Value & "|" & f.Grid(4, 3).Value)
                   ' The grid has four rows: the opening, two vouchers and the totals.
                   Assert.Equal(4, f.Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' A range with no entries shows the opening alone, with no totals row.
                   f.txtFromDate.Text = "01/01/2027"
                   f.txtToDate.Text = "31/01/2027"
                   f.cmdOk.PerformClick()
                   ' Every voucher is before this range, so the opening is 300 - 100 - 500 + 300 +
                   ' 1000 = 1000 DR.
                   Assert.Equal("1000 DR", bal(0))
                   ' With no entries in the range, the grid holds only the opening row.
                   Assert.Equal(1, f.Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' A party with no entries: its master opening.
                   Ctl(Of TextBox)(f, "txtLcode").Text = "NIL"
                   ' The code is changed without pressing Enter, and the later range is kept.
                   f.cmdOk.PerformClick()
                   ' With no entries, the opening is taken from the master's 50 on the credit
                   ' side.
                   Assert.Equal("50 CR", bal(0))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J66_EachBillWiseReceiptGetsItsOwnVoucherNumber()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("RING", "GOLD RING")
                   Bill("SALE INVOICE", "CS", "000001", Apr10, "RING", 1, 10, 5000, phone:="9800000001")
                   Bill("SALE INVOICE", "CS", "000002", May5, "RING", 1, 4, 3000, phone:="9800000001")
                   Dim f = Ui.Menu(Of rptSaleSearchWithPhoneNo)(Function(m) m.mnuCustomerWiseSale)
                   Ctl(Of TextBox)(f, "txtNo").Text = "98000"
                   Ctl(Of ComboBox)(f, "cmbNoType").Text = "PHONE NO"
                   Ctl(Of Button)(f, "cmdOk").PerformClick()
                   Dim g = Ctl(Of DataGridView)(f, "dgv")
                   ' Pays 3500 against the first bill and 800 against the second, each in its own
                   ' receipt form.
                   For Each x In {Tuple.Create(0, "3500"), Tuple.Create(1, "800")}
                       g.CurrentCell = g(0, x.Item1)
                       ' Column 12 is the row's button column, and the row matches the current
                       ' cell just set.
                       f.GetType().GetMethod("dgv_CellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {g, New DataGridViewCellEventArgs(12, x.Item1)})
                       Ui.Pump()
                       ' Last picks the receipt form opened in this pass, in case an earlier one
                       ' is still open.
                       Dim w = Application.OpenForms.OfType(Of trnBillWiseCashRecd)().Last()
                       Ctl(Of TextBox)(w, "txtCash").Text = x.Item2
                       Ctl(Of Button)(w, "cmdSave").PerformClick()
                   Next
                   ' For each receipt, its head row is read along with a count of the Ledger_Trn
                   ' rows that share its key.
                   Dim t = Session.Rows("SELECT VchrNo, Cn_Net, (SELECT Count(*) FROM Ledger_Trn l WHERE l.Cno=c.Cno) FROM Consolidate_Trn c WHERE Cno LIKE '%PAYOUT' ORDER BY VchrNo")
                   ' Each receipt has its own bill number and amount, and each has exactly two
                   ' ledger rows.
                   Assert.Equal("000001:3500:2|000002:800:2", String.Join("|", t.Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ":" & r(2))))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J69_KachhiPartyLedgerTakesPurchasesOffAndAddsCashPayments()
        Ui.Run(Sub()
                   Session.Start()
                   AddParty("RAM", "RAM LAL")
                   ' The opening is 1000 silver and 50000 cash owed, with no credit opening.
                   Session.Scalar("UPDATE Party_Mas SET Pr_SilverOpenK=1000, Pr_OBalDrK=50000, Pr_OBalCrK=0 WHERE Pr_Code='RAM'")
                   ' The purchase has 200 fine at 90000, worth 200 × 90000 / 1000 = 18000.
                   KachhiBill("KACHHI PURCHASE", "RAM", "K1", May5, 200, 90000, 0, 0)
                   ' This voucher has no silver; its 1000 is passed as labour and becomes the
                   ' amount paid.
                   KachhiBill("CASH PAY KACHHI", "RAM", "P1", May5, 0, 0, 1000, 0)
                   Dim f = Ui.Menu(Of rptKPLedger)(Function(m) m.mnuPartysLedgerKachhi)
                   Ctl(Of TextBox)(f, "txtLcode").Text = "RAM"
                   Press(f, "txtLcode_KeyPress")
                   Ctl(Of TextBox)(f, "txtFromDate").Text = "01/04/2026"
                   Ctl(Of TextBox)(f, "txtToDate").Text = "31/05/2026"
                   Ctl(Of Button)(f, "cmdOk").PerformClick()
                   Dim g = Ctl(Of DataGridView)(f, "Grid")
                   Dim row = Function(r As Integer) String.Join("|", Enumerable.Range(1, 8).Select(Function(c) Convert.ToString(g(c, r).Value)))
                   ' The purchase takes 200 fine and 18000 off: 1000 - 200 = 800 silver and 50000
                   ' - 18000 = 32000 cash.
                   Assert.Equal("K1|PURCHASE INVOICE|||200|18000|800|32000", row(1))
                   ' The cash payment adds back 1000: 32000 + 1000 = 33000. The silver stays at
                   ' 800.
                   Assert.Equal("P1|CASH PAYMENT|0|1000|||800|33000", row(2))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J62_ClosingStockShowsAnItemWithNoVouchersWithoutAMessage()
        Ui.Run(Sub()
                   Session.Start()
                   ' The item has no Item_Trn rows at all.
                   AddItem("CHAIN", "GOLD CHAIN")
                   Dim f = Ui.Menu(Of rptStockAsOnDate)(Function(m) m.mnuStock)
                   f.txtToDate.Text = "05/05/2026"
                   Press(f, "txtToDate_KeyPress")
                   f.rbtAll.Checked = True
                   f.cmdOk.PerformClick()
                   ' No message box may appear for an item with nothing to count.
                   Assert.Empty(Ui.Messages)
                   ' The item is still listed, with every quantity and weight at zero.
                   Assert.Equal("GOLD CHAIN|GMS|0.00|0.00|0.00|0.000|0.000|0.000|0.000|0.000|0.000", Cells(f.dgv, 0))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>Jobs printed through CUPS so far.</summary>
    Friend Shared Function PdfCount() As Integer
        ' Asks the print system for every job, finished or not, so the count only grows as jobs
        ' are added.
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        p.Start()
        Dim s As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Each non-empty output line is one job, so the count before and after a print shows
        ' whether a new job was queued.
        Return s.Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function
End Class
