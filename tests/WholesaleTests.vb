Imports System.Reflection

''' <summary>The Wholesale Shop menu: kachhi sale and purchase, cash, samples, opening stock, pakka silver, manufacturing.</summary>
Public Class WholesaleTests

    ''' <summary>Runs a SQL statement on the company database (test data the masters would have made).</summary>
    Friend Shared Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        ' Opens the shared company connection only when it is closed, so every seeding call can
        ' reuse whatever state the session left it in.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The command is built through Session.Db by type name, so Exec runs on the same
        ' connection that the forms under test read.
        Dim cmd = Session.Db("OleDbCommand", sql, CurrConn)
        For Each v In values
            ' The parameter name "?" carries no meaning: the values are bound by position, so they
            ' must be passed in the order their placeholders appear in the SQL.
            cmd.Parameters.AddWithValue("?", v)
        Next
        ' Runs the statement without reading any result. A failing insert throws here and stops
        ' the test before any form is opened.
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>A customer P1 and two silver items, as the masters save them.</summary>
    Friend Shared Sub Masters()
        ' P1 sits in group 014 with every opening balance set to 0. Later tests use it as the
        ' ordinary customer, and the sample tests show that this group is refused as an approval
        ' party.
        Exec("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,City_Name,Pr_Address,City_Pin,Pr_Phone,Pr_OBalDr,Pr_ObalCr,Pr_SilverOpenK,Pr_OBalDrK,Pr_OBalCrK) VALUES ('P1','RAM TRADERS','014','001','JAIPUR','MAIN ROAD','302001','12345',0,0,0,0,0)")
        ' AP1 sits in group 777. It is the only party the sample tests accept, and its address and
        ' phone are a dash.
        Exec("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,City_Name,Pr_Address,City_Pin,Pr_Phone) VALUES ('AP1','APPROVAL HOUSE','777','001','JAIPUR','-','302001','-')")
        ' SIL1 carries Itm_IGST 3, which matches the 3% GST cases in the pakka tests. Both items
        ' start with zero quantity and weight balances.
        Exec("INSERT INTO Item_Mas (Itm_Code,Itm_Name,Company_code,Metal_Name,Itm_QBal,Itm_WBal,Itm_IGST) VALUES ('SIL1','SILVER PAYAL','001','SILVER',0,0,3)")
        ' SIL2 is used for silver received or bought back, apart from SIL1's lots. Its IGST column
        ' is left out of the insert.
        Exec("INSERT INTO Item_Mas (Itm_Code,Itm_Name,Company_code,Metal_Name,Itm_QBal,Itm_WBal) VALUES ('SIL2','SILVER 49','001','SILVER',0,0)")
    End Sub

    ''' <summary>Rows of the work table in Temp.mdb, which the printed reports read.</summary>
    Friend Shared Function TempRows(ByVal sql As String) As DataTable
        Dim t As New DataTable
        ' Reads through TCn, not CurrConn, because the print step writes its work rows to that
        ' second database. Fill creates the columns from the query.
        Session.Db("OleDbDataAdapter", sql, TCn).Fill(t)
        Return t
    End Function

    ''' <summary>Sends a key to a form's own KeyPress handler (the grids and boxes act on Enter there).</summary>
    Friend Shared Sub Press(ByVal f As Form, ByVal handler As String, Optional ByVal key As Char = ChrW(13))
        ' Calls the form's non-public instance handler by its exact name, with the form as sender
        ' and the chosen key, which defaults to Enter (character 13). If the name does not match,
        ' GetMethod returns Nothing and the Invoke call fails.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>
    ''' Writes values into one grid row by column index, so the caller's argument positions must
    ''' follow the grid's column order.
    ''' </summary>
    Friend Shared Sub Cells(ByVal g As DataGridView, ByVal row As Integer, ByVal ParamArray values() As Object)
        ' Adds rows until the row index exists. The placeholder new row is not counted when
        ' AllowUserToAddRows is on. For example, a grid holding only that placeholder counts 1 - 1
        ' = 0, and 0 <= 0 adds one real row for row 0.
        While g.Rows.Count - If(g.AllowUserToAddRows, 1, 0) <= row
            g.Rows.Add()
        End While
        For c As Integer = 0 To values.Length - 1
            ' Nothing skips a cell, which keeps computed or default values such as the net weight
            ' column untouched. Calling Cells with no values only makes sure the row exists.
            If values(c) IsNot Nothing Then g(c, row).Value = values(c)
        Next
    End Sub

    ''' <summary>Enters a grid cell and presses Enter there, as the user does at the end of a line.</summary>
    Friend Shared Sub EnterAt(ByVal f As Form, ByVal grid As String, ByVal col As Integer, ByVal row As Integer)
        ' Both handlers are looked up as non-public instance methods, so grid must be the
        ' control's field name exactly as the form's handlers are named.
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The cell-enter handler runs first so the form records which cell is current. The key
        ' handler that follows then acts on that column and row.
        f.GetType().GetMethod(grid & "_CellEnter", flags).Invoke(f, New Object() {f, New DataGridViewCellEventArgs(col, row)})
        ' Enter is pressed with the form as sender, just as Press does for text boxes.
        Press(f, grid & "_KeyPress")
    End Sub

    ''' <summary>Answers the item list with an item (masItem hands its pick back through ICode and IName) and picks a lot.</summary>
    Friend Shared Function PickItem(ByVal code As String, ByVal name As String, Optional ByVal lot As Integer = 0) As Action(Of Form)
        ' The lambda is meant for Ui.OnModal, so it runs on each modal form that opens and ignores
        ' any form that is neither the item list nor the lot picker.
        Return Sub(m)
                   If TypeOf m Is masItem Then
                       ' ICode and IName are the shared values that the calling form reads after
                       ' the item list closes. They must be set before Close.
                       ICode = code
                       IName = name
                       m.Close()
                   ElseIf TypeOf m Is SelectBatch Then
                       Dim b = DirectCast(m, SelectBatch)
                       ' Selects the lot row by index, defaulting to 0, the first lot listed, in
                       ' column 0. Enter on the picker's grid then confirms it.
                       b.batchGrid.CurrentCell = b.batchGrid(0, lot)
                       Press(b, "batchGrid_KeyPress")
                   End If
               End Sub
    End Function

    ''' <summary>Opens Wholesale Shop > Sale and enters one sold line and one line of silver received.</summary>
    Friend Shared Function KachhiSale() As trnSaleKachhiWS
        ' The selector lambda picks which main-menu item is clicked; ToolStripMenuItem4 opens this
        ' kachhi sale form.
        Dim f = Ui.Menu(Of trnSaleKachhiWS)(Function(m) m.ToolStripMenuItem4)
        f.txtCsCode.Text = "P1"
        ' Enter on the party code fills the name and the voucher details. The code must be typed
        ' before Enter, because the handler reads the text box.
        Press(f, "txtCsCode_KeyPress")
        ' weight 100, 2 pcs, packing 0.5 each, tunch 60 + wastage 5, rate 50, labour 10 per piece
        Cells(f.dgvSale, 0, "SILVER PAYAL", "100", "2", "0.5", Nothing, "60", "5", Nothing, "50", "10", "PCS", "SIL1")
        ' Columns follow the received grid: name, 1 piece, weight 20, tunch 100, item code SIL2 in
        ' column 6, and rate 50 in column 8. This gives 20 g of fine silver received, worth 20 ×
        ' 50 = 1000.
        Cells(f.dgvRecd, 0, "SILVER 49", "1", "20", "100", Nothing, Nothing, "SIL2", Nothing, "50")
        ' Enter on column 10, the unit cell, closes the sold line and makes the form work out its
        ' totals. The returned form is left open for the test to save.
        EnterAt(f, "dgvSale", 10, 0)
        Return f
    End Function

    ''' <summary>
    ''' Traces one kachhi sale from entry through totals, saving and printing. Each asserted figure
    ''' is shown worked out below.
    ''' </summary>
    <Fact>
    Public Sub J21_KachhiSaleSavesFineMetalLabourAndBalanceAndPrints()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = KachhiSale()
                   ' A fresh session gives the first voucher number 1.
                   Assert.Equal("1", f.txtRefNo.Text)
                   Assert.Equal("RAM TRADERS", f.txtCsName.Text)
                   ' Net weight = 100 − 2 pieces × 0.5 packing = 99, in column 4.
                   Assert.Equal("99", f.dgvSale(4, 0).Value.ToString)
                   ' Fine issued = 99 × (60 + 5)% = 64.35.
                   Assert.Equal("64.35", f.txtMetalIssued.Text)
                   ' Labour = 10 per piece × 2 pieces = 20.
                   Assert.Equal("20", f.txtLabourChg.Text)
                   ' Sale amount = 64.35 × 50 + 20 = 3217.5 + 20 = 3237.5.
                   Assert.Equal("3237.5", f.txtSaleInAmount.Text)
                   Assert.Equal("20", f.txtMetalReceived.Text)
                   ' Net fine silver = 64.35 issued − 20 received = 44.35.
                   Assert.Equal("44.35", f.txtFinalMetal.Text)
                   ' Net amount = 3237.5 − 20 × 50 for the silver received = 2237.5.
                   Assert.Equal("2237.5", f.txtFinalAmt.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The SALE has been saved.", Messages)
                   ' Saving writes one header row to Consolidate_Trn, carrying both the gross fine
                   ' and the net figures.
                   Dim ct = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='KACHHI SALE'")
                   Assert.Equal(1, ct.Rows.Count)
                   Assert.Equal(64.35, CDbl(ct.Rows(0)("FineMetalR")))
                   Assert.Equal(44.35, CDbl(ct.Rows(0)("NetFineMetal")))
                   Assert.Equal(2237.5, CDbl(ct.Rows(0)("NetTotal")))
                   ' Two item rows are written, one for the sold line and one for the received
                   ' line.
                   Assert.Equal(2, Session.Rows("SELECT * FROM Item_Trn WHERE VType='KACHHI SALE'").Rows.Count)
                   f.cmdPrint.PerformClick()
                   ' Ui.Pump lets the report viewer open before the report name and the open forms
                   ' are checked.
                   Ui.Pump()
                   Assert.Equal("SALEWSK", ReportName)
                   Assert.Single(Application.OpenForms.OfType(Of rptViewer)())
                   ' Ordering by TN24 puts the sold line first and the received line second, which
                   ' the two checks below rely on.
                   Dim tf = TempRows("SELECT * FROM Tempfile ORDER BY TN24")
                   Assert.Equal(2, tf.Rows.Count)
                   ' The sold line's work row carries the 64.35 fine in TN7.
                   Assert.Equal(64.35, CDbl(tf.Rows(0)("TN7")))
                   Assert.Equal("SILVER 49", tf.Rows(1)("TFLD0"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Covers the life of one sale: a second save is refused, the sale is found by number, edited
    ''' in place, kept when a save fails, and deleted.
    ''' </summary>
    <Fact>
    Public Sub KachhiSaleIsSavedOnceFoundByNumberEditedAndDeleted()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = KachhiSale()
                   f.cmdSave.PerformClick()
                   ' The second click on the same voucher only gives the already-saved message and
                   ' writes nothing more.
                   f.cmdSave.PerformClick()
                   Assert.Contains("This voucher is already saved.", Messages)
                   ' Add moves to the next free number, 2.
                   f.cmdAdd.PerformClick()
                   Assert.Equal("2", f.txtRefNo.Text)
                   f.txtRefNo.Text = "1"
                   ' Enter on voucher number 1 reloads the header, both grids and the totals from
                   ' the saved rows.
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("RAM TRADERS", f.txtCsName.Text)
                   Assert.Equal("2", f.dgvSale(2, 0).Value.ToString)
                   Assert.Equal("SILVER 49", f.dgvRecd(0, 0).Value)
                   Assert.Equal("44.35", f.txtFinalMetal.Text)
                   ' Edit: the weight doubles; the lines are written again, not added to.
                   f.cmdEdit.PerformClick()
                   ' The weight doubles to 200. Enter on the line's last cell then makes the form
                   ' recompute.
                   f.dgvSale(1, 0).Value = "200"
                   EnterAt(f, "dgvSale", 10, 0)
                   ' (200 − 1) × 65% = 129.35 issued.
                   Assert.Equal("129.35", f.txtMetalIssued.Text)
                   f.cmdSave.PerformClick()
                   ' 129.35 − 20 received = 109.35 net fine metal.
                   Assert.Equal(109.35, CDbl(Session.Scalar("SELECT NetFineMetal FROM Consolidate_Trn WHERE VType='KACHHI SALE'")))
                   ' Still two item rows, so the edit replaced the lines instead of adding new
                   ' ones.
                   Assert.Equal(2, Session.Rows("SELECT * FROM Item_Trn WHERE VType='KACHHI SALE'").Rows.Count)
                   ' Modified again with the received line's rate cleared, the save fails and the sale keeps its lines.
                   f.cmdEdit.PerformClick()
                   ' Column 8 is the received line's rate. Clearing it makes the save fail after
                   ' it has been started.
                   f.dgvRecd(8, 0).Value = ""
                   f.cmdSave.PerformClick()
                   ' Three rows remain, the two item lines plus the one header, so the failed save
                   ' left the sale exactly as it was.
                   Assert.Equal(3, Session.Rows("SELECT Cno FROM Item_Trn UNION ALL SELECT Cno FROM Consolidate_Trn").Rows.Count)
                   f.cmdTop.PerformClick()
                   ' The Yes answer is queued before Delete so the confirmation dialog takes it at
                   ' once.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   Assert.Contains("Record Deleted...", Messages)
                   ' Delete removes both the header and the item lines.
                   Assert.Equal(0, Session.Rows("SELECT Cno FROM Item_Trn UNION ALL SELECT Cno FROM Consolidate_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A kachhi purchase creates a lot. A later voucher then takes back silver from that lot
    ''' through the lot picker.
    ''' </summary>
    <Fact>
    Public Sub J22_KachhiPurchaseMakesALotAndTheLotPickerIssuesFromIt()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnKachhiPurchaseWS)(Function(m) m.ToolStripMenuItem15)
                   Assert.Equal("1", f.txtRefNo.Text)
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' This is the same line as the sale, without a rate: 99 net × 65% = 64.35 fine
                   ' and 2 × 10 = 20 making charge.
                   Cells(f.dgvPurchase, 0, "SILVER PAYAL", "100", "2", "0.5", Nothing, "60", "5", Nothing, Nothing, "10", "PCS", "SIL1")
                   EnterAt(f, "dgvPurchase", 10, 0)
                   Assert.Equal("64.35", f.txtFineSilverToRec.Text)
                   Assert.Equal("20", f.txtMakingCharge.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The PURCHASE has been saved.", Messages)
                   ' After the save the form moves straight on to voucher 2.
                   Assert.Equal("2", f.txtRefNo.Text)
                   Dim lot = Session.Rows("SELECT * FROM Batch_Trn WHERE VType='KACHHI PURCHASE'")
                   Assert.Equal(1, lot.Rows.Count)
                   ' The lot receives the gross weight of 100, not the 64.35 fine.
                   Assert.Equal(100.0, CDbl(lot.Rows(0)("Bt_Qrec")))
                   ' Second voucher: the old balance comes from the first; silver given back is picked from its lot.
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' The second voucher's old balance is the first voucher's 64.35 fine and 20
                   ' labour.
                   Assert.Equal("64.35", f.txtOldFineSilver.Text)
                   Assert.Equal("20", f.txtOldLabour.Text)
                   ' The handler answers the item list with SIL1 and then picks lot 0 in the
                   ' picker, which is the lot just made.
                   Ui.OnModal = PickItem("SIL1", "SILVER PAYAL")
                   Cells(f.dgvRecd, 0)
                   ' Enter on the item cell of an empty received row opens the item list and then
                   ' the lot picker.
                   EnterAt(f, "dgvRecd", 0, 0)
                   Assert.Contains("SelectBatch", ModalForms)
                   ' Column 7 stores the lot's BatchId, and column 3 takes the lot's purity of 60.
                   Assert.Equal(lot.Rows(0)("BatchId").ToString, f.dgvRecd(7, 0).Value.ToString)
                   Assert.Equal("60", f.dgvRecd(3, 0).Value.ToString)
                   f.dgvRecd(1, 0).Value = "1"
                   f.dgvRecd(2, 0).Value = "30"
                   ' 1 piece weighing 30 at purity 60 gives 30 × 60% = 18 fine received.
                   EnterAt(f, "dgvRecd", 10, 0)
                   Assert.Equal("18", f.txtFineSilverRecd.Text)
                   ' 64.35 − 18 = 46.35 fine still owed.
                   Assert.Equal("46.35", f.txtTotalFineSilver.Text)
                   f.cmdSave.PerformClick()
                   Dim ct = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='KACHHI PURCHASE' AND VchrNo='2'")
                   Assert.Equal(46.35, CDbl(ct.Rows(0)("NetFineMetal")))
                   ' The 30 taken back is recorded as issued from the lot.
                   Assert.Equal(30.0, CDbl(Session.Scalar("SELECT Bt_Qiss FROM Batch_Trn")))
                   ' Cash first above the labour, then cut below it, leaves nothing set against the silver.
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' At rate 60000, cash of 100 first covers the 20 labour, and the remaining 80
                   ' is set against the silver.
                   f.txtSilverRate.Text = "60000"
                   f.txtCashDep.Text = "100"
                   Assert.Equal("80", f.txtLessSilver.Text)
                   f.txtCashDep.Text = "10"
                   ' Cash of 10 is less than the 20 labour, so nothing is left for the silver and
                   ' the value drops back to 0 instead of going negative.
                   Assert.Equal("0", f.txtLessSilver.Text)
                   ' F9 in the lot picker puts the lot on hold in Batch_Trn too.
                   Ui.OnModal = Sub(m)
                                    If TypeOf m Is masItem Then
                                        PickItem("SIL1", "SILVER PAYAL")(m)
                                    ElseIf TypeOf m Is SelectBatch Then
                                        Dim b = DirectCast(m, SelectBatch)
                                        b.batchGrid.CurrentCell = b.batchGrid(0, 0)
                                        ' KeyDown is called with the grid as sender and F9 as the
                                        ' key, because the hold key is handled in KeyDown, not
                                        ' KeyPress.
                                        b.GetType().GetMethod("batchGrid_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, New Object() {b.batchGrid, New KeyEventArgs(Keys.F9)})
                                        b.Close()
                                    End If
                                End Sub
                   Cells(f.dgvRecd, 0)
                   EnterAt(f, "dgvRecd", 0, 0)
                   ' The hold flag is written straight to Batch_Trn, with no voucher save.
                   Assert.Equal("Y", Session.Scalar("SELECT Bt_Hold FROM Batch_Trn").ToString())
                   Ui.CloseAll()
               End Sub)
    End Sub
    ''' <summary>
    ''' Deleting a purchase returns to its lot what the purchase took from it, and removes the
    ''' purchase's own lot.
    ''' </summary>
    <Fact>
    Public Sub KachhiPurchaseIsFoundByNumberAndItsDeleteGivesTheLotBack()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   ' Seeds an opening-stock lot OS1 of SIL1: 100 received, 5 pieces, purity 60,
                   ' nothing issued. The date is bound through the single ? placeholder.
                   Exec("INSERT INTO Batch_Trn (Cno,VType,Itm_Code,Bt_Metal,Bt_Qrec,Bt_Qiss,Bt_Pcs,Bt_PcsIss,Bt_Purity,VchrNo,VchrDt) VALUES ('OS1','OPENING STOCK KACHHI','SIL1','Silver',100,0,5,0,60,'1',?)", New Date(2026, 4, 1))
                   Dim f = Ui.Menu(Of trnKachhiPurchaseWS)(Function(m) m.ToolStripMenuItem15)
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' Buys 50 of SIL2 at purity 100 with no packing or labour, so the purchase is
                   ' owed 50 fine.
                   Cells(f.dgvPurchase, 0, "SILVER 49", "50", "1", "0", Nothing, "100", "0", Nothing, Nothing, "0", "PCS", "SIL2")
                   EnterAt(f, "dgvPurchase", 10, 0)
                   Ui.OnModal = PickItem("SIL1", "SILVER PAYAL")
                   Cells(f.dgvRecd, 0)
                   ' With the default lot 0, the picker gives lot OS1, the only SIL1 lot at this
                   ' point.
                   EnterAt(f, "dgvRecd", 1, 0)
                   f.dgvRecd(1, 0).Value = "2"
                   f.dgvRecd(2, 0).Value = "30"
                   ' 2 pieces weighing 30 taken from OS1 at purity 60 give 18 fine.
                   EnterAt(f, "dgvRecd", 10, 0)
                   f.cmdSave.PerformClick()
                   ' The save records 30 issued against OS1.
                   Assert.Equal(30.0, CDbl(Session.Scalar("SELECT Bt_Qiss FROM Batch_Trn WHERE Cno='OS1'")))
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("RAM TRADERS", f.txtCsName.Text)
                   Assert.Equal("30", f.dgvRecd(2, 0).Value.ToString)
                   Assert.Equal("SILVER 49", f.dgvPurchase(0, 0).Value)
                   ' 50 − 18 = 32 fine after the purchase is reloaded by number.
                   Assert.Equal("32", f.txtTotalFineSilver.Text)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   Assert.Contains("Record Deleted...", Messages)
                   ' The delete puts both the weight and the pieces issued from OS1 back to 0.
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Bt_Qiss FROM Batch_Trn WHERE Cno='OS1'")))
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Bt_PcsIss FROM Batch_Trn WHERE Cno='OS1'")))
                   ' The SIL2 lot made by this purchase is left with nothing received.
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Bt_Qrec FROM Batch_Trn WHERE Itm_Code='SIL2'")))
                   Assert.Equal(0, Session.Rows("SELECT Cno FROM Item_Trn UNION ALL SELECT Cno FROM Consolidate_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>A saved kachhi sale or purchase header with its open labour and fine silver.</summary>
    Friend Shared Sub KachhiBill(ByVal vtype As String)
        ' The header copies the figures a saved KachhiSale would have: labour 20, net 2237.5, fine
        ' 44.35, with nothing adjusted yet. The Cno is K1 followed by the type, and the ?
        ' placeholders take Cno, VType and the date in that order.
        Exec("INSERT INTO Consolidate_Trn (Company_Code,Cno,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,NetLabour,CN_NET,AdjNetFineSilverforBhav,LabourAdjusted,FineSilverAdjusted) VALUES ('001',?,?,'1',?,'2627','P1',20,2237.5,44.35,0,0)", "K1" & vtype, vtype, New Date(2026, 5, 1))
    End Sub

    ''' <summary>
    ''' A cash receipt against a kachhi sale clears the labour first, and the rest buys down the
    ''' silver at the rate entered.
    ''' </summary>
    <Fact>
    Public Sub J23_CashReceivedAgainstAKachhiSaleClearsLabourThenSilver()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   KachhiBill("KACHHI SALE")
                   Dim f = Ui.Menu(Of trnCashRecdKachhi)(Function(m) m.mnuCashDepositKachhi)
                   ' Receipt numbers are zero-padded to six digits.
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("RAM TRADERS", f.txtCsName.Text)
                   Assert.Equal("20", f.txtOldBalLabour.Text)
                   f.txtSilverRate.Text = "50"
                   f.txtAmount.Text = "520"
                   ' 520 pays the 20 labour in full.
                   Assert.Equal("20", f.txtClearLabour.Text)
                   ' (520 − 20) / 50 = 10 g of silver cleared.
                   Assert.Equal("10", f.txtClearSilver.Text)
                   f.dtpVoucherDate.Value = New Date(2026, 5, 2)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The Voucher has been saved.", Messages)
                   Dim r = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI'").Rows(0)
                   Assert.Equal(520.0, CDbl(r("Cn_Net")))
                   ' The receipt stores the sale's number in AdjInvNo, which links it to that
                   ' bill.
                   Assert.Equal("1", r("AdjInvNo"))
                   Dim sale = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='KACHHI SALE'").Rows(0)
                   Assert.Equal(20.0, CDbl(sale("LabourAdjusted")))
                   ' The sale's adjusted columns now hold the amounts the receipt cleared.
                   Assert.Equal(10.0, CDbl(sale("FineSilverAdjusted")))
                   ' On a new screen, Next from receipt 1 onto a number with no receipt shows none, and a receipt entered there is dated today.
                   f = Ui.Menu(Of trnCashRecdKachhi)(Function(m) m.mnuCashDepositKachhi)
                   f.cmdTop.PerformClick()
                   ' Top shows receipt 1, and Next moves to 000002, which has no receipt yet, so
                   ' the fields come up blank.
                   f.cmdNext.PerformClick()
                   Assert.Equal("000002", f.txtVoucherNo.Text)
                   ' Joining the three texts checks in one assertion that all of them are empty.
                   Assert.Equal("", f.txtAmount.Text & f.txtRefNo.Text & f.txtCsName.Text)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   f.txtSilverRate.Text = "50"
                   f.txtAmount.Text = "50"
                   f.cmdSave.PerformClick()
                   ' The date picker was not set on this screen, so the receipt takes today's
                   ' date.
                   Assert.Equal(Date.Today, CDate(Session.Scalar("SELECT VchrDt FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI' And VchrNo='000002'")))
                   ' Receipt 1, found with Top after New and saved again, keeps its date and the sale's figures stay; the next new receipt is dated today.
                   f.cmdAdd.PerformClick()
                   f.cmdTop.PerformClick()
                   f.cmdSave.PerformClick()
                   sale = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='KACHHI SALE'").Rows(0)
                   Assert.Equal(20.0, CDbl(sale("LabourAdjusted")))
                   ' 10 g from receipt 1 plus 50 / 50 = 1 g from receipt 2 makes 11. Re-saving
                   ' receipt 1 did not count its 10 g twice.
                   Assert.Equal(11.0, CDbl(sale("FineSilverAdjusted")))
                   ' Receipt 1 keeps its own 2 May date after being saved again.
                   Assert.Equal(New Date(2026, 5, 2), CDate(Session.Scalar("SELECT VchrDt FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI' And VchrNo='000001'")))
                   f.cmdAdd.PerformClick()
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   f.txtSilverRate.Text = "50"
                   f.txtAmount.Text = "50"
                   f.cmdSave.PerformClick()
                   Assert.Equal(Date.Today, CDate(Session.Scalar("SELECT VchrDt FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI' And VchrNo='000003'")))
                   ' Receipt 1 found by its number, with Enter on its date and sale number, shows and keeps its own date, not the sale's.
                   f.cmdAdd.PerformClick()
                   f.txtVoucherNo.Text = "1"
                   Press(f, "txtVoucherNo_KeyPress")
                   ' Enter on the date box and then on the sale number must not replace the
                   ' receipt's own date with the sale's.
                   Press(f, "txtVoucherDate_KeyPress")
                   Press(f, "txtRefNo_KeyPress")
                   ' The date box shows day/month/year, so 2 May reads 02/05/2026.
                   Assert.Equal("02/05/2026", f.txtVoucherDate.Text)
                   f.cmdSave.PerformClick()
                   Assert.Equal(New Date(2026, 5, 2), CDate(Session.Scalar("SELECT VchrDt FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI' And VchrNo='000001'")))
                   ' A party with no address, city, pin or phone stored is taken with those blank.
                   Exec("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code) VALUES ('P2','SHYAM','014','001')")
                   f.txtCsCode.Text = "P2"
                   Press(f, "txtCsCode_KeyPress")
                   ' Joining name and address gives just SHYAM, so the address box stays empty
                   ' instead of failing on the missing values.
                   Assert.Equal("SHYAM", f.txtCsName.Text & f.txtCsAddress.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A second receipt against a saved sale is found again and edited in place, and a failed save
    ''' keeps the receipts as they were.
    ''' </summary>
    <Fact>
    Public Sub J23_AReceiptAgainstASavedSaleIsFoundAgainAndEditedOnce()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   ' The sale is saved through the same helper as J21, so its balance is 20 labour
                   ' and 44.35 fine.
                   KachhiSale().cmdSave.PerformClick()
                   Dim f = Ui.Menu(Of trnCashRecdKachhi)(Function(m) m.mnuCashDepositKachhi)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("44.35", f.txtOldFineSilver.Text)
                   f.txtSilverRate.Text = "50"
                   ' 10 covers only half the 20 labour and leaves no silver cleared.
                   f.txtAmount.Text = "10"
                   f.cmdSave.PerformClick()
                   ' A second receipt clears the other 10 of labour and 5 g of silver; found again, with Enter on its sale number, it is edited to 510.
                   f.cmdAdd.PerformClick()
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   f.txtSilverRate.Text = "50"
                   ' The second receipt clears the other 10 of labour, and (260 − 10) / 50 = 5 g
                   ' of silver.
                   f.txtAmount.Text = "260"
                   f.cmdSave.PerformClick()
                   f.txtVoucherNo.Text = "2"
                   Press(f, "txtVoucherNo_KeyPress")
                   ' Found by number, receipt 2 shows the labour balance from before it, which is
                   ' 10.
                   Assert.Equal("10", f.txtOldBalLabour.Text)
                   f.cmdEdit.PerformClick()
                   ' Enter on the sale number while editing must show that same 10, not the 0 left
                   ' after the receipt.
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("10", f.txtOldBalLabour.Text)
                   ' Edited to 510, the receipt clears 10 labour and (510 − 10) / 50 = 10 g.
                   f.txtAmount.Text = "510"
                   f.cmdSave.PerformClick()
                   ' Still two receipts, so the edit rewrote receipt 2.
                   Assert.Equal(2, Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI'").Rows.Count)
                   Assert.Equal(510.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI' And VchrNo='000002'")))
                   Dim sale = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='KACHHI SALE'").Rows(0)
                   Assert.Equal(20.0, CDbl(sale("LabourAdjusted")))
                   ' 20 labour in total, and 10 g, all from the edited receipt 2, since receipt 1
                   ' cleared no silver.
                   Assert.Equal(10.0, CDbl(sale("FineSilverAdjusted")))
                   f.txtVoucherNo.Text = "1"
                   Press(f, "txtVoucherNo_KeyPress")
                   Assert.Equal("10", f.txtAmount.Text)
                   ' Modified again while the sale cannot be written, the save fails and receipt 1 stays.
                   f.cmdEdit.PerformClick()
                   ' The trigger makes any update of a KACHHI SALE header fail, so the receipt
                   ' save cannot write the sale.
                   Session.Scalar("CREATE TRIGGER Fail BEFORE UPDATE ON Consolidate_Trn WHEN NEW.VType='KACHHI SALE' BEGIN SELECT RAISE(ABORT, 'disk full'); END")
                   f.cmdSave.PerformClick()
                   ' Both receipts are still there after the failed save.
                   Assert.Equal(2, Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='CASH RECD KACHHI'").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The payment side works like the receipts: labour first, then silver at the rate.
    ''' </summary>
    <Fact>
    Public Sub J24_CashPaidAgainstAKachhiPurchaseClearsLabourThenSilver()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   KachhiBill("KACHHI PURCHASE")
                   Dim f = Ui.Menu(Of trnCashPayKachhi)(Function(m) m.mnuCashPaymentKachhi)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("44.35", f.txtOldFineSilver.Text)
                   f.txtSilverRate.Text = "40"
                   f.txtAmount.Text = "60"
                   ' 60 pays the 20 labour.
                   Assert.Equal("20", f.txtClearLabour.Text)
                   ' (60 − 20) / 40 = 1 g.
                   Assert.Equal("1", f.txtClearSilver.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The Voucher has been saved.", Messages)
                   ' A second payment clears 2 g; found again, with Enter on its bill number, it is edited to 160 (4 g).
                   f.cmdAdd.PerformClick()
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   f.txtSilverRate.Text = "40"
                   ' The labour is already cleared, so all 80 goes to silver: 80 / 40 = 2 g.
                   f.txtAmount.Text = "80"
                   f.cmdSave.PerformClick()
                   f.txtVoucherNo.Text = "2"
                   Press(f, "txtVoucherNo_KeyPress")
                   ' Reloaded, payment 2 shows no labour left before it.
                   Assert.Equal("0", f.txtOldBalLabour.Text)
                   f.cmdEdit.PerformClick()
                   Press(f, "txtRefNo_KeyPress")
                   ' Edited to 160: 160 / 40 = 4 g.
                   f.txtAmount.Text = "160"
                   f.cmdSave.PerformClick()
                   Assert.Equal(2, Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='CASH PAY KACHHI'").Rows.Count)
                   Assert.Equal(160.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE VType='CASH PAY KACHHI' And VchrNo='000002'")))
                   Dim bill = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='KACHHI PURCHASE'").Rows(0)
                   Assert.Equal(20.0, CDbl(bill("LabourAdjusted")))
                   ' 1 g from payment 1 and 4 g from the edited payment 2 make 5, and the replaced
                   ' 2 g are not counted.
                   Assert.Equal(5.0, CDbl(bill("FineSilverAdjusted")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A kachhi sample issue to an approval party saves its header and prints the approval report.
    ''' </summary>
    <Fact>
    Public Sub J25_KachhiSampleIssueSavesItsHeaderAndPrints()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnSampleKachhi)(Function(m) m.mnuSampleIssueK)
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   f.txtCsCode.Text = "AP1"
                   Press(f, "txtCsCode_KeyPress")
                   ' The grid line gives the name, unit, a dash, the metal, then 1, 10, 0, 0, 100,
                   ' and 5 in column 13 with PCS in column 14.
                   Cells(f.ItemGrid, 0, "SILVER PAYAL", "PCS", "-", "SILVER", "1", "10", "0", "0", "100", Nothing, Nothing, Nothing, Nothing, "5", "PCS")
                   ' The item code goes in column 18, which is set apart from the leading values.
                   f.ItemGrid(18, 0).Value = "SIL1"
                   ' Enter on column 14 closes the line and updates the invoice amount.
                   EnterAt(f, "ItemGrid", 14, 0)
                   Assert.Equal("6", f.txtInvAmt.Text)
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("SELECT * FROM Consolidate_Trn WHERE VType='SAMPLE ISSUE KK'").Rows(0)
                   ' The header stores gross 1 and net 6, the same total the form showed.
                   Assert.Equal(1.0, CDbl(r("Cn_Gross")))
                   Assert.Equal(6.0, CDbl(r("Cn_Net")))
                   f.cmdPrint.PerformClick()
                   Ui.Pump()
                   Assert.Equal("APPROVAL GOODS", ReportName)
                   Assert.Single(Application.OpenForms.OfType(Of rptViewer)())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The sample receive form uses the same grid layout and saves a header of type SAMPLE RECEIVE
    ''' KK.
    ''' </summary>
    <Fact>
    Public Sub J26_KachhiSampleReceiveSavesItsHeader()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnSampleIssue)(Function(m) m.mnuSampleRecdK)
                   f.txtCsCode.Text = "AP1"
                   Press(f, "txtCsCode_KeyPress")
                   Cells(f.ItemGrid, 0, "SILVER PAYAL", "PCS", "-", "SILVER", "1", "10", "0", "0", "100", Nothing, Nothing, Nothing, Nothing, "5", "PCS")
                   f.ItemGrid(18, 0).Value = "SIL1"
                   ' Here the line is closed with Enter on column 22.
                   EnterAt(f, "ItemGrid", 22, 0)
                   f.cmdSave.PerformClick()
                   Assert.Equal(6.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE VType='SAMPLE RECEIVE KK'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' An opening-stock entry creates lots and a fine-silver figure from each line.
    ''' </summary>
    <Fact>
    Public Sub J27_KachhiOpeningStockMakesItsLots()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnOpeningStockKachhi)(Function(m) m.mnuOpeningStockEntryKachhi)
                   Assert.Equal("1", f.txtRefNo.Text)
                   ' Line: weight 1000, 10 pieces, packing 2 each, tunch 92, wastage 3, labour 5
                   ' per piece.
                   Cells(f.dgvOpenStock, 0, "SILVER PAYAL", "1000", "10", "2", Nothing, "92", "3", Nothing, "5", "PCS", "SIL1")
                   EnterAt(f, "dgvOpenStock", 11, 0)
                   ' (1000 − 10 × 2) × (92 + 3)% = 980 × 95% = 931 fine.
                   Assert.Equal("931", f.txtFineSilverToRec.Text)
                   ' 5 per piece × 10 pieces = 50 making charge.
                   Assert.Equal("50", f.txtMakingCharge.Text)
                   f.cmdSave.PerformClick()
                   Assert.Equal(931.0, CDbl(Session.Scalar("SELECT FineMetalR FROM Consolidate_Trn WHERE VType='OPENING STOCK KACHHI'")))
                   Dim lot = Session.Rows("SELECT * FROM Batch_Trn WHERE VType='OPENING STOCK KACHHI'").Rows(0)
                   Assert.Equal(1000.0, CDbl(lot("Bt_Qrec")))
                   ' The lot keeps the gross 1000 as received and the 931 as pure weight.
                   Assert.Equal(931.0, CDbl(lot("Bt_PureWt")))
                   ' Its item row is written under party code OS.
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn WHERE Pr_Code='OS'").Rows.Count)
                   ' A line with no Per unit adds no labour, and Enter on the empty last line changes nothing.
                   Cells(f.dgvOpenStock, 0, "SILVER PAYAL", "1000", "10", "2", Nothing, "92", "3", Nothing, "5", "PCS", "SIL1")
                   Cells(f.dgvOpenStock, 1, "SILVER 49", "100", "1", "0", Nothing, "92", "0", Nothing, Nothing, Nothing, "SIL2")
                   EnterAt(f, "dgvOpenStock", 11, 1)
                   ' Still 50, so the second line adds nothing to the making charge.
                   Assert.Equal("50", f.txtMakingCharge.Text)
                   ' Enter on the last grid row, with nothing in it, must leave the total as it
                   ' is.
                   EnterAt(f, "dgvOpenStock", 11, f.dgvOpenStock.RowCount - 1)
                   Assert.Equal("50", f.txtMakingCharge.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A pakka silver sale within the state charges split GST and posts it to the ledgers in a
    ''' fixed order.
    ''' </summary>
    <Fact>
    Public Sub J28_PakkaSaleSilverPostsGstToTheLedgers()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim pakka As Boolean = True
                   Dim f = Ui.Menu(Of trnSaleWS)(Function(m)
                                                     ' The selector also records whether
                                                     ' ToolStripMenuItem5 is available. The test then
                                                     ' expects it not to be.
                                                     pakka = m.ToolStripMenuItem5.Available
                                                     Return m.mnuWsSale
                                                 End Function)
                   Assert.False(pakka)
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' P1 has no other-state city, so the local 3% tax type is picked.
                   Assert.Equal("GST SALE 3% LOCAL", f.cboTaxType.Text)
                   ' The name cell is left blank on purpose: Enter on column 1 fills the item from
                   ' ICode.
                   Cells(f.dgvPurchase, 0, "", "100", "60")
                   ICode = "SIL1"
                   EnterAt(f, "dgvPurchase", 1, 0)
                   Assert.Equal("SILVER PAYAL", f.dgvPurchase(0, 0).Value)
                   EnterAt(f, "dgvPurchase", 6, 0)
                   ' 100 × 60 = 6000 gross.
                   Assert.Equal("6000", f.txtGross.Text)
                   ' SGST is half of the 3%: 6000 × 1.5% = 90.
                   Assert.Equal("90", f.txtSGSTAmt.Text)
                   ' 6000 + 90 SGST + 90 CGST = 6180.
                   Assert.Equal("6180", f.txtNetValue.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The SALE has been saved.", Messages)
                   Dim lt = Session.Rows("SELECT Pr_Code, LD_AMTDR, LD_AMTCR FROM Ledger_Trn WHERE VType='SALE INVOICE' ORDER BY Sr_No")
                   ' The party line comes first, then the sale account and the two tax accounts,
                   ' in Sr_No order.
                   Assert.Equal({"P1", "##LGSTS3", "##SGSTST3", "##CGSTST3"}, lt.Rows.Cast(Of DataRow)().Select(Function(x) x(0).ToString).ToArray())
                   Assert.Equal(6180.0, CDbl(lt.Rows(0)(1)))
                   ' The fourth line, CGST, is credited 90.
                   Assert.Equal(90.0, CDbl(lt.Rows(3)(2)))
                   ' The 100 sold is recorded as pakka issue against the SIL1 lot.
                   Assert.Equal(100.0, CDbl(Session.Scalar("SELECT Bt_PQiss FROM Batch_Trn WHERE Itm_Code='SIL1'")))
                   f.txtVchrNo.Text = "1"
                   ' Next and then Previous from voucher 1 come back to it, and the total must
                   ' reload the same.
                   f.cmdNext.PerformClick()
                   f.cmdPrevious.PerformClick()
                   Assert.Equal("6180", f.txtNetValue.Text)
                   f.cmdPrint.PerformClick()
                   Ui.Pump()
                   Assert.Equal("SALEWS", ReportName)
                   Assert.Single(Application.OpenForms.OfType(Of rptViewer)())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The purchase side posts the same 6180 as a credit to the party.
    ''' </summary>
    <Fact>
    Public Sub J29_PakkaPurchaseSilverPostsGstToTheLedgers()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnPurchaseWS)(Function(m) m.mnuWsPurchase)
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   Cells(f.dgvPurchase, 0, "", "100", "60")
                   ICode = "SIL1"
                   EnterAt(f, "dgvPurchase", 1, 0)
                   ' Enter on column 7 closes the purchase line, one column further along than in
                   ' the sale grid.
                   EnterAt(f, "dgvPurchase", 7, 0)
                   Assert.Equal("6180", f.txtNetValue.Text)
                   f.cmdSave.PerformClick()
                   Assert.Contains(Messages, Function(m) m.Contains("saved"))
                   Assert.Equal(6180.0, CDbl(Session.Scalar("SELECT Cn_Net FROM Consolidate_Trn WHERE VType='PURCHASE INVOICE'")))
                   Assert.Equal(6180.0, CDbl(Session.Scalar("SELECT LD_AMTCR FROM Ledger_Trn WHERE VType='PURCHASE INVOICE' AND Pr_Code='P1'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Creating a process saves a job. A missing jobs table is reported, and Change Data makes the
    ''' table again.
    ''' </summary>
    <Fact>
    Public Sub J30_CreateAProcessSavesTheJob()
        Ui.Run(Sub()
                   Session.Start()
                   Dim hidden As Boolean = False
                   Dim f = Ui.Menu(Of trnCreateJob)(Function(m)
                                                        ' Both menu items must be hidden, yet the form still
                                                        ' opens through its menu item.
                                                        hidden = Not m.mnuMfgrs.Available AndAlso Not m.mnuCreateProcess.Available
                                                        Return m.mnuCreateProcess
                                                    End Function)
                   Assert.True(hidden)
                   Assert.Equal("1", f.txtRefNo.Text)
                   f.txtProcess.Text = "CHAIN MAKING"
                   f.cmbMetal.Text = "SILVER"
                   f.txtWeight.Text = "500"
                   f.dtpDate.Value = New Date(2026, 5, 1)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The PROCESS has been saved.", Messages)
                   Assert.Equal("2", f.txtRefNo.Text)
                   Dim r = Session.Rows("SELECT * FROM Mfgr_Jobs").Rows(0)
                   Assert.Equal("CHAIN MAKING", r("JobName"))
                   Assert.Equal(500.0, CDbl(r("MetalWt")))
                   ' A new job starts open, with N in JobClosed.
                   Assert.Equal("N", r("JobClosed"))
                   ' On a company database without the jobs table the save says what failed and keeps the
                   ' entry; once Change Data has made the table, the same entry saves.
                   Session.Scalar("DROP TABLE Mfgr_Jobs")
                   f.txtProcess.Text = "RING MAKING"
                   f.cmdSave.PerformClick()
                   ' Only the first save's message is there, and the error names the missing
                   ' table.
                   Assert.Single(Messages.Where(Function(m) m = "The PROCESS has been saved."))
                   Assert.Contains(Messages, Function(m) m.Contains("Mfgr_Jobs"))
                   Assert.Equal("RING MAKING", f.txtProcess.Text)
                   ' Change Data, opened from the main menu, creates Mfgr_Jobs again. The entry
                   ' still on screen then saves as job 2.
                   Ui.Menu(Of MainForm)(Function(m) m.mnuChgData)
                   f.dtpDate.Value = New Date(2026, 5, 2)
                   f.cmdSave.PerformClick()
                   Assert.Equal("RING MAKING", Session.Scalar("SELECT JobName FROM Mfgr_Jobs WHERE JobNo=2"))
                   ' Next from the last job onto a number with no job shows empty fields, and a job entered there starts today, as does a new job after job 1 is shown.
                   f.cmdBottom.PerformClick()
                   f.cmdNext.PerformClick()
                   Assert.Equal("3", f.txtRefNo.Text)
                   Assert.Equal("", f.txtProcess.Text & f.txtWeight.Text & f.cmbMetal.Text)
                   f.txtProcess.Text = "BANGLE"
                   f.cmdSave.PerformClick()
                   f.cmdTop.PerformClick()
                   ' Top shows job 1, and Add starts job 4. A new job started after viewing
                   ' another still takes today's date.
                   f.cmdAdd.PerformClick()
                   f.txtProcess.Text = "ANKLET"
                   f.cmdSave.PerformClick()
                   ' Jobs 3 and 4 both start today.
                   Assert.Equal({Date.Today, Date.Today}, Session.Rows("SELECT StartDate FROM Mfgr_Jobs WHERE JobNo>2 ORDER BY JobNo").Rows.Cast(Of DataRow).Select(Function(x) CDate(x(0))).ToArray())
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Issuing metal to a process saves its lines. Vouchers are numbered and kept apart by voucher
    ''' number and party.
    ''' </summary>
    <Fact>
    Public Sub J31_IssueMetalToAProcessSavesTheLines()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnIssueMfgr)(Function(m) m.mnuMfgrIssue)
                   Assert.Equal("1", f.txtRefNo.Text)
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   Ui.OnModal = PickItem("SIL1", "SILVER PAYAL")
                   ' The name is left empty so Enter on the weight opens the item list. Then
                   ' weight 250, 1, purity 99, 100, PCS, and the note "first".
                   Cells(f.dgvIssue, 0, Nothing, "250", "1", "99", Nothing, "100", "PCS", "first")
                   EnterAt(f, "dgvIssue", 1, 0)
                   Assert.Contains("masItem", ModalForms)
                   Assert.Equal("SILVER PAYAL", f.dgvIssue(0, 0).Value)
                   EnterAt(f, "dgvIssue", 4, 0)
                   ' Net issue = 250 × 99% = 247.5.
                   Assert.Equal("247.5", f.dgvIssue(4, 0).Value.ToString)
                   f.dtpVoucherDate.Value = New Date(2026, 5, 1)
                   f.cmdSave.PerformClick()
                   Assert.Contains("The Issue has been saved.", Messages)
                   Dim r = Session.Rows("SELECT * FROM Item_Trn WHERE VType='METAL ISSUE'").Rows(0)
                   Assert.Equal(250.0, CDbl(r("TR_QISS")))
                   Assert.Equal(247.5, CDbl(r("Tr_PureWIss")))
                   ' The note is stored in capitals.
                   Assert.Equal("FIRST", r("Tr_Nrr"))
                   Assert.Equal("SIL1", r("Itm_Code"))
                   ' The next voucher starts with no lines; voucher 1, opened by number and saved again, keeps its one line and its date.
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' Entering the party again starts a new voucher with an empty grid.
                   Assert.Null(f.dgvIssue(0, 0).Value)
                   ' This date is set for the next new voucher, but loading voucher 1 must not
                   ' take it.
                   f.dtpVoucherDate.Value = New Date(2026, 5, 2)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   ' Column 11 holds the item code loaded from the saved line.
                   Assert.Equal("SIL1", f.dgvIssue(11, 0).Value)
                   f.cmdSave.PerformClick()
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn WHERE VType='METAL ISSUE'").Rows.Count)
                   ' Voucher 1 keeps 1 May and its single line after being saved again.
                   Assert.Equal(New Date(2026, 5, 1), CDate(Session.Scalar("SELECT VchrDt FROM Consolidate_Trn WHERE VType='METAL ISSUE'")))
                   ' The next voucher, given no date, is dated today and not as voucher 1.
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   Cells(f.dgvIssue, 0, "SILVER PAYAL", "10")
                   f.cmdSave.PerformClick()
                   ' The date of the new voucher 2 is today, not a date copied from voucher 1.
                   Assert.Equal(Date.Today, CDate(Session.Scalar("SELECT VchrDt FROM Consolidate_Trn WHERE VType='METAL ISSUE' And VchrNo='2'")))
                   ' After voucher 10 the next is 11; party P's voucher 11 leaves party P1's voucher 1 as it was.
                   For k = 3 To 10
                       f.txtCsCode.Text = "P1"
                       Press(f, "txtCsCode_KeyPress")
                       Cells(f.dgvIssue, 0, "SILVER PAYAL", "10")
                       f.cmdSave.PerformClick()
                   Next
                   Assert.Equal("11", f.txtRefNo.Text)
                   ' The code P was picked because P1 starts with P, just as voucher 11 starts
                   ' with 1.
                   Exec("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,City_Name) VALUES ('P','PREM','014','001','JAIPUR')")
                   f.txtCsCode.Text = "P"
                   Press(f, "txtCsCode_KeyPress")
                   Cells(f.dgvIssue, 0, "SILVER PAYAL", "10")
                   f.cmdSave.PerformClick()
                   ' Saving P's voucher 11 leaves voucher 1 with party P1 and its one SIL1 line.
                   Assert.Equal("P1", Session.Scalar("SELECT Pr_Code FROM Consolidate_Trn WHERE VType='METAL ISSUE' And VchrNo='1'"))
                   Assert.Equal(1, Session.Rows("SELECT * FROM Item_Trn WHERE VType='METAL ISSUE' And VchrNo='1' And Itm_Code='SIL1'").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Receiving metal back closes only the ticked job, recording its finished weight.
    ''' </summary>
    <Fact>
    Public Sub J32_ReceiveBackMetalClosesTheTickedJob()
        Ui.Run(Sub()
                   Session.Start()
                   ' Seeds two open jobs directly, each with its start date as the bound
                   ' parameter.
                   Exec("INSERT INTO Mfgr_Jobs (JobNo,JobName,StartDate,MetalUsed,MetalWt,JobClosed) VALUES (1,'CHAIN',?,'SILVER',500,'N')", New Date(2026, 5, 1))
                   Exec("INSERT INTO Mfgr_Jobs (JobNo,JobName,StartDate,MetalUsed,MetalWt,JobClosed) VALUES (2,'RING',?,'SILVER',80,'N')", New Date(2026, 5, 2))
                   Dim f = Ui.Menu(Of trnRecvMfgr)(Function(m) m.mnureceiveMfgr)
                   ' Rows with a value in column 1 are the listed jobs. This check leaves out the
                   ' grid's placeholder row.
                   Assert.Equal(2, f.dgvProcess.Rows.Cast(Of DataGridViewRow).Count(Function(x) x.Cells(1).Value IsNot Nothing))
                   f.dgvProcess(0, 0).Value = True
                   ' The returned weight goes in column 6, next to the tick in column 0.
                   f.dgvProcess(6, 0).Value = "490"
                   EnterAt(f, "dgvProcess", 6, 0)
                   ' Loss = 500 issued − 490 returned = 10.
                   Assert.Equal("10", f.dgvProcess(7, 0).Value.ToString)
                   f.cmdSave.PerformClick()
                   Assert.Contains("Done...", Messages)
                   Dim r = Session.Rows("SELECT * FROM Mfgr_Jobs ORDER BY JobNo")
                   Assert.Equal("Y", r.Rows(0)("JobClosed"))
                   Assert.Equal(490.0, CDbl(r.Rows(0)("FinishMetalWt")))
                   ' The RING job was not ticked, so it stays open.
                   Assert.Equal("N", r.Rows(1)("JobClosed"))
                   f = Ui.Menu(Of trnRecvMfgr)(Function(m) m.mnureceiveMfgr)
                   ' Reopened, the form lists only open jobs, and RING is now the only one.
                   Assert.Equal({"RING"}, f.dgvProcess.Rows.Cast(Of DataGridViewRow).Where(Function(x) x.Cells(1).Value IsNot Nothing).Select(Function(x) x.Cells(2).Value.ToString).ToArray())
                   ' A database error while closing (here the jobs table is gone) is told to the user.
                   Session.Scalar("DROP TABLE Mfgr_Jobs")
                   f.dgvProcess(0, 0).Value = True
                   f.cmdSave.PerformClick()
                   Assert.Contains(Messages, Function(m) m.Contains("Mfgr_Jobs"))
                   ' Only the earlier Done message is there, so the failed close was not reported
                   ' as done.
                   Assert.Single(Messages.Where(Function(m) m = "Done..."))
                   ' The table that Change Data makes takes the closing date and return weight.
                   Ui.Menu(Of MainForm)(Function(m) m.mnuChgData)
                   Exec("INSERT INTO Mfgr_Jobs (JobNo,JobName,StartDate,MetalUsed,MetalWt,JobClosed) VALUES (3,'BANGLE',?,'SILVER',60,'N')", New Date(2026, 5, 3))
                   f = Ui.Menu(Of trnRecvMfgr)(Function(m) m.mnureceiveMfgr)
                   f.dgvProcess(0, 0).Value = True
                   f.dgvProcess(6, 0).Value = "58"
                   f.cmdSave.PerformClick()
                   ' The BANGLE job is closed, with 58 returned.
                   Assert.Equal(58.0, CDbl(Session.Scalar("SELECT FinishMetalWt FROM Mfgr_Jobs WHERE JobNo=3 AND JobClosed='Y'")))
                   Ui.CloseAll()
               End Sub)
    End Sub
    ''' <summary>
    ''' Checks the cash voucher's own checks and how it is found by number.
    ''' </summary>
    <Fact>
    Public Sub KachhiCashVoucherChecksPartyBillAndRateAndIsFoundByNumber()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   KachhiBill("KACHHI SALE")
                   Dim f = Ui.Menu(Of trnCashRecdKachhi)(Function(m) m.mnuCashDepositKachhi)
                   ' Saving with no party chosen is refused.
                   f.cmdSave.PerformClick()
                   Assert.Contains("Eh ? Please Select Party.", Messages)
                   ' Bill 9 does not exist, so the lookup reports that no such sale has a balance.
                   f.txtRefNo.Text = "9"
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Contains("No such sale is balance. Try again..", Messages)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   f.txtAmount.Text = "100"
                   f.cmdSave.PerformClick()
                   Assert.Contains("Eh ? Please enter the silver rate.", Messages)
                   ' After the missing-rate refusal, only the seeded sale header exists.
                   Assert.Equal(1, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   f.txtSilverRate.Text = "50"
                   ' 120 − 20 labour = 100, and 100 / 50 = 2 g cleared.
                   f.txtAmount.Text = "120"
                   f.cmdSave.PerformClick()
                   ' The second click is refused as already saved.
                   f.cmdSave.PerformClick()
                   Assert.Contains("This voucher is already saved.", Messages)
                   f.cmdAdd.PerformClick()
                   Assert.Equal("000002", f.txtVoucherNo.Text)
                   f.txtVoucherNo.Text = "1"
                   Press(f, "txtVoucherNo_KeyPress")
                   ' Typing 1 is padded to 000001 when the voucher is looked up.
                   Assert.Equal("000001", f.txtVoucherNo.Text)
                   Assert.Equal("120", f.txtAmount.Text)
                   Assert.Equal("2", f.txtClearSilver.Text)
                   Assert.Equal("RAM TRADERS", f.txtCsName.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Samples accept only approval parties and lines that have a metal.
    ''' </summary>
    <Fact>
    Public Sub KachhiSamplesTakeOnlyApprovalPartiesAndLinesWithAMetal()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   Dim f = Ui.Menu(Of trnSampleKachhi)(Function(m) m.mnuSampleIssueK)
                   f.txtCsCode.Text = "P1"
                   Press(f, "txtCsCode_KeyPress")
                   ' P1's group 014 is refused as an approval party.
                   Assert.Contains("This is not a APPROVAL GOODS PARTY. Please Select Correct Party.", Messages)
                   ' The refused party code is cleared from the box.
                   Assert.Equal("", f.txtCsCode.Text)
                   f.txtCsCode.Text = "AP1"
                   Press(f, "txtCsCode_KeyPress")
                   ' The metal cell, column 3, is left empty.
                   Cells(f.ItemGrid, 0, "SILVER PAYAL", "PCS", "-", "", "1", "10")
                   f.cmdSave.PerformClick()
                   Assert.Contains("Please select the correct metal..", Messages)
                   ' The refused save writes nothing.
                   Assert.Equal(0, Session.Rows("SELECT * FROM Consolidate_Trn").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A sale to a party in another state takes IGST, and deleting it reverses every posting.
    ''' </summary>
    <Fact>
    Public Sub PakkaSaleToAnotherStateTakesIgstAndItsDeleteUndoesIt()
        Ui.Run(Sub()
                   Session.Start()
                   Masters()
                   ' Delhi is seeded with state code 07 so that P2's city counts as another state.
                   Exec("INSERT INTO City_Mas (City_Code,City_Name,State_Code,State_Name) VALUES ('9','DELHI','07','DELHI')")
                   Exec("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,City_Name) VALUES ('P2','DELHI SILVER','014','001','DELHI')")
                   Dim f = Ui.Menu(Of trnSaleWS)(Function(m) m.mnuWsSale)
                   f.txtCsCode.Text = "P2"
                   Press(f, "txtCsCode_KeyPress")
                   Assert.Equal("GST SALE 3% INTERSTATE", f.cboTaxType.Text)
                   ' 10 at a rate of 61.5, with 3 in column 4 and item SIL1.
                   Cells(f.dgvPurchase, 0, "SILVER PAYAL", "10", "61.5", Nothing, "3", "SIL1")
                   EnterAt(f, "dgvPurchase", 6, 0)
                   ' 10 × 61.5 = 615, and 615 × 3% = 18.45.
                   Assert.Equal("18.45", f.txtIGSTAmt.Text)
                   Assert.Equal("633", f.txtNetValue.Text)
                   ' 615 + 18.45 = 633.45 is rounded to 633, which gives a round-off of −0.45.
                   Assert.Equal("-0.45", f.txtRoundOff.Text)
                   f.cmdSave.PerformClick()
                   Dim lt = Session.Rows("SELECT Pr_Code, LD_AMTDR, LD_AMTCR FROM Ledger_Trn ORDER BY Sr_No")
                   ' The party, the two IGST accounts and SHEX are posted in Sr_No order.
                   Assert.Equal({"P2", "##IGSTS3", "##IGSTST3", "SHEX"}, lt.Rows.Cast(Of DataRow)().Select(Function(x) x(0).ToString).ToArray())
                   Assert.Equal(615.0, CDbl(lt.Rows(1)(2)))
                   ' The 0.45 rounded off is debited to SHEX.
                   Assert.Equal(0.45, CDbl(lt.Rows(3)(1)))
                   ' Total debits equal total credits to 2 decimal places.
                   Assert.Equal(CDbl(Session.Scalar("SELECT Sum(LD_AMTDR) FROM Ledger_Trn")), CDbl(Session.Scalar("SELECT Sum(LD_AMTCR) FROM Ledger_Trn")), 2)
                   f.cmdTop.PerformClick()
                   Assert.Equal("DELHI SILVER", f.txtCsName.Text)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   ' The delete is confirmed by the Yes queued just before it.
                   f.cmdDelete.PerformClick()
                   Assert.Contains("Record Deleted...", Messages)
                   Assert.Equal(0, Session.Rows("SELECT Cno FROM Ledger_Trn UNION ALL SELECT Cno FROM Item_Trn UNION ALL SELECT Cno FROM Consolidate_Trn").Rows.Count)
                   ' The pakka issue on the lot goes back to 0.
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Bt_PQiss FROM Batch_Trn")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A job found by number and edited keeps its start date and stays one row.
    ''' </summary>
    <Fact>
    Public Sub AProcessIsFoundByNumberAndEditedInPlace()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of trnCreateJob)(Function(m) m.mnuCreateProcess)
                   f.txtDate.Text = "12/12/2026"
                   ' Enter on the typed date sets the job's start date to 12 December.
                   Press(f, "txtDate_KeyPress")
                   f.txtProcess.Text = "CHAIN"
                   f.txtWeight.Text = "500"
                   f.cmdSave.PerformClick()
                   ' Found on a new screen, whose date picker shows today, and edited, the job keeps its start date.
                   f = Ui.Menu(Of trnCreateJob)(Function(m) m.mnuCreateProcess)
                   f.txtRefNo.Text = "1"
                   Press(f, "txtRefNo_KeyPress")
                   Assert.Equal("CHAIN", f.txtProcess.Text)
                   Assert.Equal(500, Val(f.txtWeight.Text))
                   f.cmdEdit.PerformClick()
                   f.txtProcess.Text = "CHAIN 2MM"
                   f.cmdSave.PerformClick()
                   Assert.Equal("CHAIN 2MM", Session.Scalar("SELECT JobName FROM Mfgr_Jobs"))
                   ' The start date is still 12 December after the edit.
                   Assert.Equal(New Date(2026, 12, 12), CDate(Session.Scalar("SELECT StartDate FROM Mfgr_Jobs")))
                   Assert.Equal(1, Session.Rows("SELECT * FROM Mfgr_Jobs").Rows.Count)
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
