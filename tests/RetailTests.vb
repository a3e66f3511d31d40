Imports System.Reflection

''' <summary>Retail Shop menu (J33-J43): sale, purchase, stock, approval, old gold, services, barcodes.</summary>
Public Class RetailTests

    ''' <summary>Calls one of the form's own event handlers (Enter by default) as the control raises it.</summary>
    Friend Shared Sub Hit(ByVal f As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        ' Chr 13 is the carriage return a text box or grid gets as its KeyPress character when
        ' Enter is pressed, so a call without event arguments plays an Enter key. Handlers that
        ' take other argument types (KeyEventArgs for KeyDown or KeyUp, EventArgs for Leave) must
        ' be given them explicitly.
        If e Is Nothing Then e = New KeyPressEventArgs(ChrW(13))
        ' The handler is looked up by name among the form's non-public instance methods and called
        ' with the form itself as sender, not the control that would raise it. A name that matches
        ' nothing leaves GetMethod returning Nothing, and the Invoke fails with a
        ' NullReferenceException. An exception thrown inside the handler comes back wrapped in a
        ' TargetInvocationException.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, e})
    End Sub

    ''' <summary>An item as masItem writes it, with a stock balance as the opening stock leaves it.</summary>
    Private Shared Sub AddItem(ByVal code As String, ByVal name As String, ByVal metal As String, ByVal wt As Double)
        ' The ? placeholders are filled in order: code, name, name again as the search name, a
        ' category of "1" for GOLD and "2" for any other metal, the metal, then the weight twice.
        ' The gross balance and pure weight therefore both start at wt, and the quantity and gem
        ' balances start at 0.
        Session.Scalar("INSERT INTO Item_Mas (Company_code,Itm_Code,Itm_Name,Itm_Pack,Itm_IGST,Itm_Mrp,Itm_BarCode,Opr_Dt,Itm_SearchName,Cat_Code,Div_Code,Itm_HSNCode,Metal_Name,Itm_WBal,Itm_PureWt,Itm_QBal,Itm_GemBal) " &
                       "VALUES ('001',?,?,'GMS',3,0,'','12/15/2026',?,?,'1','7113',?,?,?,0,0)", code, name, name, If(metal = "GOLD", "1", "2"), metal, wt, wt)
    End Sub

    ''' <summary>A party (ledger) as masParty writes it.</summary>
    Private Shared Sub AddParty(ByVal code As String, ByVal name As String, ByVal grp As String, ByVal city As String, ByVal gst As String)
        ' City_Code comes from a subquery on City_Mas by city name. A city the table does not hold
        ' leaves City_Code NULL rather than failing the insert. The opening balances are zero and
        ' TCSNotApply is 'N' for every party made here.
        Session.Scalar("INSERT INTO Party_Mas (Company_Code,PR_CODE,PR_NAME,PR_ADDRESS,City_Name,CITY_PIN,PR_PHONE,Pr_Mobile,Pr_GstNo,GRP_CODE,PR_PS,PR_UNDER,PR_OBALdr,PR_OBALcr,TCSNotApply,City_Code) " &
                       "VALUES ('001',?,?,'-',?,'','','',?,?,'P','',0,0,'N',(SELECT City_Code FROM City_Mas WHERE City_Name=?))", code, name, city, gst, grp, city)
    End Sub

    ''' <summary>Fills line r of a voucher grid: the cells given by column number.</summary>
    Private Shared Sub Cells(ByVal g As DataGridView, ByVal r As Integer, ByVal ParamArray colValue() As Object)
        ' The arguments are read as (column, value) pairs, so the count must be even. With an odd
        ' count, the last column has no value and reading k + 1 throws IndexOutOfRangeException.
        ' For example, (4, "22", 5, "10") sets column 4 to "22" and column 5 to "10" on row r.
        For k As Integer = 0 To colValue.Length - 1 Step 2
            g(CInt(colValue(k)), r).Value = colValue(k + 1)
        Next
    End Sub

    ''' <summary>Item help (masItem under IHELP) answered with its first item, or the one named in its search box, as Enter on its list does.</summary>
    Private Shared Sub PickFirstItem(Optional ByVal name As String = "")
        ' The hook is registered before the key press that opens the item help, so it is in place
        ' when the help comes up modally. Any other modal form that appears (a message, a batch
        ' chooser) falls through the type check and is left alone.
        Ui.OnModal = Sub(m)
                         If Not TypeOf m Is masItem Then Return
                         ' An empty name leaves the search box untouched, so the help's Enter
                         ' takes whatever its list holds first. A name such as "SILVER" filters
                         ' the list before Enter is played.
                         If name <> "" Then CType(m, masItem).txtSearch.Text = name
                         Hit(m, "Grid_KeyDown", New KeyEventArgs(Keys.Enter))
                     End Sub
    End Sub

    ''' <summary>One sale line: item by the help, 22 carat, weight, rate per gram, making 500 a gram.</summary>
    Friend Shared Sub SaleLine(ByVal f As trnSaleBarcode, ByVal wt As String, ByVal rate As String, Optional ByVal item As String = "")
        ' A new row is added only for the first line. After a line is finished with Enter in
        ' column 16, the form leaves a fresh last row, which is why a second call lands on row 1
        ' (as the gold-and-silver bill relies on).
        If f.ItemGrid.Rows.Count = 0 Then f.ItemGrid.Rows.Add()
        Dim r As Integer = f.ItemGrid.Rows.Count - 1
        ' Enter in column 2 opens the item help that PickFirstItem answers, and fills the item's
        ' name and metal into the row (columns 1 and 3, as the sale test reads them).
        f.ItemGrid.CurrentCell = f.ItemGrid(2, r)
        PickFirstItem(item)
        Hit(f, "ItemGrid_KeyPress")
        ' Columns 5 and 6 both get the weight, column 4 the carat, column 11 the rate and column
        ' 12 the making, with column 13 "GM" so the making is charged per gram. For 10 g at 7500
        ' this gives 75000 metal plus 10 × 500 = 5000 making, which is a line of 80000.
        Cells(f.ItemGrid, r, 4, "22", 5, wt, 6, wt, 7, "1", 11, rate, 12, "500", 13, "GM")
        ' The Enter in column 16 closes the line, so the form totals it into the taxable and
        ' invoice amounts.
        f.ItemGrid.CurrentCell = f.ItemGrid(16, r)
        Hit(f, "ItemGrid_KeyPress")
    End Sub

    ''' <summary>An approval voucher (issue or receive) of 5 g of the first item to party A1, saved.</summary>
    Private Shared Function Approval(ByVal item As Func(Of MainForm, ToolStripItem)) As trnSampleIssue
        ' The same form serves issue and receive; the menu item passed in decides which voucher it
        ' opens as, and so whether the 5 g leaves stock or comes back.
        Dim f = Ui.Menu(Of trnSampleIssue)(item)
        f.txtCsCode.Text = "A1"
        ' The party is looked up by code on Enter. Only a party of the approval group passes, so
        ' callers must have added A1 in group 777.
        Hit(f, "txtCsCode_KeyPress")
        f.ItemGrid.Rows.Add()
        f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
        PickFirstItem()
        Hit(f, "ItemGrid_KeyPress")
        ' The line is 1 piece, 5 g, 91.6% purity, 0 and a rate of 7000, which gives a pure weight
        ' of 5 × 0.916 = 4.58 g. The issue and receive tests check this figure.
        Cells(f.ItemGrid, 0, 4, "1", 5, "5", 6, "91.6", 7, "0", 8, "7000")
        ' Enter in column 22, the line's last column, closes the line before the save.
        f.ItemGrid.CurrentCell = f.ItemGrid(22, 0)
        Hit(f, "ItemGrid_KeyPress")
        f.cmdSave.PerformClick()
        Return f
    End Function

    ''' <summary>The first row a query gives.</summary>
    Private Shared Function One(ByVal sql As String, ByVal ParamArray values() As Object) As DataRow
        ' Rows(0) throws IndexOutOfRangeException when the query returns nothing, so an empty
        ' table fails the test at the lookup rather than at a later assert.
        Return Session.Rows(sql, values).Rows(0)
    End Function

    ''' <summary>A new sale invoice from the menu to customer phone/name with one 10 g line at 7500 a gram, not yet saved.</summary>
    Private Shared Function Sale(ByVal phone As String, ByVal name As String) As trnSaleBarcode
        ' The phone is entered first and its Enter handler looks the customer up; the name is
        ' typed only after that lookup, so the lookup's result cannot replace it.
        Dim f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
        f.txtPhone.Text = phone
        Hit(f, "txtPhone_KeyPress")
        f.txtPName.Text = name
        ' 10 g at 7500 with 500 making a gram gives a taxable 80000. At 3% GST that is 2400 on a
        ' local sale, so 82400 on the invoice.
        SaleLine(f, "10", "7500")
        Return f
    End Function

    ''' <summary>
    ''' A local cash sale: 80000 taxable splits its 3% tax into SGST 1200 and CGST 1200 (no IGST),
    ''' for 82400. Saving writes the header, one stock line issuing 10 g (100 → 90), the customer
    ''' and cash rows and balanced ledger postings. Printing then hands the bill's rows to the free
    ''' viewer.
    ''' </summary>
    <Fact>
    Public Sub J33_RetailSaleInvoiceIsSavedWithItsRowsTaxAndStock()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   Dim f = Sale("9800000001", "RAM LAL")
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   Assert.Equal("GOLD RING", f.ItemGrid(1, 0).Value)
                   Assert.Equal("GOLD", f.ItemGrid(3, 0).Value)
                   Assert.Equal("80000", f.txtTaxableAmt.Text)
                   Assert.Equal("82400", f.txtInvoiceAmt.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The SALE has been saved.", Messages)
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("000001", ct("VchrNo"))
                   Assert.Equal(82400.0, CDbl(ct("Cn_Net")))
                   Assert.Equal(1200.0, CDbl(ct("Cn_SgstAmt")))
                   Assert.Equal(0.0, CDbl(ct("Cn_IgstAmt")))
                   ' Tr_Wiss is the issued weight of the stock line; exactly one row for the 10 g
                   ' shows the line was written once.
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn WHERE Itm_Code='G001' AND Tr_Wiss=10").Rows.Count)
                   Assert.Equal(90.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas WHERE Itm_Code='G001'")))
                   Assert.Equal("RAM LAL", Session.Scalar("SELECT Cust_Name FROM Customer_Mas WHERE Cust_Phone='9800000001'"))
                   Assert.Equal("RAM LAL", Session.Scalar("SELECT Name FROM Cash_Trn"))
                   ' Whatever accounts the sale posts to, the debits and credits must total the
                   ' same.
                   Dim lt = One("SELECT Sum(Ld_AmtDr) AS Dr, Sum(Ld_AmtCr) AS Cr FROM Ledger_Trn")
                   Assert.Equal(CDbl(lt("Dr")), CDbl(lt("Cr")))
                   ' Print: the bill's rows go to the free-format viewer.
                   f.cmdPrint.PerformClick()
                   ' Single fails if the print opened no viewer or more than one.
                   Dim v = Application.OpenForms.OfType(Of rptViewerFree)().Single()
                   ' The viewer's dataset is held in a non-public field, so it is read by
                   ' reflection. The bill's Cno must appear in its Print_File table.
                   Dim ds = CType(v.GetType().GetField("rDs", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(v), DataSet)
                   Assert.Equal("2627001CS000001JWSALE", ds.Tables("Print_File").Rows(0)("Cno"))
                   Assert.Equal("SaleBill_1.RPT", PrintFileName)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A supplier whose GSTIN and city are of another state gets the interstate purchase type. 10 g
    ''' at 100% and 7000 a gram gives 70000, plus IGST 3% = 2100, for 72100. The test also covers
    ''' the discount box, deleting twice and the TCS check.
    ''' </summary>
    <Fact>
    Public Sub J38_PurchaseInvoiceFromAnotherStateTakesIgstAndAddsStock()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddParty("SUP1", "MUMBAI BULLION", "006", "MUMBAI", "27AAAAA1111A1Z1")
                   Dim f = Ui.Menu(Of trnPurchase)(Function(m) m.mnuPurchase)
                   ' The purchase keeps its own running reference in txtRefNo, while txtVoucherNo
                   ' takes the supplier's bill number (B-77), and both are stored.
                   Assert.Equal("000001", f.txtRefNo.Text)
                   f.txtVoucherNo.Text = "B-77"
                   f.txtCsCode.Text = "SUP1"
                   Hit(f, "txtCsCode_KeyPress")
                   Assert.Equal("GST PURCHASE 3% INTERSTATE", f.cboTaxType.Text)
                   Hit(f, "txtGSTno_KeyPress")
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("G001", f.ItemGrid(17, 0).Value)
                   ' Columns 3 to 7 take 1 piece, 10 g, 100% purity, 0 and a rate of 7000 a gram.
                   ' Unlike the opening stock and old gold forms, the rate is applied per gram
                   ' here: 10 × 1.00 × 7000 = 70000.
                   Cells(f.ItemGrid, 0, 3, "1", 4, "10", 5, "100", 6, "0", 7, "7000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(14, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("2100", f.txtIGSTAmt.Text)
                   Assert.Equal("72100", f.txtInvAmt.Text)
                   ' A discount percentage cleared again takes its amount with it; a typed amount stays.
                   f.txtDisPer.Text = "2"
                   Assert.Equal("1400", f.txtDisAmt.Text)
                   f.txtDisPer.Text = ""
                   Hit(f, "txtDisPer_Leave", EventArgs.Empty)
                   Assert.Equal("72100", f.txtInvAmt.Text)
                   ' An amount typed straight into the discount box comes off the total at once:
                   ' 72100 − 100 = 72000.
                   f.txtDisAmt.Text = "100"
                   Assert.Equal("72000", f.txtInvAmt.Text)
                   ' The discount is set back to 0 so the saved net is the undiscounted 72100 that
                   ' the following asserts check.
                   f.txtDisAmt.Text = "0"
                   f.cmdSave.PerformClick()
                   Assert.Contains("The PURCHASE has been saved.", Messages)
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("B-77", ct("VchrNo"))
                   Assert.Equal("000001", ct("Cn_PurRef"))
                   Assert.Equal(72100.0, CDbl(ct("Cn_Net")))
                   Assert.Equal(2100.0, CDbl(ct("Cn_IgstAmt")))
                   Assert.Equal(110.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas WHERE Itm_Code='G001'")))
                   Assert.Equal(10.0, CDbl(Session.Scalar("SELECT Tr_WRec FROM Item_Trn")))
                   Dim lt = One("SELECT Sum(Ld_AmtDr) AS Dr, Sum(Ld_AmtCr) AS Cr FROM Ledger_Trn")
                   Assert.Equal(72100.0, CDbl(lt("Cr")))
                   Assert.Equal(CDbl(lt("Dr")), CDbl(lt("Cr")))
                   ' Found again by its reference and deleted twice: its stock is taken back once.
                   f.txtRefNo.Text = "000001"
                   ' Enter on the reference number reloads the saved purchase into the form, so
                   ' the deletes act on it.
                   Hit(f, "txtRefNo_KeyPress")
                   f.cmdDelete.PerformClick()
                   ' The second delete finds no voucher, so the stock balance ends at the 100 it
                   ' had before the purchase, not at 90.
                   f.cmdDelete.PerformClick()
                   Assert.Equal(0, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas WHERE Itm_Code='G001'")))
                   ' TCS follows the supplier typed into the box, whose purchases this year pass 50 lakh,
                   ' not the one the party list chose last.
                   AddParty("SUP2", "DELHI BULLION", "006", "NEW DELHI", "")
                   ' A prior purchase of 6000000 from SUP2 in the current financial year puts that
                   ' supplier past the TCS limit.
                   Session.Scalar("INSERT INTO Consolidate_Trn (Cno,COMPANY_CODE,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,TCSApply) VALUES ('TCS1','001','PURCHASE INVOICE','B-1',?,?,'SUP2',6000000,'Y')", New Date(2026, 6, 1), FinYear)
                   ' LCode is the party the list chose last. It is set to SUP1 so that a TCS check
                   ' reading it would find a supplier with no past purchases and charge no TCS.
                   LCode = "SUP1"
                   f.txtCsCode.Text = "SUP2"
                   Hit(f, "txtCsCode_KeyPress")
                   f.txtInvAmt.Text = "72100"
                   ' CheckTCS is non-public and takes no arguments, so it is invoked by reflection
                   ' on the 72100 just typed. The expected 72.1 is 0.1% of 72100.
                   f.GetType().GetMethod("CheckTCS", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
                   Assert.Equal("72.1", f.txtTCSAmt.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A bill opened as the item and party ledgers open one: the form reads the bill number, Cno
    ''' and voucher type from shared globals when it loads, and comes up in view mode. It is then
    ''' edited, has a failing save rolled back, and is deleted once with its stock returned.
    ''' </summary>
    <Fact>
    Public Sub J33_AnInvoiceOpenedFromALedgerIsShownEditedAndDeleted()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   Sale("9800000001", "RAM LAL").cmdSave.PerformClick()
                   Ui.CloseAll()
                   ' As the item and party ledgers open a bill.
                   BillLedger = True
                   VchrType = "SALE INVOICE"
                   LedgerBillNo = "000001"
                   LedgerCno = "2627001CS000001JWSALE"
                   Dim g As New trnSaleBarcode
                   g.Show()
                   Ui.Pump()
                   Assert.Equal("000001", g.txtVoucherNo.Text)
                   Assert.Equal("RAM LAL", g.txtPName.Text)
                   Assert.Equal("GOLD RING", g.ItemGrid(1, 0).Value)
                   Assert.Equal("82400", g.txtInvoiceAmt.Text)
                   ' A bill opened from a ledger is only viewed until Edit is pressed, so Save
                   ' starts disabled.
                   Assert.False(g.cmdSave.Enabled)
                   g.cmdEdit.PerformClick()
                   g.txtRemark.Text = "GIFT"
                   g.cmdSave.PerformClick()
                   ' Cn_Narr is the header field the remark is saved into; the edit keeps one
                   ' stock line and the 90 g balance rather than adding a second issue.
                   Assert.Equal("GIFT", One("SELECT * FROM Consolidate_Trn")("Cn_Narr"))
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   Assert.Equal(90.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' Modified again, its save failing (the customers' table gone): the bill keeps its rows and stock.
                   Dim posted = Session.Rows("SELECT * FROM Ledger_Trn").Rows.Count
                   g.cmdEdit.PerformClick()
                   ' The sale writes its customer to Customer_Mas, so dropping the table makes
                   ' this save fail part way through.
                   Session.Scalar("DROP TABLE Customer_Mas")
                   g.cmdSave.PerformClick()
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   Assert.Equal(posted, Session.Rows("SELECT * FROM Ledger_Trn").Rows.Count)
                   Assert.Equal(90.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' A queued Yes answers the delete's confirmation question; without it the
                   ' delete would not go ahead.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   g.cmdDelete.PerformClick()
                   Assert.Contains("Records Delete!", Messages)
                   Assert.Equal(0, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Assert.Equal(0, Session.Rows("SELECT * FROM Ledger_Trn").Rows.Count)
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' A second Delete finds no bill and returns no stock again.
                   g.cmdDelete.PerformClick()
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' The ledger flag is cleared so that forms opened afterwards do not load as a
                   ' ledger-opened bill.
                   BillLedger = False
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A sale is refused with no metal on its line, or with a date past the financial year's end;
    ''' in both cases no header is written. Once a voucher is saved, a second Save is refused. New
    ''' then numbers the next voucher 000002, and an unknown customer code is refused.
    ''' </summary>
    <Fact>
    Public Sub SaleRefusesALineWithoutMetalADateOutsideTheYearAndASecondSaveThenNumbersOn()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   Dim f = Sale("9800000001", "RAM LAL")
                   ' Clearing column 3 removes the line's metal, which the save checks before
                   ' writing anything.
                   f.ItemGrid(3, 0).Value = Nothing
                   f.cmdSave.PerformClick()
                   Assert.Contains("Please select the correct metal..", Messages)
                   f.ItemGrid(3, 0).Value = "GOLD"
                   f.dtpVoucherDate.Value = New Date(2027, 4, 1)
                   f.cmdSave.PerformClick()
                   Assert.Contains("Crossing Financial Year Limitations. Please Check?", Messages)
                   Assert.Equal(0, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   f.dtpVoucherDate.Value = New Date(2026, 12, 15)
                   f.cmdSave.PerformClick()
                   ' The second click must not write a second header; the count of one below
                   ' proves it.
                   f.cmdSave.PerformClick()
                   Assert.Contains("This voucher is already saved.", Messages)
                   Assert.Equal(1, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   f.cmdAdd.PerformClick()
                   Assert.Equal("000002", f.txtVoucherNo.Text)
                   ' txtPCode is the party code box; a code with no party behind it brings the
                   ' message and no customer.
                   f.txtPCode.Text = "NOSUCH"
                   Hit(f, "txtPCode_KeyPress")
                   Assert.Contains("No Customer available.", Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' An unknown supplier code is refused and its box cleared. A real party outside the approval
    ''' group (777) is refused on the approval form both when its code is entered and again on Save,
    ''' so nothing is written.
    ''' </summary>
    <Fact>
    Public Sub PurchaseAndApprovalRefuseAnUnknownOrWrongParty()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddParty("C1", "MOHAN", "005", "JAIPUR", "")
                   Dim p = Ui.Menu(Of trnPurchase)(Function(m) m.mnuPurchase)
                   p.txtCsCode.Text = "NOSUCH"
                   Hit(p, "txtCsCode_KeyPress")
                   Assert.Contains("No Customer available.", Messages)
                   Assert.Equal("", p.txtCsCode.Text)
                   Ui.CloseAll()
                   ' Approval goods go only to a party of the approval group (777).
                   Messages.Clear()
                   Dim a = Ui.Menu(Of trnSampleIssue)(Function(m) m.mnuSampleIssue)
                   a.txtCsCode.Text = "C1"
                   Hit(a, "txtCsCode_KeyPress")
                   Assert.Contains("This is not a APPROVAL GOODS PARTY. Please Select Correct Party.", Messages)
                   ' The code is typed back in, since the refusal may have cleared it, so that
                   ' Save meets the wrong party a second time.
                   a.txtCsCode.Text = "C1"
                   a.cmdSave.PerformClick()
                   ' Two messages: one from the code's Enter and one from the save's own party
                   ' check.
                   Assert.Equal(2, Messages.Where(Function(m) m.StartsWith("This is not a APPROVAL")).Count)
                   Assert.Equal(0, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A sale challan runs on the sale form but has its own voucher type, its own Cno suffix and
    ''' its own number series. After it, a sale invoice still starts at 000001. 5 g at 7000 with
    ''' 2500 making is 37500, plus 3% is 38625, and stock drops 100 → 95.
    ''' </summary>
    <Fact>
    Public Sub J34_SaleChallanIsSavedAndNumberedApartFromInvoices()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   Dim f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSaleChallan)
                   Assert.Equal("Sale Challan", f.Text)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.txtPhone.Text = "9800000002"
                   Hit(f, "txtPhone_KeyPress")
                   f.txtPName.Text = "SITA"
                   SaleLine(f, "5", "7000")
                   f.cmdSave.PerformClick()
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("SALE CHALLAN", ct("VType"))
                   Assert.Equal("2627001CS000001JWCHALLAN", ct("Cno"))
                   Assert.Equal(38625.0, CDbl(ct("Cn_Net")))
                   Assert.Equal(95.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   Ui.CloseAll()
                   f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A supplier of this state gets the local purchase type, so the 3% tax is split into SGST and
    ''' CGST of 1.5% each. The item starts at 0 g so its pure weight afterwards is just this
    ''' challan's.
    ''' </summary>
    <Fact>
    Public Sub J39_PurchaseChallanFromALocalSupplierIsSavedWithCgstAndSgst()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 0)
                   AddParty("SUP2", "JAIPUR GOLD", "006", "JAIPUR", "08AAAAA2222A1Z2")
                   Dim f = Ui.Menu(Of trnPurchase)(Function(m) m.mnuPurchaseChallan)
                   Assert.Equal("Purchase Challan", f.Text)
                   f.txtVoucherNo.Text = "C-1"
                   f.txtCsCode.Text = "SUP2"
                   Hit(f, "txtCsCode_KeyPress")
                   Assert.Equal("GST PURCHASE 3% LOCAL", f.cboTaxType.Text)
                   Hit(f, "txtGSTno_KeyPress")
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   ' Column 6 gets 0.32 here; the pure weight stays 20 × 91.6% = 18.32 g, as the
                   ' existing note and the Item_Mas check show.
                   Cells(f.ItemGrid, 0, 3, "1", 4, "20", 5, "91.6", 6, "0.32", 7, "7000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(14, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   f.cmdSave.PerformClick()
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("PURCHASE CHALLAN", ct("VType"))
                   ' Pure weight 20 x 91.6% = 18.32 g at 7000 (the demo setup applies no purchase wastage).
                   Assert.Equal(128240.0, CDbl(ct("Cn_Gross")))
                   ' 1.5% of 128240 is 1923.6, and so is the CGST. 128240 + 3847.2 = 132087.2, and
                   ' Cn_Net holds 132087, a whole amount.
                   Assert.Equal(1923.6, CDbl(ct("Cn_SgstAmt")))
                   Assert.Equal(1923.6, CDbl(ct("Cn_CgstAmt")))
                   Assert.Equal(132087.0, CDbl(ct("Cn_Net")))
                   Assert.Equal(18.32, CDbl(Session.Scalar("SELECT Itm_PureWt FROM Item_Mas")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Opening stock adds the line's weight, pure weight and pieces to the item and opens a batch
    ''' under the code OS. Viewing a saved voucher disables Save; a failing modified save leaves
    ''' everything as it was; and New after it saves a second voucher beside the first.
    ''' </summary>
    <Fact>
    Public Sub J40_OpeningStockAddsToTheItemAndOpensABatch()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 0)
                   Dim f = Ui.Menu(Of trnOpeningStock)(Function(m) m.mnuOpeninStock)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.ItemGrid.Rows.Add()
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("GOLD", f.ItemGrid(2, 0).Value)
                   ' Columns 3 to 7 are 2 pieces, 50 g, 91.6%, 0 and 7000. The rate here applies
                   ' to 10 g: 50 × 0.916 = 45.8 g pure, and 45.8 × 7000 / 10 = 32060.
                   Cells(f.ItemGrid, 0, 3, "2", 4, "50", 5, "91.6", 6, "0", 7, "7000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(9, 0)
                   ' An arrow key into the pure weight column neither adds a line nor moves on.
                   Hit(f, "ItemGrid_KeyUp", New KeyEventArgs(Keys.Right))
                   Assert.Equal(1, f.ItemGrid.Rows.Count)
                   Assert.Equal(9, f.ItemGrid.CurrentCell.ColumnIndex)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("32060", f.txtGross.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The STOCK has been saved.", Messages)
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("OPENING STOCK", ct("VType"))
                   Assert.Equal(32060.0, CDbl(ct("Cn_Net")))
                   Dim im = One("SELECT * FROM Item_Mas")
                   Assert.Equal(50.0, CDbl(im("Itm_WBal")))
                   Assert.Equal(45.8, CDbl(im("Itm_PureWt")))
                   ' Itm_QBal counts pieces; the 2 pieces of the line are added to the item's 0.
                   Assert.Equal(2.0, CDbl(im("Itm_QBal")))
                   Dim bt = One("SELECT * FROM Batch_Trn")
                   Assert.Equal(50.0, CDbl(bt("Bt_WBal")))
                   ' An opening stock batch has no supplier, so its batch row is kept under the
                   ' party code OS.
                   Assert.Equal("OS", bt("Pr_Code"))
                   ' Add after viewing the saved voucher starts one that can be saved.
                   f.txtVoucherNo.Text = "1"
                   ' Entering a number on txtVoucherNo with Enter loads that saved voucher in view
                   ' mode, hence Save disabled.
                   Hit(f, "txtVoucherNo_KeyPress")
                   Assert.False(f.cmdSave.Enabled)
                   ' A modified save that fails (its PerGm emptied) undoes the old line's delete and stock change too.
                   f.cmdEdit.PerformClick()
                   ' Column 8 is the per-gram figure; emptying it makes the new line invalid so
                   ' the save fails after the old line would have been taken out.
                   f.ItemGrid(8, 0).Value = ""
                   f.cmdSave.PerformClick()
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   Assert.Equal(50.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   Assert.Equal(50.0, CDbl(Session.Scalar("SELECT Bt_WBal FROM Batch_Trn")))
                   f.cmdAdd.PerformClick()
                   ' New must turn Save back on after a voucher was viewed, or the next voucher
                   ' could not be saved.
                   Assert.True(f.cmdSave.Enabled)
                   ' That new voucher is saved as voucher 2 beside voucher 1, not over its header.
                   f.ItemGrid.Rows.Add()
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   ' A 10 g line for the second voucher; only its number is checked afterwards.
                   Cells(f.ItemGrid, 0, 3, "1", 4, "10", 5, "91.6", 6, "0", 7, "7000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(9, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   f.cmdSave.PerformClick()
                   Assert.Equal(2, Session.Rows("SELECT * FROM Consolidate_Trn WHERE VchrNo IN ('000001','000002')").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Old jewellery bought from a customer is saved as an OLD PURCHASE to that party, adding its
    ''' pure weight to the item and opening a batch under the customer's code. 10 g at 80% is 8 g
    ''' pure, and at 70000 for 10 g that is 8 × 7000 = 56000.
    ''' </summary>
    <Fact>
    Public Sub J41_OldJewelleryBoughtFromACustomerGoesIntoStock()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("OG", "OLD GOLD", "GOLD", 0)
                   AddParty("C1", "MOHAN", "005", "JAIPUR", "")
                   Dim f = Ui.Menu(Of trnOldJewPurchase)(Function(m) m.mnuOldJewellaryPurchase)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.txtCsCode.Text = "C1"
                   Hit(f, "txtCsCode_KeyPress")
                   Assert.Equal("MOHAN", f.txtCsName.Text)
                   f.ItemGrid.Rows.Add()
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   ' On this form the metal goes in column 2 by hand, and the rate in column 7 is
                   ' for 10 g, as on the opening stock form.
                   Cells(f.ItemGrid, 0, 2, "GOLD", 3, "1", 4, "10", 5, "80", 6, "0", 7, "70000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(9, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("56000", f.txtGross.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The PURCHASE has been saved.", Messages)
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("OLD PURCHASE", ct("VType"))
                   Assert.Equal("C1", ct("Pr_Code"))
                   Assert.Equal(56000.0, CDbl(ct("Cn_Net")))
                   Assert.Equal(8.0, CDbl(Session.Scalar("SELECT Itm_PureWt FROM Item_Mas")))
                   ' The batch carries the customer's code as its party, so the lot can be traced
                   ' to whom it came from.
                   Assert.Equal(10.0, CDbl(Session.Scalar("SELECT Bt_WBal FROM Batch_Trn WHERE Pr_Code='C1'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' An approval issue takes 5 g out of stock (100 → 95) and 4.58 g out of the pure weight (100 →
    ''' 95.42). The rest checks that each delete acts only on the voucher currently shown.
    ''' </summary>
    <Fact>
    Public Sub J35_ApprovalGoodsIssueTakesTheGoodsOutOfStock()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddParty("A1", "APPROVAL CUSTOMER", "777", "JAIPUR", "")
                   Dim f = Approval(Function(m) m.mnuSampleIssue)
                   Assert.Equal("Approval Goods Issue", f.HeaderText.Text)
                   ' The saved message reads as shown even for an issue voucher, and the assert
                   ' holds it to that exact text.
                   Assert.Contains("The SAMPLE RECEVING has been saved.", Messages)
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("SAMPLE ISSUE", ct("VType"))
                   Assert.Equal("000001", ct("VchrNo"))
                   Assert.Equal("A1", ct("Pr_Code"))
                   Assert.Equal(5.0, CDbl(Session.Scalar("SELECT Tr_WIss FROM Item_Trn")))
                   Dim im = One("SELECT * FROM Item_Mas")
                   Assert.Equal(95.0, CDbl(im("Itm_WBal")))
                   Assert.Equal(95.42, CDbl(im("Itm_PureWt")))
                   ' A two-line voucher 2, then voucher 1 viewed after it by number: deleting voucher 1 returns only its own 5 g.
                   f.cmdAdd.PerformClick()
                   f.txtCsCode.Text = "A1"
                   Hit(f, "txtCsCode_KeyPress")
                   For r = 0 To 1
                       ' Rows are added only when the grid has no row for r yet; after the first
                       ' line is closed the form may already have left a row there.
                       If f.ItemGrid.Rows.Count = r Then f.ItemGrid.Rows.Add()
                       f.ItemGrid.CurrentCell = f.ItemGrid(1, r)
                       PickFirstItem()
                       Hit(f, "ItemGrid_KeyPress")
                       ' Two lines of 2 g each; saved together they take stock from 95 to 91.
                       Cells(f.ItemGrid, r, 4, "1", 5, "2", 6, "91.6", 7, "0", 8, "7000")
                       f.ItemGrid.CurrentCell = f.ItemGrid(22, r)
                       Hit(f, "ItemGrid_KeyPress")
                   Next
                   f.cmdSave.PerformClick()
                   Assert.Equal(91.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   f.txtVoucherNo.Text = "2"
                   ' Although the voucher number is typed into txtVoucherNo, the handler that
                   ' loads a voucher on this form is txtRefNo_KeyPress.
                   Hit(f, "txtRefNo_KeyPress")
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtRefNo_KeyPress")
                   ' Voucher 1's single line has 1 piece, whereas voucher 2's lines would also
                   ' show 1, so the assert on column 4 only shows a line was loaded. The delete
                   ' that follows must return 5 g (91 → 96), not voucher 2's 4 g.
                   Assert.Equal("1", CStr(f.ItemGrid(4, 0).Value))
                   f.cmdDelete.PerformClick()
                   Assert.Equal(96.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' Voucher 2 shown, then a number with no voucher: no lines are shown, and Delete takes nothing away.
                   f.txtVoucherNo.Text = "2"
                   Hit(f, "txtRefNo_KeyPress")
                   f.txtVoucherNo.Text = "7"
                   Hit(f, "txtRefNo_KeyPress")
                   ' A number with no voucher clears the grid, so the voucher shown before it is
                   ' no longer what Delete would act on.
                   Assert.Equal(0, f.ItemGrid.Rows.Count)
                   f.cmdDelete.PerformClick()
                   ' Voucher 2's two stock lines remain after the Delete on the empty voucher.
                   Assert.Equal(2, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   ' Voucher 2 shown, then New: Delete on the blank voucher gives back none of voucher 2's stock.
                   f.txtVoucherNo.Text = "2"
                   Hit(f, "txtRefNo_KeyPress")
                   f.cmdAdd.PerformClick()
                   f.cmdDelete.PerformClick()
                   Assert.Equal(96.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A receive brings the 5 g back (95 → 100) as received weight and a received pure weight of
    ''' 4.58. Saving again straight after Modify must not receive it a second time. A party code
    ''' that does not exist stops the next voucher at Save.
    ''' </summary>
    <Fact>
    Public Sub J36_ApprovalGoodsReceiveBringsTheGoodsBack()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 95)
                   AddParty("A1", "APPROVAL CUSTOMER", "777", "JAIPUR", "")
                   Dim f = Approval(Function(m) m.mnuSampleReceive)
                   Assert.Equal("Approval Goods Receive", f.HeaderText.Text)
                   Assert.Equal("SAMPLE RECEIVE", One("SELECT * FROM Consolidate_Trn")("VType"))
                   Assert.Equal(5.0, CDbl(Session.Scalar("SELECT Tr_WRec FROM Item_Trn")))
                   Assert.Equal(4.58, CDbl(Session.Scalar("SELECT Tr_PureWRec FROM Item_Trn")))
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' Modify straight after the save and save again: the 5 g comes back once, not twice.
                   f.cmdEdit.PerformClick()
                   f.cmdSave.PerformClick()
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   ' The next voucher, to a party code that does not exist, is not saved.
                   f.cmdAdd.PerformClick()
                   f.txtCsCode.Text = "A9"
                   ' No Enter is played on the code here, so it is the save itself that finds
                   ' there is no such party.
                   f.cmdSave.PerformClick()
                   Assert.Contains("No Customer available.", Messages)
                   Assert.Equal(1, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Metal given out to a party is saved as a STOCK TRANSFER issuing its weight: 10 g at 91.6%
    ''' takes stock 100 → 90 and pure weight 100 → 90.84, valued at 9.16 × 7000 / 10 = 6412.
    ''' Removing the line on a modified voucher returns the metal, and the form's grid key handling
    ''' is checked on blank and finished lines.
    ''' </summary>
    <Fact>
    Public Sub J37_MetalGivenForOrnamentsIsSavedAsAStockTransfer()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddParty("K1", "KARIGAR", "006", "JAIPUR", "")
                   Dim f = Ui.Menu(Of trnMetalTfr)(Function(m) m.mnuMetalPayment)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.txtCsCode.Text = "K1"
                   Hit(f, "txtCsCode_KeyPress")
                   Assert.Equal("KARIGAR", f.txtCsName.Text)
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   ' ModalForms records the modal forms shown; picking the item on this form also
                   ' brings up a batch choice.
                   Assert.Contains("SelectBatch", ModalForms)
                   ' Column 8 takes the rate here, for 10 g; column 7 is left as the form fills
                   ' it.
                   Cells(f.ItemGrid, 0, 2, "GOLD", 3, "1", 4, "10", 5, "91.6", 6, "0", 8, "7000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(10, 0)
                   ' An arrow key into the amount column neither adds a line nor moves on.
                   Hit(f, "ItemGrid_KeyUp", New KeyEventArgs(Keys.Right))
                   Assert.Equal(1, f.ItemGrid.Rows.Count)
                   Assert.Equal(10, f.ItemGrid.CurrentCell.ColumnIndex)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("6412", f.txtGross.Text)
                   Assert.Equal("1", f.txtPcs.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The STOCK TRANSFER has been saved.", Messages)
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("STOCK TRANSFER", ct("VType"))
                   Assert.Equal("K1", ct("Pr_Code"))
                   Assert.Equal(10.0, CDbl(Session.Scalar("SELECT Tr_WIss FROM Item_Trn")))
                   Dim im = One("SELECT * FROM Item_Mas")
                   Assert.Equal(90.0, CDbl(im("Itm_WBal")))
                   Assert.Equal(90.84, CDbl(im("Itm_PureWt")))
                   ' Modify, remove the line and save: the removed line's metal comes back to stock.
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtVoucherNo_KeyPress")
                   f.cmdEdit.PerformClick()
                   ' The current cell is put on the only row so Remove knows which line to take
                   ' out.
                   f.ItemGrid.CurrentCell = f.ItemGrid(0, 0)
                   ' Removing the line before saving leaves the modified voucher with no lines,
                   ' and its save must give the 10 g back (90 → 100).
                   f.cmdRemove.PerformClick()
                   f.cmdSave.PerformClick()
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   ' A new voucher after it is saved as voucher 2 beside voucher 1, not over its header.
                   f.cmdAdd.PerformClick()
                   ' Remove on its still empty grid removes nothing and goes on.
                   f.cmdRemove.PerformClick()
                   f.txtCsCode.Text = "K1"
                   Hit(f, "txtCsCode_KeyPress")
                   ' Enter in the amount column of the still blank line goes back to its name.
                   f.ItemGrid.CurrentCell = f.ItemGrid(10, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   ' On a line with no item, Enter in the amount column sends the cursor back to
                   ' column 0 rather than closing the line.
                   Assert.Equal(0, f.ItemGrid.CurrentCell.ColumnIndex)
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   Cells(f.ItemGrid, 0, 2, "GOLD", 3, "1", 4, "10", 5, "91.6", 6, "0", 8, "7000")
                   f.ItemGrid.CurrentCell = f.ItemGrid(10, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   f.cmdSave.PerformClick()
                   Assert.Equal(2, Session.Rows("SELECT * FROM Consolidate_Trn WHERE VchrNo IN ('000001','000002')").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A services bill is priced from Service_Mas (2 × 250 = 500) and posted as a cash debit to CS
    ''' and a credit to S005 in both the ledger and the party balances, then sent to the viewer at
    ''' once. Saving again keeps the cash ledger's group. A re-save whose old postings cannot be
    ''' deleted, or a modified save that fails, leaves the original lines and postings in place.
    ''' </summary>
    <Fact>
    Public Sub J42_ServicesBillIsSavedPostedAndPrinted()
        Ui.Run(Sub()
                   Session.Start()
                   Session.Scalar("INSERT INTO Service_Mas (Code,Services,Rate) VALUES ('P1','POLISHING',250)")
                   Dim f = Ui.Menu(Of trnServices)(Function(m) m.mnuServicesBill)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.txtCustName.Text = "RAVI"
                   Hit(f, "txtCustName_KeyPress")
                   ' The service code goes into column 0; Enter in column 1 looks it up and fills
                   ' its name.
                   f.Grid(0, 0).Value = "P1"
                   f.Grid.CurrentCell = f.Grid(1, 0)
                   Hit(f, "Grid_KeyPress")
                   Assert.Equal("POLISHING", f.Grid(1, 0).Value)
                   ' Column 3 is the quantity; Enter in column 4 prices the line at quantity times
                   ' the rate, 2 × 250 = 500.
                   f.Grid(3, 0).Value = "2"
                   f.Grid.CurrentCell = f.Grid(4, 0)
                   Hit(f, "Grid_KeyPress")
                   Assert.Equal("500", f.txtTotalAmount.Text)
                   f.cmdSave.PerformClick()
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal("SERVICES", ct("VType"))
                   Assert.Equal("000001", ct("VchrNo"))
                   Assert.Equal(500.0, CDbl(ct("Cn_Net")))
                   Assert.Equal("RAVI", ct("Cn_Person"))
                   Assert.Equal("P1", One("SELECT * FROM Item_Trn WHERE VType='SERVICE'")("Itm_Code"))
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Ld_AmtDr FROM Ledger_Trn WHERE Pr_Code='CS'")))
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='S005'")))
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='CS'")))
                   Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Pr_CAmtCr FROM Party_Mas WHERE Pr_Code='S005'")))
                   ' Message2 in Sale_Message holds the bill's heading, the same text the report
                   ' is named with below.
                   Assert.Equal("SERVICE CHARGES", Session.Scalar("SELECT Message2 FROM Sale_Message"))
                   ' The bill goes to the viewer at once (an MDI child of the program's main window).
                   Assert.Equal("SERVICE CHARGES", ReportName)
                   ' The print sets LedgerCno to the bill's Cno, the same global the ledgers use
                   ' to open a bill.
                   Assert.Equal(ct("Cno"), LedgerCno)
                   ' Saved again, the cash sale posting keeps the cash sale ledger's group; an edited
                   ' bill whose old postings cannot be deleted (held elsewhere) is not saved with them twice.
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtVoucherNo_KeyPress")
                   ' Save is clicked without Edit, so the voucher is saved again over its own
                   ' postings.
                   f.cmdSave.PerformClick()
                   Assert.Equal("005", Session.Scalar("SELECT Grp_Code FROM Ledger_Trn WHERE Pr_Code='CS'"))
                   ' The trigger aborts every delete on Ledger_Trn, so the re-save cannot clear
                   ' the old postings and must not add a second pair beside them.
                   Session.Scalar("CREATE TRIGGER Held BEFORE DELETE ON Ledger_Trn BEGIN SELECT RAISE(ABORT, 'held'); END")
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtVoucherNo_KeyPress")
                   f.cmdSave.PerformClick()
                   ' Still the original debit and credit pair: nothing was added while the old
                   ' postings could not be removed.
                   Assert.Equal(2, Session.Rows("SELECT * FROM Ledger_Trn").Rows.Count)
                   Session.Scalar("DROP TRIGGER Held")
                   ' An edited bill whose save fails (the ledgers' table gone) keeps its old lines and postings.
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtVoucherNo_KeyPress")
                   f.cmdEdit.PerformClick()
                   ' Dropping Party_Mas breaks the save where it updates the party balances, after
                   ' the old lines would have been removed.
                   Session.Scalar("DROP TABLE Party_Mas")
                   f.cmdSave.PerformClick()
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn WHERE VType='SERVICE'").Rows.Count)
                   Assert.Equal(2, Session.Rows("SELECT * FROM Ledger_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A barcode is built from the item code, gross weight, net weight and carat joined by dashes,
    ''' stored in tblBarCode, and printed as one label per copy asked for. Two items whose digits
    ''' run together must still get different barcodes.
    ''' </summary>
    <Fact>
    Public Sub J43_BarcodeIsGeneratedStoredAndItsLabelsPrinted()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("101", "GOLD CHAIN", "GOLD", 100)
                   Dim f = Ui.Menu(Of frmBarCodePrinting)(Function(m) m.mnuBarCodePrinting)
                   f.dgv.Rows.Add()
                   f.dgv.CurrentCell = f.dgv(1, 0)
                   PickFirstItem()
                   Hit(f, "dgv_KeyPress")
                   Assert.Equal("GOLD CHAIN", f.dgv(1, 0).Value)
                   ' Columns 2, 3 and 4 take the gross weight, net weight and carat; column 6 is
                   ' the number of labels. Enter in column 5 builds the code, here
                   ' 101-5.5-5.25-22.
                   Cells(f.dgv, 0, 2, "5.5", 3, "5.25", 4, "22", 6, "2")
                   f.dgv.CurrentCell = f.dgv(5, 0)
                   Hit(f, "dgv_KeyPress")
                   Assert.Equal("101-5.5-5.25-22", f.dgv(5, 0).Value)
                   Dim bc = One("SELECT * FROM tblBarCode")
                   Assert.Equal("101", bc("Itm_Code"))
                   Assert.Equal(5.25, CDbl(bc("Net_Wt")))
                   f.cmdPrint.PerformClick()
                   Assert.Equal("BARCODE", ReportName)
                   Assert.True(Application.OpenForms.OfType(Of rptViewer2)().Any())
                   ' The label rows are in Tempfile on the TCn connection, so they are counted
                   ' through a command made on that connection. Each label text is wrapped in
                   ' asterisks, the start and stop characters of Code 39, and the count of 2
                   ' matches column 6.
                   Dim cmd = Session.Db("OleDbCommand", "SELECT Count(*) FROM Tempfile WHERE TFld1='*101-5.5-5.25-22*'", TCn)
                   Assert.Equal(2, CInt(cmd.ExecuteScalar()))
                   ' Item 10 at 15.5 g gross has digits that run together like item 101's: it gets its
                   ' own barcode and leaves item 101's row as it was.
                   AddItem("10", "GOLD BANGLE", "GOLD", 100)
                   f.dgv.Rows.Add()
                   ' Without the dashes, item 10 at 15.5 g and item 101 at 5.5 g give the same run
                   ' of characters (1015.5 followed by the same net weight and carat), which is
                   ' the case this row sets up.
                   Cells(f.dgv, 1, 0, "10", 1, "GOLD BANGLE", 2, "15.5", 3, "5.25", 4, "22")
                   f.dgv.CurrentCell = f.dgv(5, 1)
                   Hit(f, "dgv_KeyPress")
                   Assert.NotEqual(f.dgv(5, 0).Value, f.dgv(5, 1).Value)
                   Assert.Equal(2, Session.Rows("SELECT * FROM tblBarCode").Rows.Count)
                   ' Row 0's barcode still leads to item 101, so the new row did not overwrite it.
                   Assert.Equal("101", Session.Scalar("SELECT Itm_Code FROM tblBarCode WHERE BarCode=?", f.dgv(5, 0).Value))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The tax type follows the buyer. A ledger party of another state, or a cash customer whose
    ''' GSTIN starts with another state's code, pays IGST at 3% of the 80000 taxable value (2400). A
    ''' GSTIN of this state splits it into CGST and SGST of 1200 each.
    ''' </summary>
    <Fact>
    Public Sub SaleTaxIsLocalOrInterStateByTheBuyersStateOrGstin()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddParty("D1", "DELHI TRADERS", "005", "NEW DELHI", "")
                   ' A party of another state: IGST at 3% on the whole taxable value.
                   Dim f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
                   f.txtPCode.Text = "D1"
                   Hit(f, "txtPCode_KeyPress")
                   Assert.Equal("GST SALE 3% INTERSTATE", f.cboTaxType.Text)
                   SaleLine(f, "10", "7500")
                   Assert.Equal("2400", f.txtIGSTAmt.Text)
                   Assert.Equal("0", f.txtSGSTAmt.Text)
                   f.cmdSave.PerformClick()
                   Dim ct = One("SELECT * FROM Consolidate_Trn")
                   Assert.Equal(2400.0, CDbl(ct("Cn_IgstAmt")))
                   Assert.Equal("D1", ct("Pr_Code"))
                   Dim lt = One("SELECT Sum(Ld_AmtDr) AS Dr, Sum(Ld_AmtCr) AS Cr FROM Ledger_Trn")
                   Assert.Equal(CDbl(lt("Dr")), CDbl(lt("Cr")))
                   ' The whole 2400 IGST is credited to the ##IGSTST3 account.
                   Assert.Equal(2400.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='##IGSTST3'")))
                   Ui.CloseAll()
                   ' A cash customer whose GSTIN is of another state (27): IGST; one of this state (08): SGST and CGST.
                   f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
                   f.txtGSTno.Text = "27AAAAA1111A1Z1"
                   Hit(f, "txtGSTno_KeyPress")
                   ' The GSTIN's Enter handler sets the IGST box before any line is entered, so
                   ' the line is taxed as interstate from the start.
                   Assert.True(f.chkIGST.Checked)
                   SaleLine(f, "10", "7500")
                   Assert.Equal("2400", f.txtIGSTAmt.Text)
                   Ui.CloseAll()
                   f = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
                   f.txtGSTno.Text = "08AAAAA1111A1Z1"
                   Hit(f, "txtGSTno_KeyPress")
                   SaleLine(f, "10", "7500")
                   Assert.Equal("1200", f.txtCGSTAmt.Text)
                   Assert.Equal("0", f.txtIGSTAmt.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A gold line of 80000 and a silver line of 90000 (150 g × 100 plus 150 × 500 making) are each
    ''' credited separately to ##LGSTS3 by metal, and deleting the bill removes its Cash_Trn row.
    ''' Then a bill discount is shared between lines, and a silver line with no making type counts
    ''' only its metal.
    ''' </summary>
    <Fact>
    Public Sub J33_AGoldAndSilverBillCreditsEachMetalItsShareAndItsDeleteTakesTheBuyerRow()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddItem("S001", "SILVER BOWL", "SILVER", 1000)
                   Dim f = Sale("9800000001", "RAM LAL")
                   ' The silver line goes onto row 1, the row the gold line's Enter left, and the
                   ' help is searched for SILVER so the second item is picked.
                   SaleLine(f, "150", "100", "SILVER")
                   f.cmdSave.PerformClick()
                   Assert.Equal(80000.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='##LGSTS3' AND Ld_Metal='GOLD'")))
                   Assert.Equal(90000.0, CDbl(Session.Scalar("SELECT Ld_AmtCr FROM Ledger_Trn WHERE Pr_Code='##LGSTS3' AND Ld_Metal='SILVER'")))
                   Dim lt = One("SELECT Sum(Ld_AmtDr) AS Dr, Sum(Ld_AmtCr) AS Cr FROM Ledger_Trn")
                   Assert.Equal(CDbl(lt("Dr")), CDbl(lt("Cr")))
                   f.cmdDelete.PerformClick()
                   Assert.Equal(0, Session.Rows("SELECT * FROM Cash_Trn").Rows.Count)
                   Ui.CloseAll()
                   ' Lines of 80000 and 90000 again, the customer paying 174070: a bill discount of 1000 is shared
                   ' between the lines, so their taxable values add up to the bill's 169000.
                   f = Sale("9800000002", "SHYAM LAL")
                   SaleLine(f, "150", "100", "SILVER")
                   ' Two lines of 170000 with 3% tax would be 175100. Typing the amount paid,
                   ' 174070, and pressing Enter works the discount back: 174070 / 1.03 = 169000,
                   ' so the discount is 1000.
                   f.txtInvAmt.Text = "174070"
                   Hit(f, "txtInvAmt_KeyPress")
                   Assert.Equal("1000", f.txtDisAmt.Text)
                   f.cmdSave.PerformClick()
                   Assert.Equal(169000.0, CDbl(Session.Scalar("SELECT CN_SGSTTaxableAmt FROM Consolidate_Trn")))
                   Assert.Equal(169000.0, CDbl(Session.Scalar("SELECT Sum(Tr_TaxableAmt) FROM Item_Trn")))
                   ' The 1000 is shared in proportion to each line: 80000 − 1000 × 80000 / 170000
                   ' = 80000 − 470.59 = 79529.41 for the gold line, and the silver line takes the
                   ' rest so the two add to 169000.
                   Assert.Equal(79529.41, CDbl(Session.Scalar("SELECT Tr_TaxableAmt FROM Item_Trn WHERE SLNO=1")))
                   Ui.CloseAll()
                   ' A silver line with no making type after the gold line's making of 5000 is saved at
                   ' its metal value alone, as the screen totals it.
                   f = Sale("9800000003", "MOHAN LAL")
                   SaleLine(f, "150", "100", "SILVER")
                   ' With column 13 emptied, the silver line's 500 making has no type, so only its
                   ' metal, 150 × 100 = 15000, is counted and 80000 + 15000 = 95000.
                   f.ItemGrid(13, 1).Value = ""
                   f.ItemGrid.CurrentCell = f.ItemGrid(16, 1)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("95000", f.txtTaxableAmt.Text)
                   f.cmdSave.PerformClick()
                   Assert.Equal(15000.0, CDbl(Session.Scalar("SELECT i.Tr_TaxableAmt FROM Item_Trn i, Cash_Trn c WHERE i.Cno=c.Cno AND c.Name='MOHAN LAL' AND i.SLNO=2")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The same checks run once for an issue and once for a receipt. A modified save made to fail
    ''' leaves the line and the stock as saved; Delete then puts the item back to 100 g, 100 pure
    ''' and 0 pieces; and a second Delete changes nothing more.
    ''' </summary>
    <Fact>
    Public Sub J36_DeletingAnApprovalIssueOrReceiptTakesBackTheStockItMoved()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 100)
                   AddParty("A1", "APPROVAL CUSTOMER", "777", "JAIPUR", "")
                   For Each item In New Func(Of MainForm, ToolStripItem)() {Function(m) m.mnuSampleIssue, Function(m) m.mnuSampleReceive}
                       Dim f = Approval(item)
                       f.txtVoucherNo.Text = "1"
                       Hit(f, "txtRefNo_KeyPress")
                       ' A modified save that fails (its Per / Gm emptied) undoes the old line's delete and stock move too.
                       Dim saved = CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas"))
                       f.cmdEdit.PerformClick()
                       ' Column 9 is the Per / Gm cell; emptying it makes the new line invalid so
                       ' the save fails.
                       f.ItemGrid(9, 0).Value = ""
                       f.cmdSave.PerformClick()
                       Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                       Assert.Equal(saved, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                       ' The voucher is loaded again after the failed save so the delete acts on
                       ' it as saved.
                       Hit(f, "txtRefNo_KeyPress")
                       f.cmdDelete.PerformClick()
                       f.cmdDelete.PerformClick() ' a second Delete gives back nothing more
                       Dim im = One("SELECT * FROM Item_Mas")
                       Assert.Equal(100.0, CDbl(im("Itm_WBal")))
                       Assert.Equal(100.0, CDbl(im("Itm_PureWt")))
                       Assert.Equal(0.0, CDbl(im("Itm_QBal")))
                       Ui.CloseAll()
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' With the day's rate row dated today and marked as quoted per gram, Enter in the purity
    ''' column fills the line's rate as 75000 and the valuation becomes 9.16 × 75000 = 687000, not
    ''' divided by 10 as on the earlier transfer. It also checks that a failing modified save and a
    ''' failing delete change nothing.
    ''' </summary>
    <Fact>
    Public Sub J37_MetalTransferTakesTheDaysRateAndItsDeleteReturnsTheStock()
        Ui.Run(Sub()
                   Session.Start()
                   ' The seed's rate row is dated; the voucher looks up the rate of its own date, today, here quoted per gram.
                   Session.Scalar("UPDATE DailyRatesMas SET Today_date=?, GoldGm=1", Date.Today)
                   AddItem("G101", "GOLD RING", "GOLD", 100)
                   AddParty("K1", "KARIGAR", "006", "JAIPUR", "")
                   Dim f = Ui.Menu(Of trnMetalTfr)(Function(m) m.mnuMetalPayment)
                   f.txtCsCode.Text = "K1"
                   Hit(f, "txtCsCode_KeyPress")
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   Cells(f.ItemGrid, 0, 2, "GOLD", 3, "1", 4, "10", 5, "91.6", 6, "0")
                   ' Enter in column 3 is where the form fetches the rate into column 8 and sets
                   ' column 6 to 0.
                   f.ItemGrid.CurrentCell = f.ItemGrid(3, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("75000", f.ItemGrid(8, 0).Value)
                   Assert.Equal("0", f.ItemGrid(6, 0).Value)
                   f.ItemGrid.CurrentCell = f.ItemGrid(10, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   Assert.Equal("687000", f.txtGross.Text)
                   f.cmdSave.PerformClick()
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtVoucherNo_KeyPress")
                   ' A modified save that fails (its PerGm emptied) undoes the old line's delete and stock return too.
                   f.cmdEdit.PerformClick()
                   ' Column 9 is the PerGm cell; with it empty the save fails after the old line
                   ' was taken back.
                   f.ItemGrid(9, 0).Value = ""
                   f.cmdSave.PerformClick()
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   ' 90 is the balance after the 10 g issue, so the failed save neither returned
                   ' the 10 g nor issued it again.
                   Assert.Equal(90.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   Hit(f, "txtVoucherNo_KeyPress")
                   f.cmdDelete.PerformClick()
                   Assert.Equal(0, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Dim im = One("SELECT * FROM Item_Mas")
                   Assert.Equal(100.0, CDbl(im("Itm_WBal")))
                   Assert.Equal(100.0, CDbl(im("Itm_PureWt")))
                   ' An item code with an apostrophe makes the old line's stock return fail: a modified save
                   ' and a delete are then undone whole, and neither takes the stock out twice or says done.
                   Session.Scalar("UPDATE Item_Mas SET Itm_Code='G''101'")
                   f.cmdAdd.PerformClick()
                   f.txtCsCode.Text = "K1"
                   Hit(f, "txtCsCode_KeyPress")
                   f.ItemGrid.CurrentCell = f.ItemGrid(1, 0)
                   PickFirstItem()
                   Hit(f, "ItemGrid_KeyPress")
                   Cells(f.ItemGrid, 0, 2, "GOLD", 3, "1", 4, "10", 5, "91.6", 6, "0")
                   f.ItemGrid.CurrentCell = f.ItemGrid(10, 0)
                   Hit(f, "ItemGrid_KeyPress")
                   ' This new transfer saves and takes the stock from 100 to 90 again.
                   f.cmdSave.PerformClick()
                   Hit(f, "txtVoucherNo_KeyPress")
                   f.cmdEdit.PerformClick()
                   ' Modify and save without changes: the save has to return the old line's stock
                   ' first, that step fails on the code, and the whole save is undone, so the
                   ' balance stays at 90.
                   f.cmdSave.PerformClick()
                   Assert.Equal(90.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                   Hit(f, "txtVoucherNo_KeyPress")
                   f.cmdDelete.PerformClick()
                   ' The delete must not report success, and its single stock line must still be
                   ' there.
                   Assert.NotEqual("Records Delete!", Messages.Last())
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' One lambda drives both the opening stock and the old jewellery forms, since their grids
    ''' share the same columns and handlers. Each saves a 2-piece, 50 g line that opens a 50 g
    ''' batch, then is reloaded by number and deleted. After the delete no header, stock line or
    ''' posting is left, and the item and batch balances are 0 again.
    ''' </summary>
    <Fact>
    Public Sub J40_J41_DeletedOpeningStockAndOldPurchaseLeaveNoRowsAndTakeBackTheirLots()
        Ui.Run(Sub()
                   Session.Start()
                   AddItem("G001", "GOLD RING", "GOLD", 0)
                   AddParty("C1", "MOHAN", "005", "JAIPUR", "")
                   Dim run = Sub(g As DataGridView, no As TextBox, save As Button, del As Button)
                                 g.Rows.Add()
                                 g.CurrentCell = g(1, 0)
                                 PickFirstItem()
                                 ' FindForm gives the form that owns the grid, whose
                                 ' ItemGrid_KeyPress handles the grid's keys.
                                 Hit(g.FindForm(), "ItemGrid_KeyPress")
                                 Cells(g, 0, 2, "GOLD", 3, "2", 4, "50", 5, "91.6", 6, "0", 7, "7000")
                                 g.CurrentCell = g(9, 0)
                                 Hit(g.FindForm(), "ItemGrid_KeyPress")
                                 save.PerformClick()
                                 ' The batch total is summed because the old jewellery run adds
                                 ' its batch after the opening stock's has been emptied.
                                 Assert.Equal(50.0, CDbl(Session.Scalar("SELECT Sum(Bt_WBal) FROM Batch_Trn")))
                                 no.Text = "1"
                                 Hit(g.FindForm(), "txtVoucherNo_KeyPress")
                                 del.PerformClick()
                                 Assert.Contains("Records Delete!", Messages)
                                 For Each t In {"Consolidate_Trn", "Item_Trn", "Ledger_Trn"}
                                     Assert.Equal(0, Session.Rows("SELECT * FROM " & t).Rows.Count)
                                 Next
                                 Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas")))
                                 Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Sum(Bt_WBal) FROM Batch_Trn")))
                             End Sub
                   Dim o = Ui.Menu(Of trnOpeningStock)(Function(m) m.mnuOpeninStock)
                   run(o.ItemGrid, o.txtVoucherNo, o.cmdSave, o.cmdDelete)
                   Dim j = Ui.Menu(Of trnOldJewPurchase)(Function(m) m.mnuOldJewellaryPurchase)
                   ' The old jewellery form needs its customer before any line, so C1 is entered
                   ' before the shared steps run.
                   j.txtCsCode.Text = "C1"
                   Hit(j, "txtCsCode_KeyPress")
                   run(j.ItemGrid, j.txtVoucherNo, j.cmdSave, j.cmdDelete)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A saved services bill reopens by number with its customer, service code and 500 line amount.
    ''' A delete blocked at the postings keeps the whole bill and shows no success message. Once the
    ''' block is lifted, the delete clears the header, lines and postings and takes the cash party's
    ''' debit balance back to 0.
    ''' </summary>
    <Fact>
    Public Sub J42_ASavedServicesBillOpensWithItsLinesAndIsDeletedWhole()
        Ui.Run(Sub()
                   Session.Start()
                   Session.Scalar("INSERT INTO Service_Mas (Code,Services,Rate) VALUES ('P1','POLISHING',250)")
                   Dim f = Ui.Menu(Of trnServices)(Function(m) m.mnuServicesBill)
                   f.txtCustName.Text = "RAVI"
                   Hit(f, "txtCustName_KeyPress")
                   f.Grid(0, 0).Value = "P1"
                   f.Grid.CurrentCell = f.Grid(1, 0)
                   Hit(f, "Grid_KeyPress")
                   f.Grid(3, 0).Value = "2"
                   f.Grid.CurrentCell = f.Grid(4, 0)
                   Hit(f, "Grid_KeyPress")
                   f.cmdSave.PerformClick()
                   Ui.CloseAll()
                   f = Ui.Menu(Of trnServices)(Function(m) m.mnuServicesBill)
                   f.txtVoucherNo.Text = "1"
                   Hit(f, "txtVoucherNo_KeyPress")
                   Assert.Equal("RAVI", f.txtCustName.Text)
                   Assert.Equal("P1", f.Grid(0, 0).Value)
                   ' The line amount may be stored as a number, so it is compared as text.
                   Assert.Equal("500", f.Grid(4, 0).Value.ToString)
                   ' A delete whose postings cannot be deleted (held elsewhere) keeps the whole bill.
                   Session.Scalar("CREATE TRIGGER Held BEFORE DELETE ON Ledger_Trn BEGIN SELECT RAISE(ABORT, 'held'); END")
                   f.cmdDelete.PerformClick()
                   Assert.Equal(1, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Assert.DoesNotContain("Service Bill Deleted.", Messages)
                   Session.Scalar("DROP TRIGGER Held")
                   ' With the trigger dropped the same voucher is still loaded, so this Delete
                   ' removes it whole.
                   f.cmdDelete.PerformClick()
                   For Each t In {"Consolidate_Trn", "Item_Trn", "Ledger_Trn"}
                       Assert.Equal(0, Session.Rows("SELECT * FROM " & t).Rows.Count)
                   Next
                   ' The 500 debit that the save added to the cash party's balance is taken off
                   ' again by the delete.
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='CS'")))
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
