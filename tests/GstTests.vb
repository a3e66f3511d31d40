Imports System.IO
Imports ClosedXML.Excel

''' <summary>
''' GST reports (Reports > GST REPORTS): GSTR-1, GSTR-2, GSTR-3B, voucher-wise GST, HSN purchase and
''' income/expense GST, on vouchers written as the program's save code writes them.
''' </summary>
Public Class GstTests

    ''' <summary>
    ''' Runs one parameterised statement against the program's own connection, opening it first if
    ''' it is closed. OleDb parameters are positional, so the values must come in the same order as
    ''' the "?" marks.
    ''' </summary>
    Private Shared Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim cmd = Session.Db("OleDbCommand", sql, CurrConn)
        For Each v In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>Parties: registered in the shop's state, registered elsewhere, unregistered elsewhere.</summary>
    Private Shared Sub Parties()
        ' Each row is code, name, city code, city name and GSTIN. P3 has no GSTIN, which makes it
        ' the unregistered buyer.
        For Each p In {({"P1", "RAJ TRADERS", "2", "JODHPUR", "08BBBBB1111B1Z1"}),
                       ({"P2", "DELHI GEMS", "3", "NEW DELHI", "07CCCCC2222C1Z2"}),
                       ({"P3", "MUMBAI BUYER", "4", "MUMBAI", Nothing})}
            ' Nothing becomes DBNull, so P3's GSTIN column is stored empty rather than as a
            ' string.
            Exec("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,City_Code,City_Name,Pr_GstNo) VALUES (?,?,'005','001',?,?,?)",
                 p(0), p(1), p(2), p(3), If(p(4), CObj(DBNull.Value)))
        Next
    End Sub

    ''' <summary>A 3% sale or purchase invoice of one line as trnSaleBarcode / trnPurchase save it.</summary>
    Private Shared Sub Invoice(ByVal vType As String, ByVal vno As String, ByVal dt As String, ByVal party As String,
                               ByVal lc As String, ByVal taxable As Double, ByVal hsn As String)
        ' Tax is 3 % rounded to paise; for example, 10000 gives 300.
        Dim tax As Double = Math.Round(taxable * 3 / 100, 2)
        Dim sale As Boolean = vType = "SALE INVOICE"
        ' Sales are keyed by company, counter "CS" and the JWSALE suffix; purchases are keyed by
        ' party, number and voucher type, so the two never collide.
        Dim cno As String = If(sale, FinYear & CompCode & "CS" & vno & "JWSALE", FinYear & party & vno & vType)
        ' A central ("C") invoice puts the whole tax into IGST, and a local ("L") one splits it
        ' evenly into SGST and CGST: for example, 300 becomes 150 and 150. Any other code leaves
        ' both at 0.
        Dim ig As Double = If(lc = "C", tax, 0), half As Double = If(lc = "L", Math.Round(tax / 2, 2), 0)
        ' Sales get bill suffix and series "JW" (shown as JW000001 in the Excel return) and form
        ' "#GST-S"; purchases get "GP3" plus their local/central code. The taxable amount is
        ' copied into the IGST or the SGST/CGST taxable columns according to Cn_LC, and also into
        ' the 3 % bucket.
        Exec("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Net,Cn_Canc,COMPANY_CODE,Bill_Sufix,Bill_Series,Cn_LC,Cn_Form," &
             "Cn_IgstAmt,Cn_SgstAmt,Cn_CgstAmt,CN_IGSTTaxableAmt,CN_SGSTTaxableAmt,CN_CGSTTaxableAmt,Taxable3,Tax3) VALUES (?,?,?,?,?,?,?,?,?,'N','001',?,?,?,?,?,?,?,?,?,?,?,?)",
             cno, dt, vType, vno, dt, FinYear, party, taxable, taxable + tax, If(sale, "JW", CObj(DBNull.Value)), If(sale, "JW", CObj(DBNull.Value)), lc,
             If(sale, "#GST-S", "GP3" & lc), ig, half, half, If(lc = "C", taxable, 0), If(lc = "L", taxable, 0), If(lc = "L", taxable, 0), taxable, tax)
        ' Only sales get a Cash_Trn row, which carries the party code as its name.
        If sale Then Exec("INSERT INTO Cash_Trn (Cno,FIN_YR,VchrNo,VchrDt,NAME) VALUES (?,?,?,?,?)", cno, FinYear, vno, dt, party)
        ' One line of 1 piece and 10 g, issued for a sale or received for a purchase, at taxable /
        ' 10 per gram. The rates are always 3 / 1.5 / 1.5, whatever the local/central code.
        Exec("INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_QIss,Tr_QRec,Tr_WIss,Tr_WRec,Tr_TrdCp,Tr_Igst,Tr_Sgst,Tr_Cgst,Tr_TaxableAmt,Tr_TaxAmt,Tr_HsnCode,SlNo) " &
             "VALUES ('001',?,?,?,?,?,?,'1',?,?,?,?,?,3,1.5,1.5,?,?,?,1)",
             cno, dt, vType, party, vno, dt, If(sale, 1, 0), If(sale, 0, 1), If(sale, 10, 0), If(sale, 0, 10), taxable / 10, taxable, tax, hsn)
    End Sub

    ''' <summary>Sales: B2B local, B2B central, B2CL (unregistered, inter-state, over 2.5 lakh), B2CS local and central, one in May.</summary>
    Private Shared Sub Sales()
        ' The five April sales add up to a taxable 336000, IGST 600 + 9000 + 30 = 9630 and CGST =
        ' SGST = 150 + 75 = 225, with a net of 346080. The 2 May sale falls outside every April
        ' report.
        Invoice("SALE INVOICE", "000001", "4/10/2026", "P1", "L", 10000, "7113")
        Invoice("SALE INVOICE", "000002", "4/12/2026", "P2", "C", 20000, "7113")
        Invoice("SALE INVOICE", "000003", "4/15/2026", "P3", "C", 300000, "7113")
        Invoice("SALE INVOICE", "000004", "4/18/2026", "CS", "L", 5000, "7113")
        Invoice("SALE INVOICE", "000005", "4/20/2026", "P3", "C", 1000, "7113")
        Invoice("SALE INVOICE", "000006", "5/2/2026", "P1", "L", 7000, "7113")
    End Sub

    Private Shared Sub Purchases()
        ' The local purchase of 8000 carries 240 of tax (120 + 120), and the central purchase of
        ' 12000 carries IGST 360.
        Invoice("PURCHASE INVOICE", "P-1", "4/11/2026", "P1", "L", 8000, "7108")
        Invoice("PURCHASE INVOICE", "P-2", "4/13/2026", "P2", "C", 12000, "7108")
    End Sub

    ''' <summary>A credit or debit note as trnVouchers saves it (an amount, no tax lines).</summary>
    Private Shared Sub Note(ByVal vType As String, ByVal vno As String, ByVal party As String, ByVal amount As Double)
        ' The note date is fixed at 25 April, and its key is built from number, party, the date
        ' digits and CRN or DRN. It has no tax columns, so reports show only its amount.
        Exec("INSERT INTO Consolidate_Trn (Company_Code,Cno,CDt,Fin_Yr,VType,VchrNo,VchrDt,Cn_Net,Pr_Code,Cn_Form,Cn_Narr) VALUES ('001',?,'4/25/2026',?,?,?,'4/25/2026',?,?,'SALES','-')",
             vno & party & "250426VOURCHERS_" & If(vType = "CREDIT NOTE", "CRN", "DRN"), FinYear, vType, vno, amount, party)
    End Sub

    ''' <summary>An income (sale) or expense (purchase) invoice of one 18% line as trnSaleIncomeExps saves it.</summary>
    Private Shared Sub InEx(ByVal income As Boolean, ByVal vno As String, ByVal party As String, ByVal lc As String, ByVal ledger As String, ByVal amount As Double)
        ' 18 % is rounded to paise, but the local halves are not rounded again; for example, 2000
        ' gives 360, split 180 and 180.
        Dim tax As Double = Math.Round(amount * 18 / 100, 2), half As Double = If(lc = "L", tax / 2, 0)
        Dim vType As String = If(income, "SALE INVOICE", "PURCHASE INVOICE"), inv As String = If(income, "INC", "EXP")
        Dim cno As String = FinYear & CompCode & party & vno & "INEX"
        Exec("INSERT INTO Consolidate_Trn (COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_NET,CN_CANC,Cn_IgstAmt,Cn_SgstAmt,Cn_CgstAmt,CN_IGSTTaxableAmt,CN_SGSTTaxableAmt,CN_CGSTTaxableAmt," &
             "Invoice_Type,Bill_Type,Bill_Series,Cn_LC,Cn_Gross,Cn_Tax) VALUES ('001',?,'4/22/2026',?,?,?,?,'4/22/2026',?,'N',?,?,?,?,?,?,?,'INEX',?,?,?,?)",
             cno, FinYear, vType, party, vno, amount + tax, If(lc = "C", tax, 0), half, half, If(lc = "C", amount, 0), If(lc = "L", amount, 0), If(lc = "L", amount, 0), inv, inv, lc, amount, tax)
        ' The ledger code goes into Itm_Code and the amount into Tr_TrdCp and Tr_TaxableAmt, under
        ' SAC 9983. It is one issued unit for income and one received unit for expense.
        Exec("INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,VTYPE,PR_CODE,VCHRNO,VCHRDT,Itm_Code,Tr_TrdCp,Tr_HsnCode,Tr_Nrr,SlNo,Tr_Igst,Tr_Qiss,Tr_Qrec,Tr_Sp,Tr_TaxableAmt,Tr_TaxAmt,Tr_Canc,Tr_Dis,Invoice_Type) " &
             "VALUES ('001',?,'4/22/2026',?,?,?,'4/22/2026',?,?,'9983','-',0,18,?,?,?,?,?,'N',0,?)",
             cno, vType, party, vno, ledger, amount, If(income, 1, 0), If(income, 0, 1), amount, amount, tax, inv)
    End Sub

    ''' <summary>
    ''' A sale of 22 carat gold lines (net weights in grams, at 7500 a gram and 500 a gram making, so
    ''' 8000 taxable a gram) dated 20 April 2026, saved on Retail Shop > Sale, to a party or, with a
    ''' name, to a cash customer. The item (HSN 7113) is picked from the item help.
    ''' </summary>
    Private Shared Sub ScreenSale(ByVal party As String, ByVal name As String, ByVal ParamArray wts() As String)
        ' The gold item is inserted only once per session, so ScreenSale can be called several
        ' times in one test.
        If Session.Scalar("SELECT Count(*) FROM Item_Mas WHERE Itm_Code='G001'") = 0 Then
            ' It is given 1000 g of stock and HSN 7113, so screen sales have weight to draw on and
            ' land in the 7113 HSN row.
            Exec("INSERT INTO Item_Mas (Company_code,Itm_Code,Itm_Name,Itm_Pack,Itm_IGST,Itm_Mrp,Itm_BarCode,Opr_Dt,Itm_SearchName,Cat_Code,Div_Code,Itm_HSNCode,Metal_Name,Itm_WBal,Itm_PureWt,Itm_QBal,Itm_GemBal) " &
                 "VALUES ('001','G001','GOLD RING','GMS',3,0,'','4/1/2026','GOLD RING','1','1','7113','GOLD',1000,1000,0,0)")
        End If
        Dim f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
        f.dtpVoucherDate.Value = New Date(2026, 4, 20)
        f.txtPCode.Text = party
        ' The party code's key-press handler loads the party; a cash customer's name is typed only
        ' after that.
        RetailTests.Hit(f, "txtPCode_KeyPress")
        If name <> "" Then f.txtPName.Text = name
        For Each wt In wts
            ' At 8000 taxable a gram, 10 g gives 80000 and 3 % tax of 2400, which is 1200 + 1200
            ' when local and 82400 in all.
            RetailTests.SaleLine(f, wt, "7500")
        Next
        f.cmdSave.PerformClick()
        Ui.CloseAll()
    End Sub

    ''' <summary>Opens a report from its menu item, puts in April 2026 and presses OK.</summary>
    Private Shared Function Report(Of T As Form)(ByVal item As Func(Of MainForm, ToolStripItem), Optional ByVal setup As Action(Of T) = Nothing) As T
        Dim f As T = Ui.Menu(Of T)(item)
        ' Find with True searches nested containers too, so the date boxes are found wherever they
        ' sit on the form. The dates are entered day first.
        f.Controls.Find("txtFromDate", True)(0).Text = "01/04/2026"
        f.Controls.Find("txtToDate", True)(0).Text = "30/04/2026"
        If setup IsNot Nothing Then setup(f)
        CType(f.Controls.Find("cmdOk", True)(0), Button).PerformClick()
        ' Lets the messages queued by OK run before the caller reads the grid or the files.
        Ui.Pump()
        Return f
    End Function

    ''' <summary>The cells of one grid row, joined by "|".</summary>
    Private Shared Function GridRow(ByVal g As DataGridView, ByVal r As Integer, ByVal cols As Integer) As String
        ' Empty cells become "", so a row of N columns always joins to N fields.
        Return String.Join("|", Enumerable.Range(0, cols).Select(Function(c) If(g(c, r).Value, "").ToString()))
    End Function

    ''' <summary>The cells of one sheet row, joined by "|".</summary>
    Private Shared Function RowText(ByVal ws As IXLWorksheet, ByVal r As Integer, ByVal n As Integer) As String
        ' ClosedXML numbers columns from 1, so columns 1 to n are read.
        Return String.Join("|", Enumerable.Range(1, n).Select(Function(c) ws.Cell(r, c).Value.ToString()))
    End Function

    Private Shared Function Exported(ByVal name As String) As String
        ' Every export checked here lands in the ExportedFile folder under the program's start-up
        ' path.
        Return Path.Combine(Application.StartupPath, "ExportedFile", name)
    End Function

    ''' <summary>Runs GSTR-1 for April 2026 with every section ticked, in Excel or CSV mode.</summary>
    Private Shared Sub Gstr1(ByVal excel As Boolean)
        Report(Of frmGSTR1_N)(Function(m) m.mnuGSTRNew, Sub(f)
                                                             ' Both radio buttons are set, so the chosen mode
                                                             ' wins whatever the form had selected before.
                                                             f.rbtExcel.Checked = excel
                                                             f.rbtCSV.Checked = Not excel
                                                         End Sub)
    End Sub

    <Fact>
    Public Sub J78_Gstr1ExcelFillsTheTemplateCopySheetBySheet()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Gstr1(True)
                   Assert.Contains("GSTR 1 Files Created ! You can find the file " & ApplPath & "ExportedFile\DEMO JEWELLERS_GSTR 1_01042026_30042026.xlsx", Ui.Messages)
                   Using wb As New XLWorkbook(Exported("DEMO JEWELLERS_GSTR 1_01042026_30042026.xlsx"))
                       Dim b2b = wb.Worksheet("b2b")
                       ' Row 5 is the first data row under the template's headings. Place of
                       ' supply comes from the party city's state, and the value is 10000 + 300.
                       Assert.Equal("08BBBBB1111B1Z1|RAJ TRADERS|JW000001|4/10/2026 12:00:00 AM|10300|08-RAJASTHAN|N||Regular B2B||3|10000|0", RowText(b2b, 5, 13))
                       Assert.Equal("07CCCCC2222C1Z2|DELHI GEMS|JW000002|4/12/2026 12:00:00 AM|20600|07-DELHI|N||Regular B2B||3|20000|0", RowText(b2b, 6, 13))
                       ' Only P1 and P2 have a GSTIN, so the cash sale and P3's invoices stay out
                       ' of B2B.
                       Assert.True(b2b.Cell(7, 1).IsEmpty())
                       Dim b2cl = wb.Worksheet("b2cl")
                       ' Invoice 000003 goes to an unregistered buyer in another state and is over
                       ' 2.5 lakh, so it is the one B2CL entry; the Excel sheet shows its number
                       ' as 3.
                       Assert.Equal("3|4/15/2026 12:00:00 AM|309000|27-MAHARASHTRA||3|300000|0|", RowText(b2cl, 5, 9))
                       Assert.True(b2cl.Cell(6, 1).IsEmpty())
                       Dim b2cs = wb.Worksheet("b2cs")
                       ' B2CS has one line per state: Maharashtra 1000 from invoice 000005 and
                       ' Rajasthan 5000 from the local cash sale 000004.
                       Assert.Equal("OE|27-MAHARASHTRA||3|1000|0|", RowText(b2cs, 5, 7))
                       Assert.Equal("OE|08-RAJASTHAN||3|5000|0|", RowText(b2cs, 6, 7))
                       Assert.True(b2cs.Cell(7, 1).IsEmpty())
                       Assert.Equal("Intra-State supplies to unregistered persons|0", RowText(wb.Worksheet("exemp"), 8, 2))
                       ' The April invoices run from 1 to 5: five issued and none cancelled.
                       Assert.Equal("Invoices for outward supply|1|5|5|0", RowText(wb.Worksheet("docs"), 5, 5))
                       For Each n In {"cdnr", "cdnur", "exp", "hsn"}
                           Assert.True(wb.Worksheet(n).Cell(5, 1).IsEmpty(), n)
                       Next
                   End Using
                   ' A sale return converted into the return: every rate row carries the note's own number and date.
                   Exec("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,Cn_Canc,Company_Code,Bill_Series,Cn_ClConv,Cn_LC,CN_AgnstInv,CN_AgnstInvDt) " &
                        "VALUES ('CN21','4/25/2026','CREDIT NOTE','000021','4/25/2026',?,'P1',1030,'N','001','SR','Y','L','JW000001','4/10/2026')", FinYear)
                   ' The converted return has one 3 % line of 1000 taxable and 30 tax against
                   ' invoice JW000001.
                   Exec("INSERT INTO Item_Trn (Company_Code,Cno,VType,VchrNo,VchrDt,Itm_Code,Tr_Igst,Tr_TaxableAmt,Tr_TaxAmt,Tr_Canc) VALUES ('001','CN21','CREDIT NOTE','000021','4/25/2026','1',3,1000,30,'N')")
                   Gstr1(True)
                   Using wb As New XLWorkbook(Exported("DEMO JEWELLERS_GSTR 1_01042026_30042026.xlsx"))
                       ' The note appears in cdnr under its own number 21 and date, with document
                       ' type C.
                       Assert.Equal("08BBBBB1111B1Z1|RAJ TRADERS|21|4/25/2026 12:00:00 AM|C", RowText(wb.Worksheet("cdnr"), 5, 5))
                   End Using
                   ' A date that does not exist is asked for again.
                   Report(Of frmGSTR1_N)(Function(m) m.mnuGSTRNew, Sub(f) f.txtToDate.Text = "31/04/2026")
                   Assert.Contains("Please Enter the Correct Date.", Ui.Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J78_Gstr1CsvWritesOneFilePerSection()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Gstr1(False)
                   ' Reads every line of the CSV of one section; the header is skipped by the
                   ' asserts where needed.
                   Dim csv = Function(n As String) File.ReadAllLines(Exported("DEMO JEWELLERS_01042026_30042026_GSTR1_" & n & ".csv"))
                   ' Unlike the Excel sheet, the CSV writes the invoice number without the JW
                   ' series and dates as dd-MMM-yyyy, and puts a leading space before amounts.
                   Assert.Equal({"08BBBBB1111B1Z1,RAJ TRADERS,000001,10-Apr-2026, 10300,08-RAJASTHAN,N,,Regular B2B,,3, 10000,0",
                                 "07CCCCC2222C1Z2,DELHI GEMS,000002,12-Apr-2026, 20600,07-DELHI,N,,Regular B2B,,3, 20000,0"}, csv("B2B").Skip(1))
                   Assert.Equal({"000003,15-Apr-2026, 309000,27-MAHARASHTRA,,3, 300000,0,"}, csv("B2CL").Skip(1))
                   Assert.Equal({"OE,27-MAHARASHTRA,,3, 1000,0,", "OE,08-RAJASTHAN,,3, 5000,0,"}, csv("B2CS").Skip(1))
                   ' The second line gives the first and last numbers (000001 to 000005), the
                   ' count 5 and none cancelled.
                   Assert.Equal("Invoices for outward supply,000001,000005,27-MAHARASHTRA,5,0", csv("Docs")(1))
                   ' The exempt file always has its fixed lines even with no exempt supplies: five
                   ' here.
                   Assert.Equal(5, csv("EXEMP").Length)
                   For Each n In {"CDNR", "CDNUR", "Exp", "HSN"}
                       ' With nothing to report, each of these files holds only its header line.
                       Assert.Single(csv(n))
                   Next
                   ' A name holding a comma stays in its own field.
                   Exec("UPDATE Party_Mas SET Pr_Name='DELHI GEMS, KAROL BAGH' WHERE Pr_Code='P2'")
                   Gstr1(False)
                   ' Line index 2 is DELHI GEMS's row after the header and RAJ TRADERS's row; its
                   ' comma-holding name is quoted.
                   Assert.Equal("07CCCCC2222C1Z2,""DELHI GEMS, KAROL BAGH"",000002,12-Apr-2026, 20600,07-DELHI,N,,Regular B2B,,3, 20000,0", csv("B2B")(2))
                   ' A sale return converted into the return: its line fills the header's columns, the note's own number and date included.
                   Exec("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,Cn_Canc,Company_Code,Bill_Series,Cn_ClConv,Cn_LC,CN_AgnstInv,CN_AgnstInvDt) " &
                        "VALUES ('CN21','4/25/2026','CREDIT NOTE','000021','4/25/2026',?,'P1',1030,'N','001','SR','Y','L','JW000001','4/10/2026')", FinYear)
                   Exec("INSERT INTO Item_Trn (Company_Code,Cno,VType,VchrNo,VchrDt,Itm_Code,Tr_Igst,Tr_TaxableAmt,Tr_TaxAmt,Tr_Canc) VALUES ('001','CN21','CREDIT NOTE','000021','4/25/2026','1',3,1000,30,'N')")
                   Gstr1(False)
                   ' The whole file is the header plus one row. The original invoice shows as GST
                   ' + JW000001, the value is 1030 and the taxable 1000 at 3 %, and it is marked
                   ' not pre-GST.
                   Assert.Equal({"GSTIN/UIN of Recipient,Invoice/Advance Receipt Number,Invoice/Advance Receipt date,Note/Refunt Voucher Number,Note/Refunt Voucher date,Document Type,Reason for issuing document,Place of Supply,Note/Refunt Voucher Value,Rate,Taxable Value,Cess Amount,Pre GST",
                                 "08BBBBB1111B1Z1,GSTJW000001,10-Apr-2026,000021,25-Apr-2026,C,,08-RAJASTHAN, 1030,3, 1000,,N"}, csv("CDNR"))
                   ' A state name holding a comma stays in the place-of-supply field.
                   Exec("UPDATE City_Mas SET State_Name='RAJASTHAN, WEST' WHERE City_Code='2'")
                   Gstr1(False)
                   ' The changed state name of city 2 shows up here, so place of supply is read
                   ' from City_Mas when the report runs.
                   Assert.Equal("08BBBBB1111B1Z1,GSTJW000001,10-Apr-2026,000021,25-Apr-2026,C,,""08-RAJASTHAN, WEST"", 1030,3, 1000,,N", csv("CDNR")(1))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J79_Gstr2DetailListsRegisteredPurchasesWithTheirTax()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Purchases()
                   Sales()
                   Dim f = Report(Of frmGSTR2Detail)(Function(m) m.mnuDetailGSTR3B)
                   ' Only the two purchases appear; the sales run in the same session are left
                   ' out, and the blank new-row is not counted.
                   Assert.Equal(2, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' The first 22 characters are cut off before comparing. The central purchase
                   ' shows 12360 in all, IGST taxable 12000 and IGST 360; the local purchase puts
                   ' 8000 under SGST/CGST with 120 each.
                   Assert.Equal("|P-2|DELHI GEMS|07CCCCC2222C1Z2|12360|12000|360|0|0|0", GridRow(f.dgv, 0, 11).Substring(22))
                   Assert.Equal("|P-1|RAJ TRADERS|08BBBBB1111B1Z1|8240|0|0|8000|120|120", GridRow(f.dgv, 1, 11).Substring(22))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J80_Gstr2SummaryTotalsPurchasesPerParty()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Purchases()
                   ' A second central purchase from P2 of 1000 (tax 30) makes the summary add two
                   ' invoices for one party.
                   Invoice("PURCHASE INVOICE", "P-3", "4/14/2026", "P2", "C", 1000, "7108")
                   Dim f = Report(Of frmGSTR2)(Function(m) m.mnuSummaryGSTR3B)
                   ' For DELHI GEMS: 12360 + 1030 = 13390, taxable 13000, IGST 390, from 2
                   ' invoices.
                   Assert.Equal("DELHI GEMS|07CCCCC2222C1Z2|2|13390|13000|390|0|0|0|P2", GridRow(f.dgv, 0, 10))
                   Assert.Equal("RAJ TRADERS|08BBBBB1111B1Z1|1|8240|0|0|8000|120|120|P1", GridRow(f.dgv, 1, 10))
                   Assert.Equal(2, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J81_Gstr3BComputesOutwardSuppliesAndInputTax()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Purchases()
                   Dim g = Report(Of frmGSTR3B)(Function(m) m.mnuGSTR3B).dgvGSTR
                   Dim rows = Enumerable.Range(0, g.RowCount).Select(Function(r) GridRow(g, r, 7)).ToList()
                   ' The outward supplies row carries the April sales totals, with cess 0.
                   Assert.Contains("|( a) Outward taxable supplies (other than zero rated, nil rated and exempted)|336000|9630|225|225|0", rows)
                   ' Unregistered inter-state supplies are grouped by state: 300000 + 1000 =
                   ' 301000 taxable and 9000 + 30 = 9030 IGST for Maharashtra.
                   Assert.Contains("|Supplies made to Unregistered Persons|MAHARASHTRA|301000|9030||", rows)
                   ' The input credit comes from the two purchases: IGST 360, CGST 120 and SGST
                   ' 120.
                   Assert.Contains("|(5) All other ITC|360|120|120|0|", rows)
                   Assert.Contains("|Integrated Tax|9630|360|||", rows)
                   ' The IGST paid on an import (row (A)(1)) is part of the net credit.
                   Invoice("PURCHASE INVOICE", "P-9", "4/16/2026", "P2", "C", 10000, "7108")
                   ' Marking the voucher as an import ('I') moves its IGST of 300 into the import
                   ' row, and the credit becomes 360 + 300 = 660.
                   Exec("UPDATE Consolidate_Trn SET Cn_LC='I' WHERE VchrNo='P-9'")
                   g = Report(Of frmGSTR3B)(Function(m) m.mnuGSTR3B).dgvGSTR
                   Assert.Contains("|Integrated Tax|9630|660|||", Enumerable.Range(0, g.RowCount).Select(Function(r) GridRow(g, r, 7)))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J82_VoucherWiseGstForSalePurchaseAndNotes()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Purchases()
                   ' Note amounts are 515 (500 plus 3 %) and 309 (300 plus 3 %); as the notes hold
                   ' no tax split, only the amount is listed.
                   Note("CREDIT NOTE", "1", "P1", 515)
                   Note("DEBIT NOTE", "1", "P3", 309)
                   Dim shown As New List(Of String)
                   ' The four menu items open the same report form for sales, purchases, debit
                   ' notes and credit notes; their order sets the order of the lines in shown.
                   For Each item As Func(Of MainForm, ToolStripItem) In {Function(m As MainForm) m.mnuGSTSale, Function(m As MainForm) m.mnuGSTPurcase, Function(m As MainForm) m.mnuGSTDRN, Function(m As MainForm) m.mnuGSTCRN}
                       Dim f = Report(Of rptGSTVchrWise)(item)
                       ' RowCount - 1 skips the grid's blank new-row.
                       shown.Add(f.lblVchr.Text & ": " & String.Join(" / ", Enumerable.Range(0, f.dgv.RowCount - 1).Select(Function(r) GridRow(f.dgv, r, 13).Substring(22))))
                   Next
                   ' The cash sale 000004 is listed as CASH SALE with no GSTIN. Purchases have no
                   ' series, so their first field is empty.
                   Assert.Equal({"SALE INVOICE: JW|000001|RAJ TRADERS|08BBBBB1111B1Z1|10300|0|0|10000|150|150|RAJASTHAN|08 / JW|000002|DELHI GEMS|07CCCCC2222C1Z2|20600|20000|600|0|0|0|DELHI|07 / " &
                                 "JW|000003|MUMBAI BUYER||309000|300000|9000|0|0|0|MAHARASHTRA|27 / JW|000004|CASH SALE||5150|0|0|5000|75|75|RAJASTHAN|08 / JW|000005|MUMBAI BUYER||1030|1000|30|0|0|0|MAHARASHTRA|27",
                                 "PURCHASE INVOICE: |P-1|RAJ TRADERS|08BBBBB1111B1Z1|8240|0|0|8000|120|120|RAJASTHAN|08 / |P-2|DELHI GEMS|07CCCCC2222C1Z2|12360|12000|360|0|0|0|DELHI|07",
                                 "DEBIT NOTE: |1|MUMBAI BUYER||309||||||MAHARASHTRA|27",
                                 "CREDIT NOTE: |1|RAJ TRADERS|08BBBBB1111B1Z1|515||||||RAJASTHAN|08"}, shown)
                   ' The register's file is still open elsewhere: the workbook is saved under the name the user types.
                   Dim sale = Report(Of rptGSTVchrWise)(Function(m) m.mnuGSTSale)
                   ' The target is deleted first, so the file read below can only be the one this
                   ' export wrote.
                   File.Delete("SPGSTRegister2.xls")
                   ' FileShare.None keeps the default file locked, so the export must ask for a
                   ' new name; OnModal types that name into the prompt.
                   Using held As New FileStream("SPGSTRegister.xls", FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                       Ui.OnModal = Sub(box) box.Controls.OfType(Of TextBox)().First().Text = "SPGSTRegister2.xls"
                       sale.btxExcel.PerformClick()
                   End Using
                   Assert.Contains("The file name : SPGSTRegister.xls is already open. Please enter new name.", Ui.Messages)
                   ' The bytes are read into memory and opened as an Open XML workbook, whatever
                   ' the .xls extension says.
                   Using wb As New XLWorkbook(New MemoryStream(File.ReadAllBytes("SPGSTRegister2.xls")))
                       ' Row 2 is the first data row, and its fourth cell is the party of invoice
                       ' 000001.
                       Assert.Equal("RAJ TRADERS", wb.Worksheet(1).Cell(2, 4).Value.ToString())
                   End Using
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J83_VoucherWiseGstSplitsTaxByHeadAndRate()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Dim f = Report(Of rptGSTVchrWiseTaxWise)(Function(m) m.mnuGSTSaleWTax)
                   ' The tax-wise layout adds the rate column (3) and lists IGST before CGST and
                   ' SGST.
                   Assert.Equal("JW|000001|RAJ TRADERS|08BBBBB1111B1Z1|10300|3|10000|0|150|150|RAJASTHAN|08", GridRow(f.dgv, 0, 13).Substring(22))
                   Assert.Equal("JW|000002|DELHI GEMS|07CCCCC2222C1Z2|20600|3|20000|600|0|0|DELHI|07", GridRow(f.dgv, 1, 13).Substring(22))
                   ' The totals cover only the five April sales: 346080, 336000, 9630, 225 and
                   ' 225.
                   Assert.Equal("Amount : 346080.00   Taxable : 336000.00   IGST : 9630.00   CGST : 225.00   SGST : 225.00", f.lblTotal.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J84_EwayBillFileHoldsTheInvoicePartyAndHsnLines()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Dim f = Ui.Menu(Of frmGenEwayBill)(Function(m) m.mnuEwayBill)
                   ' Typing "2" selects invoice 000002, the central sale to DELHI GEMS.
                   f.txtVchrNo.Text = "2"
                   f.txtDistance.Text = "280"
                   ' The vehicle number is typed in lower case; the file carries it in upper case.
                   f.txtVehicleNo.Text = "rj14 ab 1234"
                   f.cmdOk.PerformClick()
                   ' Second line of the file (after its header): the seller block from the
                   ' company, the buyer's GSTIN and address, HSN 7113 with 10 g at 20000 taxable,
                   ' IGST 600 and total 20600, then mode and distance.
                   Assert.Equal("Outward,Supply,Tax Invoice,000002,12/04/2026,08AAAAA0000A1Z5,DEMO JEWELLERS,12 MAIN BAZAAR,JAIPUR,302001,RAJASTHAN,07CCCCC2222C1Z2,DELHI GEMS,,NEW DELHI,,DELHI," &
                                "7113,ARTICLES OF JEWELLERY OF PRECIOUS METAL,GMS,10.000,20000.00,3,0.00,0.00,600.00,20600.00,Road,280,RJ14 AB 1234",
                                File.ReadAllLines(Exported("DEMO JEWELLERS_000002_EWayBill.csv"))(1))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J85_HsnPurchaseReportTotalsPurchasesPerHsn()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Purchases()
                   Dim f = Report(Of rptHSNPurchase)(Function(m) m.mnuHSNCodeReportPurchase)
                   ' Only the purchases are summed under HSN 7108, one unit from each: 2 in all,
                   ' value 8240 + 12360 = 20600, taxable 20000, IGST 360, CGST 120 and SGST 120.
                   ' The 7113 sales do not appear.
                   Assert.Equal("7108|GOLD/ UNWROUGHT OR SEMI-MANUFACTURED|GMS| 2| 20600| 20000| 360| 120| 120| 0", GridRow(f.dgv, 0, 10))
                   ' Row 1 is already the new-row, so 7108 is the only HSN shown.
                   Assert.True(f.dgv.Rows(1).IsNewRow)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J86_IncomeExpenseGstReportAndItsExcelExport()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   InEx(True, "1", "P1", "L", "SERVICE", 2000)
                   InEx(False, "7", "P2", "C", "OTH", 1000)
                   ' With RadioButton1 ticked the report lists only the income invoice; the
                   ' expense invoice appears under RadioButton2 below.
                   Dim f = Report(Of rptInExGSTReport)(Function(m) m.mnuInExGSTReport, Sub(x) x.RadioButton1.Checked = True)
                   ' 2000 at 18 % gives 360 of tax and 2360 in all; the ledger code SERVICE is
                   ' shown as SERVICE CHARGES.
                   Assert.Equal("22/04/2026|1|RAJ TRADERS|SERVICE CHARGES|18|2000|360|2360|9983", GridRow(f.dgv, 0, 9))
                   Assert.True(f.dgv.Rows(1).IsNewRow)
                   f.RadioButton2.Checked = True
                   f.cmdOk.PerformClick()
                   Assert.Equal("22/04/2026|7|DELHI GEMS|OTHER CHARGES|18|1000|180|1180|9983", GridRow(f.dgv, 0, 9))
                   ' The Excel button (MainModule.ExportExcel) shows the grid in Excel: the stand-in saves it beside the program.
                   Dim folder As String = Path.Combine(Application.StartupPath, "Excel")
                   ' One second is taken off so a file written in the same second as the click
                   ' still counts as new.
                   Dim before As DateTime = DateTime.Now.AddSeconds(-1)
                   f.btxExcel.PerformClick()
                   Dim shown As FileInfo = Nothing
                   ' Polls every 100 ms for up to 5 s, re-picking the newest new workbook each
                   ' round, and does not stop before the eleventh round.
                   For w = 1 To 50
                       Threading.Thread.Sleep(100)
                       Ui.Pump()
                       ' Only .xlsx files written since before are considered, and the most recent
                       ' of them is kept.
                       If Directory.Exists(folder) Then shown = New DirectoryInfo(folder).GetFiles("*.xlsx").Where(Function(x) x.LastWriteTime >= before).OrderBy(Function(x) x.LastWriteTime).LastOrDefault()
                       If shown IsNot Nothing AndAlso w > 10 Then Exit For
                   Next
                   Using wb As New XLWorkbook(shown.FullName)
                       Assert.Equal("Date|VchrNo|Particular|Remark|GST %|Taxable|Tax|Total|SAC Code", RowText(wb.Worksheet(1), 1, 9))
                       ' The exported sheet holds the grid as shown last, so after switching to
                       ' RadioButton2 it carries the expense row.
                       Assert.Equal("22/04/2026|7|DELHI GEMS|OTHER CHARGES|18|1000|180|1180|9983", RowText(wb.Worksheet(1), 2, 9))
                   End Using
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Gstr1_SortsSalesByGstinValueAndState()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Invoice("SALE INVOICE", "000011", "4/3/2026", "P2", "C", 400000, "7113")  ' registered: B2B at any value
                   Invoice("SALE INVOICE", "000012", "4/4/2026", "CS", "L", 400000, "7113")  ' unregistered local: B2CS at any value
                   Invoice("SALE INVOICE", "000013", "4/5/2026", "P3", "C", 240000, "7113")  ' unregistered inter-state up to 2.5 lakh: B2CS
                   Invoice("SALE INVOICE", "000014", "4/6/2026", "P3", "C", 250000, "7113")  ' over 2.5 lakh: B2CL
                   ' Cancelling 000011 takes the only large registered sale out, so B2B is left
                   ' with 000015 alone.
                   Exec("UPDATE Consolidate_Trn SET Cn_Canc='Y' WHERE VchrNo='000011'")
                   ' 100 taxable plus 3 gives the 103 value in B2B.
                   Invoice("SALE INVOICE", "000015", "4/7/2026", "P1", "L", 100, "7113")
                   Gstr1(False)
                   Dim csv = Function(n As String) File.ReadAllLines(Exported("DEMO JEWELLERS_01042026_30042026_GSTR1_" & n & ".csv")).Skip(1).ToArray()
                   Assert.Equal({"08BBBBB1111B1Z1,RAJ TRADERS,000015,07-Apr-2026, 103,08-RAJASTHAN,N,,Regular B2B,,3, 100,0"}, csv("B2B"))
                   Assert.Equal({"000014,06-Apr-2026, 257500,27-MAHARASHTRA,,3, 250000,0,"}, csv("B2CL"))
                   ' B2CS sums per state regardless of value: 240000 for Maharashtra and 400000
                   ' for the local Rajasthan cash sale.
                   Assert.Equal({"OE,27-MAHARASHTRA,,3, 240000,0,", "OE,08-RAJASTHAN,,3, 400000,0,"}, csv("B2CS"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub VoucherWiseGst_SplitsNotesAndSalesByGstin()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Sales()
                   Note("CREDIT NOTE", "1", "P1", 515)
                   Note("CREDIT NOTE", "2", "P3", 206)
                   ' Joins voucher number (column 2) and party (column 3) of each row except the
                   ' new-row.
                   Dim names = Function(f As rptGSTVchrWise) String.Join(",", Enumerable.Range(0, f.dgv.RowCount - 1).Select(Function(r) f.dgv(2, r).Value & " " & f.dgv(3, r).Value))
                   ' RadioButton1 lists parties with a GSTIN and RadioButton2 those without, for
                   ' notes and sales alike.
                   Assert.Equal("1 RAJ TRADERS", names(Report(Of rptGSTVchrWise)(Function(m) m.mnuGSTCRN, Sub(x) x.RadioButton1.Checked = True)))
                   Assert.Equal("2 MUMBAI BUYER", names(Report(Of rptGSTVchrWise)(Function(m) m.mnuGSTCRN, Sub(x) x.RadioButton2.Checked = True)))
                   Assert.Equal("000003 MUMBAI BUYER,000004 CASH SALE,000005 MUMBAI BUYER", names(Report(Of rptGSTVchrWise)(Function(m) m.mnuGSTSale, Sub(x) x.RadioButton2.Checked = True)))
                   ' Ticked "GST effective", only sale returns (series SR) converted into the return count: none here.
                   Assert.Equal("", names(Report(Of rptGSTVchrWise)(Function(m) m.mnuGSTCRN, Sub(x) x.chkGSTEff.Checked = True)))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J79_J83_GstReportsShowTheWholeTaxableValueOfLocalVouchersFromTheScreens()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   ' A 10 g cash sale to a named customer: taxable 80000, CGST and SGST 1200 each,
                   ' 82400 in all.
                   ScreenSale("CS", "RAM LAL", "10")
                   ' A local purchase (taxable 70000) saved on Retail Shop > Purchase.
                   Dim p = Ui.Menu(Of trnPurchase)(Function(m) m.mnuPurchase)
                   p.dtpVoucherDate.Value = New Date(2026, 4, 20)
                   p.txtVoucherNo.Text = "MB-501"
                   p.txtCsCode.Text = "P1"
                   RetailTests.Hit(p, "txtCsCode_KeyPress")
                   ' Both key-press handlers run, so the party and its GSTIN are filled in as the
                   ' screen does before the line is entered.
                   RetailTests.Hit(p, "txtGSTno_KeyPress")
                   p.ItemGrid.CurrentCell = p.ItemGrid(1, 0)
                   RetailTests.Hit(p, "ItemGrid_KeyPress")
                   ' The line's cells are set directly; the last of them gives a taxable 10 × 7000
                   ' = 70000.
                   For Each cv In {({3, "1"}), ({4, "10"}), ({5, "100"}), ({6, "0"}), ({7, "7000"})}
                       p.ItemGrid(CInt(cv(0)), 0).Value = cv(1)
                   Next
                   ' Moving to column 14 and pressing the key closes the line, which is what works
                   ' out its tax before Save.
                   p.ItemGrid.CurrentCell = p.ItemGrid(14, 0)
                   RetailTests.Hit(p, "ItemGrid_KeyPress")
                   p.cmdSave.PerformClick()
                   Ui.CloseAll()
                   ' The purchase saved on screen reads back with the whole 70000 as local taxable
                   ' and 2100 split into 1050 + 1050, 72100 in all.
                   Assert.Equal("|MB-501|RAJ TRADERS|08BBBBB1111B1Z1|72100|0|0|70000|1050|1050", GridRow(Report(Of frmGSTR2Detail)(Function(m) m.mnuDetailGSTR3B).dgv, 0, 11).Substring(22))
                   Assert.Equal("RAJ TRADERS|08BBBBB1111B1Z1|1|72100|0|0|70000|1050|1050|P1", GridRow(Report(Of frmGSTR2)(Function(m) m.mnuSummaryGSTR3B).dgv, 0, 10))
                   Assert.Equal("JW|000001|CASH SALE||82400|0|0|80000|1200|1200|RAJASTHAN|08", GridRow(Report(Of rptGSTVchrWise)(Function(m) m.mnuGSTSale).dgv, 0, 13).Substring(22))
                   Dim g = Report(Of frmGSTR3B)(Function(m) m.mnuGSTR3B).dgvGSTR
                   ' The screen sale alone fills outward supplies: 80000 taxable, no IGST, 1200
                   ' CGST and 1200 SGST.
                   Assert.Contains("|( a) Outward taxable supplies (other than zero rated, nil rated and exempted)|80000|0|1200|1200|0", Enumerable.Range(0, g.RowCount).Select(Function(r) GridRow(g, r, 7)))
                   Assert.Contains("Taxable : 80000.00", Report(Of rptGSTVchrWiseTaxWise)(Function(m) m.mnuGSTSaleWTax).lblTotal.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J78_Gstr1HsnSummaryTotalsTheSoldWeightValueAndTaxInBothFiles()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   ' 10 g + 2 g to DELHI GEMS is inter-state: 96000 taxable and 2880 IGST, 98880
                   ' in all. The 5 g cash sale adds 40000 with 600 + 600, 41200 in all.
                   ScreenSale("P2", "", "10", "2")
                   ScreenSale("CS", "RAM LAL", "5")
                   Gstr1(True)
                   Using wb As New XLWorkbook(Exported("DEMO JEWELLERS_GSTR 1_01042026_30042026.xlsx"))
                       ' One HSN row sums both sales: 17 g, value 98880 + 41200 = 140080, taxable
                       ' 136000.
                       Assert.Equal("7113|ARTICLES OF JEWELLERY OF PRECIOUS METAL|GMS|17|140080|3|136000|2880|600|600|0", RowText(wb.Worksheet("hsn"), 5, 11))
                   End Using
                   Gstr1(False)
                   ' The CSV orders these columns differently from the sheet: taxable comes before
                   ' the rate.
                   Assert.Equal({"7113,ARTICLES OF JEWELLERY OF PRECIOUS METAL,GMS, 17, 140080, 136000,3, 2880, 600, 600, 0"},
                                File.ReadAllLines(Exported("DEMO JEWELLERS_01042026_30042026_GSTR1_HSN.csv")).Skip(1))
                   ' A sale return of 2 grams converted into the return takes its weight off as it takes off its value and tax.
                   Exec("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,Cn_Canc,Company_Code,Bill_Series,Cn_ClConv,Cn_LC) " &
                        "VALUES ('CN21','4/25/2026','CREDIT NOTE','000021','4/25/2026',?,'P1',16480,'N','001','SR','Y','L')", FinYear)
                   ' The return takes off 2 g, 16000 taxable and 480 tax: 17 becomes 15 g, 140080
                   ' − 16480 = 123600, and CGST and SGST drop by 240 each to 360, while IGST stays
                   ' at 2880.
                   Exec("INSERT INTO Item_Trn (Company_Code,Cno,VType,VchrNo,VchrDt,Itm_Code,Tr_Igst,Tr_PureWRec,Tr_TrdCp,Tr_TaxableAmt,Tr_TaxAmt,Tr_HsnCode,Tr_Canc) " &
                        "VALUES ('001','CN21','CREDIT NOTE','000021','4/25/2026','G001',3,2,8000,16000,480,'7113','N')")
                   Gstr1(True)
                   Using wb As New XLWorkbook(Exported("DEMO JEWELLERS_GSTR 1_01042026_30042026.xlsx"))
                       Assert.Equal("7113|ARTICLES OF JEWELLERY OF PRECIOUS METAL|GMS|15|123600|3|120000|2880|360|360|0", RowText(wb.Worksheet("hsn"), 5, 11))
                   End Using
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J84_EwayBillGivesTheWeightSoldAndTheCashCustomer()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   ScreenSale("CS", "RAM LAL", "10", "5")
                   Dim f = Ui.Menu(Of frmGenEwayBill)(Function(m) m.mnuEwayBill)
                   f.txtVchrNo.Text = "1"
                   f.cmdOk.PerformClick()
                   ' The line is split on plain commas: field 12 is the buyer's name and fields 19
                   ' to 21 are unit, quantity and taxable value.
                   Dim line = File.ReadAllLines(Exported("DEMO JEWELLERS_000001_EWayBill.csv"))(1).Split(","c)
                   Assert.Equal("RAM LAL", line(12))
                   ' The two lines, 10 g and 5 g, are added into one 15 g at 120000.
                   Assert.Equal("GMS|15.000|120000.00", String.Join("|", line.Skip(19).Take(3)))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J86_IncomeInvoiceLinesKeepTheirOwnTaxableAmount()
        Ui.Run(Sub()
                   Session.Start()
                   Parties()
                   Dim s = Ui.Menu(Of trnSaleIncomeExps)(Function(m) m.ToolStripMenuItem13)
                   s.dtpVoucherDate.Value = New Date(2026, 4, 22)
                   s.cboTaxType.Text = "GST SALE 3% LOCAL"
                   ' The key handler on the tax-type box applies the chosen type before the party
                   ' and lines are filled.
                   AccountingTests.Key(s.cboTaxType)
                   s.txtPartyCode.Text = "P1"
                   ' Each row is ledger, a blank cell, SAC 9983, amount, narration, rate 18 and 0.
                   s.Grid.Rows.Add("SERVICE", "", "9983", "2500", "service", "18", "0")
                   s.Grid.Rows.Add("OTH", "", "9983", "1000", "file charges", "18", "0")
                   s.Grid.Focus()
                   s.Grid.CurrentCell = s.Grid.Item(7, 1)
                   ' The key pressed on column 7 of the second row is what works out both lines
                   ' before Save.
                   AccountingTests.Key(s.Grid)
                   s.cmdSave.PerformClick()
                   Ui.CloseAll()
                   Dim f = Report(Of rptInExGSTReport)(Function(m) m.mnuInExGSTReport, Sub(x) x.RadioButton1.Checked = True)
                   ' The first 30 characters (date, number and party) are cut off; the 2500 line
                   ' keeps its own taxable amount and its 18 % tax of 450.
                   Assert.Equal("SERVICE CHARGES|18|2500|450|2950|9983", GridRow(f.dgv, 0, 9).Substring(30))
                   Assert.Equal("OTHER CHARGES|18|1000|180|1180|9983", GridRow(f.dgv, 1, 9).Substring(30))
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
