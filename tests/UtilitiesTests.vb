Imports System.Drawing
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

''' <summary>The Utilities menu, Exit, the Hot Keys and the tool strip.</summary>
Public Class UtilitiesTests

    ''' <summary>
    ''' Key presses go through AccountingTests.Key, so this class presses keys on a control the same
    ''' way as the accounting tests do; what that press consists of is decided there.
    ''' </summary>
    Private Shared Sub Key(ByVal c As Control)
        AccountingTests.Key(c)
    End Sub

    ''' <summary>A fresh company, with the main window up (its licence notices shown and set aside).</summary>
    Private Shared Sub Start()
        Session.Start()
        Ui.Menu(Of MainForm)(Function(m) m.mnuCascading)
        ' The messages shown while the window comes up are dropped. Later assertions such as
        ' Assert.Empty or an exact list of messages then see only what the test's own steps
        ' produced.
        Ui.Messages.Clear()
    End Sub

    ''' <summary>A small red picture beside the program, for logos and wallpapers.</summary>
    Private Shared Function Picture() As String
        ' The picture always goes to the same file beside the program, so each call overwrites the
        ' last one and returns the same path.
        Dim file As String = IO.Path.Combine(Application.StartupPath, "red.png")
        ' At 8 by 8 pixels, the pixel at (4,4) that J104 reads back from the stored logo lies well
        ' inside the picture.
        Using b As New Bitmap(8, 8)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Red)
            End Using
            ' The bitmap is saved only after the Graphics is disposed, so the red fill has been
            ' drawn into it when the PNG is written.
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>Answers an open-file dialog as the user does: types the file name and presses Open.</summary>
    Private Shared Function Pick(ByVal file As String) As Action(Of Form)
        ' The returned handler is meant for Ui.OnModal, so it runs with the dialog's form when the
        ' code under test shows that dialog modally.
        Return Sub(d)
                   ' Only two levels are searched: the dialog's own controls and their direct
                   ' children. A control nested deeper would not be found.
                   Dim all = d.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control).Concat({c}))
                   ' The file-name box is taken as the first editable (DropDown style) combo box.
                   ' If there is none, First throws and the test fails at this point.
                   Dim name = all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   ' Ampersands are removed before comparing because a button caption marks its
                   ' access key with "&", so "&Open" must still match "Open".
                   Dim open = all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open")
                   ' Mono's dialog makes the thumbnails of the folder it shows on a thread of its own, which Open waits for: let it end first.
                   Dim press = Sub()
                                   ' Fifty rounds of pumping events with 10 ms pauses give the
                                   ' dialog about half a second, plus the event work, before Open
                                   ' is clicked.
                                   For i As Integer = 1 To 50
                                       Application.DoEvents()
                                       Threading.Thread.Sleep(10)
                                   Next
                                   open.PerformClick()
                               End Sub
                   ' The user goes to the picture's folder first: Mono's dialog opens no typed path from a virtual folder such as Desktop://.
                   name.Text = IO.Path.GetDirectoryName(file)
                   press()
                   ' In the second step only the bare file name is typed, since the dialog is now
                   ' showing the picture's folder.
                   name.Text = IO.Path.GetFileName(file)
                   press()
               End Sub
    End Function

    Private Shared Sub Sql(ByVal file As String, ByVal text As String)
        ' With -bail, sqlite3 stops at the first failing statement. The file path is quoted so
        ' that a folder with spaces stays one argument. The SQL itself is passed through standard
        ' input rather than on the command line.
        Dim psi As New ProcessStartInfo("sqlite3", "-bail """ & file & """") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Dim p As Process = Process.Start(psi)
        p.StandardInput.Write(text)
        ' Closing standard input signals the end of the script, which sqlite3 needs before it
        ' exits. Waiting for the exit means the database file is complete when the caller opens
        ' it.
        p.StandardInput.Close()
        p.WaitForExit()
    End Sub

    ''' <summary>
    ''' Years counts calls within this process. Together with the process id it gives each
    ''' previous-year database its own file name, for example Prev1234_2.mdb on the second call in
    ''' process 1234.
    ''' </summary>
    Private Shared Years As Integer

    ''' <summary>
    ''' The company's database of the year before (2025-2026), made from the shipped SQL with the given
    ''' extra SQL, and its MyCompany row (removed again by <see cref="DropPreviousYear"/>).
    ''' </summary>
    Private Shared Function PreviousYear(ByVal extra As String) As String
        Years += 1
        Dim file As String = IO.Path.Combine(Session.ProgramFolder(), "Data", "Prev" & Process.GetCurrentProcess().Id & "_" & Years & ".mdb")
        ' The script is the shipped Company.sql, then an UPDATE that moves Paramfile to the year
        ' before, then the caller's extra SQL. The extra text is appended as is, so it must
        ' consist of whole statements, each ending with a semicolon.
        Sql(file, IO.File.ReadAllText(IO.Path.Combine(Session.DataDir, "Company.sql")) & "UPDATE Paramfile SET Financial_Year='2526',Start_Date='2025-04-01',End_Date='2026-03-31';" & extra)
        ' The MyCompany row is written through TCn, with the new file's path as its only
        ' parameter. This row is what makes the earlier year appear in the screens that list a
        ' company's years, as J109 and J128 check.
        Dim cmd = Session.Db("OleDbCommand", "INSERT INTO MyCompany (Company_Code,Company_Name,CompanyType,Multi_Branch,Financial_Year,ShortYear,DatabaseType,DatabaseName,DemoExpiryDate,TrialCounter) VALUES ('001','DEMO JEWELLERS','D','S','20252026','2526','ACCESS',?,'2025-04-01',0)", TCn)
        cmd.Parameters.AddWithValue("?", file)
        cmd.ExecuteNonQuery()
        Return file
    End Function

    Private Shared Sub DropPreviousYear()
        ' The screens run in between may leave TCn closed, so it is reopened only when needed
        ' before the delete.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' The delete matches on ShortYear alone, so it removes every previous-year row that
        ' PreviousYear added, whatever its file. The database files themselves are left on disk.
        Session.Db("OleDbCommand", "DELETE FROM MyCompany WHERE ShortYear='2526'", TCn).ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub J102_BackupZipsACopyOfTheCompanyDatabase()
        Ui.Run(Sub()
                   Start()
                   myDataBaseName = MainData ' as GetData leaves it for an Access company
                   ' The backups go to the folder DataBackup inside the program's folder.
                   Dim folder As String = IO.Path.Combine(Application.StartupPath, "DataBackup")
                   ' Old backups are removed first, so the archive checked below can only have
                   ' come from this click.
                   If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
                   Dim f = Ui.Menu(Of frmBackupRestore)(Function(m) m.mnuBackRest)
                   ' The expected copy is named after the database file, then a space, then
                   ' today's date as day-month-year. The archive is that name with ".Zip" added.
                   Dim copy As String = IO.Path.Combine(folder, IO.Path.GetFileName(MainData) & " " & Now.ToString("dd-MM-yyyy"))
                   f.btnBackup.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' Only the zipped copy is left behind; the plain copy it was made from no
                   ' longer exists.
                   Assert.False(IO.File.Exists(copy))
                   ' The archive's first entry, inflated, is the database file.
                   Dim z() As Byte = IO.File.ReadAllBytes(copy & ".Zip")
                   ' The archive starts with the ZIP local file header, whose signature is read
                   ' here as a little-endian 32-bit value.
                   Assert.Equal(&H4034B50, BitConverter.ToInt32(z, 0))
                   ' The header keeps the entry name's length at offset 26 and the name itself
                   ' from offset 30. The entry must therefore be named like the copy, without its
                   ' folder.
                   Assert.Equal(IO.Path.GetFileName(copy), Global.System.Text.Encoding.UTF8.GetString(z, 30, BitConverter.ToInt16(z, 26)))
                   ' The compressed data starts after the 30-byte fixed header, the name and the
                   ' extra field. For example, a 20-character name with no extra field puts it at
                   ' 50.
                   Dim at As Integer = 30 + BitConverter.ToInt16(z, 26) + BitConverter.ToInt16(z, 28)
                   Dim data As New IO.MemoryStream
                   ' DeflateStream reads raw deflate data, so this expects the entry to be
                   ' compressed with the deflate method. Inflating stops at the last deflate
                   ' block, so the archive's trailing directory is not read.
                   Using d As New IO.Compression.DeflateStream(New IO.MemoryStream(z, at, z.Length - at), IO.Compression.CompressionMode.Decompress)
                       d.CopyTo(data)
                   End Using
                   ' The inflated bytes must equal the live database file byte for byte.
                   Assert.Equal(IO.File.ReadAllBytes(MainData), data.ToArray())
                   ' A restore, with no SQL Server here, says so; the screen stays open while its progress runs.
                   f.btnRestore.PerformClick()
                   ' Pumping lets the restore's queued work run, so its one message is shown
                   ' before the count is checked.
                   Ui.Pump()
                   Assert.Single(Ui.Messages)
                   Assert.False(f.IsDisposed)
                   Ui.CloseAll()
               End Sub, 120) ' the restore waits out its 30 s connect timeout on both servers it tries
    End Sub

    <Fact>
    Public Sub J103_SetupBoxSavesCountersOptionsAndState()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of utlSetupBox)(Function(m) m.mnuSetup)
                   ' Before any change, the form shows the state already stored for the company.
                   Assert.Equal("RAJASTHAN", f.cmbState.Text)
                   f.txtSaleBNo.Text = "000050"
                   f.chkAllowNeg.Checked = True
                   f.cmbState.Text = "DELHI"
                   ' Saving closes the form, which the disposed check confirms before the stored
                   ' values are read.
                   f.cmdSave.PerformClick()
                   Assert.True(f.IsDisposed)
                   ' The bill number is kept as text, so its leading zeros survive the save.
                   Assert.Equal("000050", Session.Scalar("SELECT SALE_BILLNO FROM Paramfile"))
                   Assert.Equal("Y", Session.Scalar("SELECT AllowNegSale FROM Setup_Box WHERE Company_Code='001'"))
                   Assert.Equal("DELHI", Session.Scalar("SELECT State FROM Setup_Box WHERE Company_Code='001'"))
                   ' After the save, Tax_Mas holds no rows for any state other than the chosen
                   ' one.
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Tax_Mas WHERE State<>'DELHI'"))
                   ' The global myState changes along with the table, so other screens see the new
                   ' state without reloading it.
                   Assert.Equal("DELHI", myState)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J104_CompanySetupSavesTheAddressAndTheLogo()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of utlCompanySetup)(Function(m) m.mnuCompanySetup)
                   ' The start date is shown in day/month/year form.
                   Assert.Equal("01/04/2026", f.txtSTART_DATE.Text)
                   ' The handler is set before Insert is clicked, so the file dialog that Insert
                   ' opens is answered with the red picture.
                   Ui.OnModal = Pick(Picture())
                   f.Insert.PerformClick()
                   f.txtAddress.Text = "5 NEW ROAD"
                   ' A second Paramfile row for another year is added behind the form's back. The
                   ' save must leave that row as it is.
                   Session.Scalar("INSERT INTO Paramfile (Company_Code,Financial_Year,Company_Address) VALUES ('001','2526','OLD ROAD')")
                   f.cmdSave.PerformClick()
                   ' The other year's address is untouched, while the current address and the
                   ' Branch row both take the new text.
                   Assert.Equal("OLD ROAD", Session.Scalar("SELECT Company_Address FROM Paramfile WHERE Financial_Year='2526'"))
                   Assert.Equal("5 NEW ROAD", Session.Scalar("SELECT Company_Address FROM Paramfile"))
                   Assert.Equal("5 NEW ROAD", Session.Scalar("SELECT Company_Address FROM Branch"))
                   ' Saving the company details does not change the financial year in use.
                   Assert.Equal("2627", FinYear)
                   Using logo As New Bitmap(New IO.MemoryStream(CType(Session.Scalar("SELECT Logo_Pict FROM Branch"), Byte())))
                       ' A margin is used instead of exact red, so a stored logo whose colour has
                       ' shifted slightly still passes. The centre pixel must be strongly red with
                       ' little green.
                       Assert.True(logo.GetPixel(4, 4).R > 200 AndAlso logo.GetPixel(4, 4).G < 60)
                   End Using
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J105_InventoryAuditorRecomputesItemBalancesAndListsLotDifferences()
        Ui.Run(Sub()
                   Start()
                   ' The stored balances of 99 are deliberately wrong, so the recomputed values
                   ' show that the auditor rewrote them.
                   Session.Scalar("INSERT INTO Item_Mas (Itm_Code,Itm_Name,Company_code,Metal_Name,Itm_QBal,Itm_WBal) VALUES ('R1','GOLD RING','001','GOLD',99,99)")
                   ' For R1, 10 pieces and 100 weight are received and then 3 pieces and 30 weight
                   ' issued. The balances must become 10 - 3 = 7 and 100 - 30 = 70.
                   Session.Scalar("INSERT INTO Item_Trn (Company_Code,Cno,VType,Itm_Code,Tr_QRec,Tr_QIss,Tr_WRec,Tr_WIss,Tr_Canc) VALUES ('001','P1','PURCHASE INVOICE','R1',10,0,100,0,'N')")
                   Session.Scalar("INSERT INTO Item_Trn (Company_Code,Cno,VType,Itm_Code,Tr_QRec,Tr_QIss,Tr_WRec,Tr_WIss,Tr_Canc) VALUES ('001','S1','SALE INVOICE','R1',0,3,0,30,'N')")
                   ' The lot row carries a balance of -2 pieces, which the auditor must correct.
                   Session.Scalar("INSERT INTO Batch_Trn (Cno,Itm_Code,Bt_QBal,Bt_WBal,Bt_PureWt) VALUES ('P1','R1',-2,70,0)")
                   ' Two receipts with stones, one with no cancel flag.
                   Session.Scalar("INSERT INTO Item_Mas (Itm_Code,Itm_Name,Company_code,Metal_Name) VALUES ('R2','STONE RING','001','GOLD')")
                   ' Each receipt of R2 carries 1.5 of stone weight. The receipt whose cancel flag
                   ' is NULL is still counted, giving 2 pieces and 1.5 + 1.5 = 3.0 of stones.
                   Session.Scalar("INSERT INTO Item_Trn (Company_Code,Cno,VType,Itm_Code,Tr_QRec,Tr_QIss,Tr_WRec,Tr_WIss,StoneWt,Tr_Canc) VALUES ('001','P2','PURCHASE INVOICE','R2',1,0,10,0,1.5,'N'),('001','P3','PURCHASE INVOICE','R2',1,0,10,0,1.5,NULL)")
                   Session.Scalar("INSERT INTO Batch_Trn (Cno,Itm_Code,Bt_QBal,Bt_WBal,Bt_PureWt) VALUES ('P2','R2',2,20,0)")
                   Dim f = Ui.Menu(Of utlInventoryAuditor)(Function(m) m.mnuInvAuditor)
                   f.Button2.PerformClick()
                   ' The auditor's closing message is matched word for word, including the count
                   ' of differing records, which is 1 here.
                   Assert.Contains("Work Done. Total Reords Different Records : 1", Ui.Messages)
                   Assert.Equal(7.0, CDbl(Session.Scalar("SELECT Itm_QBal FROM Item_Mas WHERE Itm_Code='R1'")))
                   Assert.Equal(70.0, CDbl(Session.Scalar("SELECT Itm_WBal FROM Item_Mas WHERE Itm_Code='R1'")))
                   ' The lot balance read back has been reset to 0.
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Bt_QBal FROM Batch_Trn")))
                   ' The grid's first row lists R1 with 0 in column 3 and 7 in column 4.
                   Assert.Equal({"R1", "0", "7"}, {f.dgv.Item(0, 0).Value, f.dgv.Item(3, 0).Value, f.dgv.Item(4, 0).Value})
                   Assert.Equal(2.0, CDbl(Session.Scalar("SELECT Itm_QBal FROM Item_Mas WHERE Itm_Code='R2'")))
                   ' The gem balance is the stone weight summed over both receipts.
                   Assert.Equal(3.0, CDbl(Session.Scalar("SELECT Itm_GemBal FROM Item_Mas WHERE Itm_Code='R2'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J106_FinancialAuditorRecomputesLedgerAndGroupBalances()
        Ui.Run(Sub()
                   Start()
                   ' The party opens with 100 on the debit side and no current amounts.
                   Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,Pr_OBalDr,Pr_OBalCr,Pr_CAmtDr,Pr_CAmtCr) VALUES ('P1','RAM TRADERS','005','001',100,0,0,0)")
                   ' The current debit should be 100 opening + 500 sale - 200 received = 400.
                   Session.Scalar("INSERT INTO Ledger_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Ld_AmtDr,Ld_AmtCr,Fin_Yr) VALUES ('001','S1','SALE INVOICE','P1','1','2026-05-10',500,0,'2627')")
                   Session.Scalar("INSERT INTO Ledger_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Ld_AmtDr,Ld_AmtCr,Fin_Yr) VALUES ('001','C1','CASH RECEIVED','P1','1','2026-05-11',0,200,'2627')")
                   Dim f = Ui.Menu(Of utlFinancialAuditor)(Function(m) m.mnuFinAuditor)
                   f.Button2.PerformClick()
                   Assert.Equal(400.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   ' The group's debit must equal the sum of its parties' current debits, which is
                   ' the invariant the auditor maintains.
                   Assert.Equal(CDbl(Session.Scalar("SELECT Sum(Pr_CAmtDr) FROM Party_Mas WHERE Grp_Code='005'")), CDbl(Session.Scalar("SELECT Grp_Dr FROM Group_Mas WHERE Grp_Code='005'")))
                   ' The grid lists the corrected ledger with its old figure of 0.00 and its new
                   ' figure of 400.00.
                   Assert.Equal({"Ledger", "P1", "0.00", "400.00"}, {f.dgv.Item(0, 0).Value, f.dgv.Item(1, 0).Value, f.dgv.Item(3, 0).Value, f.dgv.Item(5, 0).Value})
                   Assert.StartsWith("Work Done.", Ui.Messages.Last())
                   ' Correcting the ledger again, or running the auditor again, leaves the group's total as it is.
                   CorrectLedgerBalance("P1")
                   Assert.Equal(CDbl(Session.Scalar("SELECT Sum(Pr_CAmtDr) FROM Party_Mas WHERE Grp_Code='005'")), CDbl(Session.Scalar("SELECT Grp_Dr FROM Group_Mas WHERE Grp_Code='005'")))
                   f.Button2.PerformClick()
                   Assert.Equal(CDbl(Session.Scalar("SELECT Sum(Pr_CAmtDr) FROM Party_Mas WHERE Grp_Code='005'")), CDbl(Session.Scalar("SELECT Grp_Dr FROM Group_Mas WHERE Grp_Code='005'")))
                   Assert.Equal(400.0, CDbl(Session.Scalar("SELECT Pr_CAmtDr FROM Party_Mas WHERE Pr_Code='P1'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J109_LedgerBalancesOfLastYearBecomeThisYearsOpenings()
        Ui.Run(Sub()
                   Start()
                   Try
                       ' In the earlier year, P1 opens at 1000 debit and then receives 1500, which
                       ' leaves 500 on the credit side. P2 opens at 50 and has no entries.
                       PreviousYear("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_OBalDr,Pr_OBalCr) VALUES ('P1','RAM TRADERS','005',1000,0),('P2','OLD PARTY','005',50,0);" &
                                    "INSERT INTO Ledger_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Ld_AmtDr,Ld_AmtCr,Fin_Yr) VALUES ('001','C1','CASH RECEIVED','P1','1','2025-05-10',0,1500,'2526');")
                       ' This year's opening of 7 for P1 is what the reload must overwrite.
                       Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code,Pr_OBalDr,Pr_OBalCr) VALUES ('P1','RAM TRADERS','005','001',7,0)")
                       Dim f = Ui.Menu(Of frmRecallBalances)(Function(m) m.mnuRecallOpeiningLedgerBal)
                       ' The form offers this year as the target and the year before as the
                       ' source.
                       Assert.Equal("20262027", f.txtCurrYear.Text)
                       Assert.Equal("20252026", f.cmbYear.Text)
                       f.cmdOk.PerformClick()
                       ' With 1000 - 1500 = -500, the balance comes over as 0 debit and 500
                       ' credit.
                       Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Pr_OBalDr FROM Party_Mas WHERE Pr_Code='P1'")))
                       Assert.Equal(500.0, CDbl(Session.Scalar("SELECT Pr_OBalCr FROM Party_Mas WHERE Pr_Code='P1'")))
                       ' P2 exists only in the earlier year, so its grid row is flagged and
                       ' counted in the closing message.
                       Dim p2 = f.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "P2")
                       Assert.Equal("Not in this year", p2.Cells(4).Value)
                       Assert.Contains("1 ledgers of that year are not in this year.", Ui.Messages.Last())
                   Finally
                       ' The Finally block removes the earlier year even when an assertion fails,
                       ' so later tests do not see an extra year for the company.
                       DropPreviousYear()
                   End Try
                   ' Without an earlier year there is nothing to reload.
                   Dim g = Ui.Menu(Of frmRecallBalances)(Function(m) m.mnuRecallOpeiningLedgerBal)
                   g.cmdOk.PerformClick()
                   Assert.Equal("No earlier financial year of this company is set up.", Ui.Messages.Last())
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J111_UpdateChangedDatabaseRecreatesViewsAndTables()
        Ui.Run(Sub()
                   Start()
                   ' Dropping a view and a table gives the update something to recreate.
                   Session.Scalar("DROP VIEW Party_Ledger")
                   Session.Scalar("DROP TABLE tblBarCode")
                   ' Lines keep an HSN code of their own; only a line without one takes its item's code.
                   Session.Scalar("INSERT INTO Item_Mas (Company_Code,Itm_Code,Itm_Name,Itm_HSNCode) VALUES ('001','H1','GOLD RING','7113'),('001','H2','SILVER BAR','')")
                   Session.Scalar("INSERT INTO Item_Trn (Company_Code,Cno,Itm_Code,SlNo,Tr_HsnCode) VALUES ('001','H','H1',1,'7114'),('001','H','H1',2,''),('001','H','H2',3,'7106')")
                   ' Clicking this menu item runs the database update.
                   Ui.Menu(Of MainForm)(Function(m) m.mnuChgData)
                   Assert.Equal({"7114", "7113", "7106"}, Session.Rows("SELECT Tr_HsnCode FROM Item_Trn WHERE Cno='H' ORDER BY SlNo").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
                   Assert.Empty(Ui.Messages)
                   ' The company database is SQLite, so its catalogue shows that both names exist
                   ' again.
                   Assert.Equal(2L, Session.Scalar("SELECT Count(*) FROM sqlite_master WHERE name IN ('Party_Ledger','tblBarCode')"))
                   ' The update finishes without leaving a check-database window open.
                   Assert.False(Application.OpenForms.OfType(Of utlCheckDatabase).Any())
                   Session.Scalar("INSERT INTO Ledger_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Ld_AmtDr,Ld_AmtCr) VALUES ('001','J1','JOURNAL VOUCHER','CASH','1','2026-05-10',10,0)")
                   ' The recreated Party_Ledger view resolves the ledger line's party code to the
                   ' party's name.
                   Assert.Equal("CASH", Session.Scalar("SELECT PR_NAME FROM Party_Ledger WHERE Cno='J1'"))
                   ' The recreated Cons_Party gives a cash bill its own customer and its bill type.
                   Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Fin_Yr,Vtype,Pr_Code,Vchrno,Vchrdt,Cn_Net,Cn_Canc,Bill_Type) VALUES ('001','S1','2627','SALE INVOICE','CASH','000001','2026-05-10',100,'N','TI')")
                   Session.Scalar("INSERT INTO Cash_Trn (Company_Code,Cno,Fin_Yr,Vchrno,Name) VALUES ('001','S1','2627','000001','SITA DEVI')")
                   ' For the cash bill, the customer's name comes from its Cash_Trn row and the
                   ' bill type from Consolidate_Trn.
                   Assert.Equal({"SITA DEVI", "TI"}, Session.Rows("SELECT NAME,Bill_Type FROM Cons_Party WHERE Cno='S1'").Rows.Cast(Of DataRow).SelectMany(Function(r) {r(0).ToString, r(1).ToString}))
                   ' The other recreated views keep the columns the screens read through them.
                   For Each q As String In {"SELECT BillToBill FROM Party_Detail", "SELECT User_Id FROM Party_Ledger", "SELECT Bill_Type,Invoice_Type,Tr_IssFree,Tr_RecFree,Tr_Uiss,Tr_Conv,SrlNo FROM Print_File", "SELECT Company_Code FROM BankAccountMas_Detail"}
                       ' No assertion is needed here: a missing column would make the query throw
                       ' and fail the test.
                       Session.Rows(q)
                   Next
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J112_WallpaperIsShownAndKeptForTheNextStart()
        Ui.Run(Sub()
                   Start()
                   Dim file As String = Picture()
                   Dim f = Ui.Menu(Of utlWallpaperChanger)(Function(m) m.ToolStripMenuItem7)
                   ' With no picture chosen, the desktop wallpaper is left as it is.
                   Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", "before.bmp")
                   f.btsetwallpaper.PerformClick()
                   ' With no picture loaded, the only outcome is this one message.
                   Assert.Equal({"No picture is loaded."}, Ui.Messages)
                   Assert.Equal("before.bmp", Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", ""))
                   Ui.Messages.Clear()
                   Ui.OnModal = Pick(file)
                   ' Browse opens the file dialog, which the Pick handler answers, and the full
                   ' path lands in the text box.
                   f.btnBrowseFile.PerformClick()
                   Assert.Equal(file, f.txtWallpaper.Text)
                   ' The third layout choice is the one that maps to Stretch, and it is stored as
                   ' ImageType 3.
                   f.rbt3.Checked = True
                   f.Button1.PerformClick()
                   ' The main window is reached through its default instance, the same one the
                   ' application shows.
                   Dim main = JalriVia.My.MyProject.Forms.MainForm
                   Assert.Equal(ImageLayout.Stretch, main.BackgroundImageLayout)
                   Assert.Equal(file, Session.Scalar("SELECT ImageFileName FROM Paramfile"))
                   Assert.Equal(3.0, CDbl(Session.Scalar("SELECT ImageType FROM Paramfile")))
                   ' The tool strip's Refresh Wallpaper shows the one chosen.
                   main.BackgroundImage = Nothing
                   main.BackgroundImageLayout = ImageLayout.Tile
                   Ui.Menu(Of MainForm)(Function(m) m.RefreshWallpaper)
                   Assert.NotNull(main.BackgroundImage)
                   Assert.Equal(ImageLayout.Stretch, main.BackgroundImageLayout)
                   main.BackgroundImage = Nothing
                   ' Set Wallpaper: the picture becomes the user's desktop wallpaper, its bitmap copy in My Pictures.
                   f.btsetwallpaper.PerformClick()
                   Assert.Equal({"Wallpaper has been changed"}, Ui.Messages)
                   Assert.Equal(file, Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", ""))
                   ' The bitmap copy always has the same fixed file name.
                   Assert.True(IO.File.Exists(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), "abc.bmp")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J113_SmsGoesToTheModemOnThePortOfTheSmsSetting()
        Ui.Run(Sub()
                   Start()
                   ' Using disposes the modem even when an assertion fails, which closes both ends
                   ' of the pseudo-terminal.
                   Using modem As New Modem
                       Dim s = Ui.Menu(Of frmSMSSetting)(Function(m) m.SMSSettingToolStripMenuItem)
                       ' The port typed is the path of the pseudo-terminal's near end, which the
                       ' program opens as its serial line.
                       s.cmbPort.Text = modem.Port
                       s.cmdSave.PerformClick()
                       Dim f = Ui.Menu(Of frmSendSMS)(Function(m) m.mnuSendSMS)
                       f.txtPhone.Text = "9829000001"
                       f.txtSMS.Text = "Your order is ready"
                       f.btnSMS.PerformClick()
                       ' The modem's background thread sets Received once Ctrl+Z ends the text.
                       ' The test waits up to 5 seconds for that.
                       Assert.True(modem.Received.Wait(5000))
                       ' The modem records each message as number, then "|", then the text.
                       Assert.Equal("9829000001|Your order is ready", modem.Sent(0))
                       ' Only the settings screen shows a message; a successful send shows none.
                       Assert.Equal({"Saved..."}, Ui.Messages)
                       Ui.CloseAll()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub J115_SqlBuilderRunsStatementsBehindItsPassword()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of utlSQLBuilder)(Function(m) m.mnuSQLBuilder)
                   ' A wrong password, even after a key press, leaves the statement panel hidden.
                   ' The right one shows it.
                   f.txtPass.Text = "ac1"
                   Key(f.txtPass)
                   Assert.False(f.Panel2.Visible)
                   f.txtPass.Text = "AC"
                   Key(f.txtPass)
                   Assert.True(f.Panel2.Visible)
                   f.TextBox1.Text = "UPDATE Party_Mas SET Pr_Phone='777' WHERE Pr_Code='CASH'"
                   ' An UPDATE runs against the company database and changes the cash party's
                   ' phone.
                   f.cmdExecute.PerformClick()
                   Assert.Equal("777", Session.Scalar("SELECT Pr_Phone FROM Party_Mas WHERE Pr_Code='CASH'"))
                   ' The keyword is in lower case, yet the statement is still treated as a query
                   ' and its rows fill the grid.
                   f.TextBox1.Text = "select Pr_Code,Pr_Phone FROM Party_Mas WHERE Pr_Phone='777'"
                   f.cmdExecute.PerformClick()
                   Assert.Equal("CASH", f.Grid.Item(0, 0).Value)
                   ' Both statements report the same success message, once each.
                   Assert.Equal({"Query Executed Sucessfully", "Query Executed Sucessfully"}, Ui.Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub SqlBuilderReportsEmptyShortAndFaultyStatements()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of utlSQLBuilder)(Function(m) m.mnuSQLBuilder)
                   f.txtPass.Text = "AC"
                   Key(f.txtPass)
                   ' The three cases are an empty box, a statement too short to run, and a query
                   ' on a table that does not exist.
                   For Each s In {"", "DROP", "SELECT * FROM NoSuchTable"}
                       f.TextBox1.Text = s
                       f.cmdExecute.PerformClick()
                   Next
                   Assert.Equal(3, Ui.Messages.Count)
                   ' Each of the three gives one message. Only the empty box has a specific one,
                   ' and none of them reports success.
                   Assert.Equal("No Query Executed! Because No Statement in Textbox", Ui.Messages(0))
                   Assert.DoesNotContain("Query Executed Sucessfully", Ui.Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J116_TelephoneDirectoryAddsAndUpdatesEntries()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of frmDirecotry)(Function(m) m.mnuTelephoneDiary)
                   ' Add clears the form for a new entry, and Save then stores it.
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "GOLD SMITH"
                   f.rtbInformation.Text = "JAIPUR 98290"
                   f.cmdSave.PerformClick()
                   ' Typing in the search box finds the entry and shows its information, with no
                   ' further click.
                   f.txtSearch.Text = "GOLD"
                   Assert.Equal("JAIPUR 98290", f.rtbInformation.Text)
                   f.rtbInformation.Text = "AJMER 98291"
                   ' Saving the entry that was found updates it in place; the table still holds a
                   ' single row.
                   f.cmdSave.PerformClick()
                   Assert.Equal(1L, Session.Scalar("SELECT Count(*) FROM Telephone_Diary"))
                   Assert.Equal("AJMER 98291", Session.Scalar("SELECT Add_Phone FROM Telephone_Diary WHERE Name='GOLD SMITH'"))
                   ' The grid is refreshed after the save and shows the new text.
                   Assert.Equal("AJMER 98291", f.Grid.Item(2, 0).Value)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J118_RemoveDataClearsVouchersAndOpeningsOnlyWithItsPassword()
        Ui.Run(Sub()
                   Start()
                   Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Cn_Net) VALUES ('001','S1','SALE INVOICE','CASH','1','2026-05-10',100)")
                   Session.Scalar("INSERT INTO Ledger_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt,Ld_AmtDr,Ld_AmtCr) VALUES ('001','S1','SALE INVOICE','CASH','1','2026-05-10',100,0)")
                   Session.Scalar("UPDATE Party_Mas SET Pr_OBalDr=250 WHERE Pr_Code='CASH'")
                   ' The dialog handler closes over typed. The For Each below reuses this same
                   ' variable, so on each pass the handler types that pass's value.
                   Dim typed As String = "abc"
                   ' The handler writes into the first text box of the password dialog.
                   Ui.OnModal = Sub(d) d.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control).Concat({c})).OfType(Of TextBox).First().Text = typed
                   For Each typed In {"abc", "abc@123"}
                       Dim f = Ui.Menu(Of frmRemoveData)(Function(m) m.mnuRemoveData)
                       f.chkRmvTransFiles.Checked = True
                       f.chkOpenBal.Checked = True
                       f.cmdOk.PerformClick()
                       ' On the first pass the password is refused, so the bill stays. On the
                       ' second pass it is accepted, and the bill is removed.
                       Assert.Equal(If(typed = "abc", 1L, 0L), Session.Scalar("SELECT Count(*) FROM Consolidate_Trn"))
                   Next
                   ' "done..." is shown on both passes, including the refused one.
                   Assert.Equal({"done...", "done..."}, Ui.Messages)
                   ' Vouchers and opening balances are cleared, while the party masters themselves
                   ' are kept.
                   Assert.Equal(0L, Session.Scalar("SELECT Count(*) FROM Ledger_Trn"))
                   Assert.Equal(0.0, CDbl(Session.Scalar("SELECT Pr_OBalDr FROM Party_Mas WHERE Pr_Code='CASH'")))
                   Assert.True(CLng(Session.Scalar("SELECT Count(*) FROM Party_Mas")) > 0)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J117_FranchiseIsSavedAndShownOnTheMainWindow()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of frmFranchise)(Function(m) m.UpdateFranchiseToolStripMenuItem)
                   f.txtFranchName.Text = "RAJ GEMS"
                   f.txtFranchPhone.Text = "9414000000"
                   f.cmdSave.PerformClick()
                   ' The franchise details go into the current year's Paramfile row.
                   Assert.Equal("RAJ GEMS", Session.Scalar("SELECT FranchName FROM Paramfile WHERE Financial_Year='2627'"))
                   Assert.Equal("9414000000", Session.Scalar("SELECT FranchPhone FROM Paramfile"))
                   ' After the save, the main window shows the franchise name.
                   Assert.Equal("RAJ GEMS", JalriVia.My.MyProject.Forms.MainForm.TextBox1.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A mail server on this machine for one connection: answers the SMTP dialogue and gives back
    ''' all it was sent.
    ''' </summary>
    Private Shared Function MailServer(ByRef port As Integer) As Threading.Tasks.Task(Of String)
        ' Port 0 lets the system pick a free port on the loopback address, which is read back
        ' after Start.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        ' The port is given back through ByRef before the task starts, so the caller can put it
        ' into the mail setting.
        port = CType(l.LocalEndpoint, IPEndPoint).Port
        ' One connection is accepted on a pool thread, and the task's result is the whole
        ' transcript the client sent.
        Return Threading.Tasks.Task.Run(Function()
                                            Dim got As New Global.System.Text.StringBuilder
                                            Using c = l.AcceptTcpClient(), s = c.GetStream(), r As New IO.StreamReader(s), w As New IO.StreamWriter(s)
                                                ' AutoFlush sends each reply at once, and SMTP lines
                                                ' end in CR LF.
                                                w.AutoFlush = True
                                                w.NewLine = vbCrLf
                                                ' The client waits for this greeting before sending
                                                ' its first command.
                                                w.WriteLine("220 localhost")
                                                Dim body As Boolean = False
                                                ' Every line is recorded. Inside the message body,
                                                ' only a lone "." ends the body and is answered.
                                                ' DATA opens the body and QUIT ends the dialogue.
                                                ' Any other command gets a plain 250.
                                                Do
                                                    Dim line As String = r.ReadLine()
                                                    ' ReadLine returns Nothing when the client closes
                                                    ' the connection, and that also ends the loop.
                                                    If line Is Nothing Then Exit Do
                                                    got.AppendLine(line)
                                                    If body Then
                                                        If line = "." Then body = False : w.WriteLine("250 queued")
                                                    ElseIf line.StartsWith("DATA") Then
                                                        body = True : w.WriteLine("354 go on")
                                                    ElseIf line.StartsWith("QUIT") Then
                                                        w.WriteLine("221 bye") : Exit Do
                                                    Else
                                                        w.WriteLine("250 ok")
                                                    End If
                                                Loop
                                            End Using
                                            ' The listener stops after this one connection, so any
                                            ' further connection to the port is refused.
                                            l.Stop()
                                            Return got.ToString()
                                        End Function)
    End Function

    <Fact>
    Public Sub J114_EmailGoesThroughTheServerOfTheEmailSetting()
        Ui.Run(Sub()
                   Start()
                   Dim port As Integer
                   ' The server is started first, so its port is known before the setting is
                   ' saved.
                   Dim mail = MailServer(port)
                   Dim s = Ui.Menu(Of frmEmailSetting)(Function(m) m.EmailSettingToolStripMenuItem)
                   s.txtSMTP.Text = "127.0.0.1"
                   s.txtPort.Text = port.ToString
                   s.txtMailId.Text = "shop@demojewellers.in"
                   s.txtPassword.Text = "secret"
                   s.txtDisplayName.Text = "DEMO JEWELLERS"
                   s.cmdSave.PerformClick()
                   Dim f = Ui.Menu(Of frmEmail)(Function(m) m.mnuEmail)
                   ' The first Send has no recipient and is refused with a prompt; the second Send
                   ' has everything filled in.
                   f.cmdSend.PerformClick()
                   f.txtTo.Text = "buyer@example.com,b@example.com"
                   f.txtSubject.Text = "Rates today"
                   f.txtMessage.Text = "Gold 7000"
                   f.cmdSend.PerformClick()
                   ' The task ends once the client quits or closes, and the test waits up to 10
                   ' seconds for that.
                   Assert.True(mail.Wait(10000))
                   Assert.Contains("MAIL FROM:<shop@demojewellers.in>", mail.Result)
                   ' Recipients separated by commas each get their own RCPT command.
                   Assert.Contains("RCPT TO:<buyer@example.com>", mail.Result)
                   Assert.Contains("RCPT TO:<b@example.com>", mail.Result)
                   Assert.Contains("Subject: Rates today", mail.Result)
                   ' Exactly two messages appear: the save, then the prompt for a recipient. The
                   ' successful send shows nothing.
                   Assert.Equal({"Saved...", "Enter the recipient's e-mail address."}, Ui.Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J120_EmailSettingMakesTheCompanysRowAndShowsItAgain()
        Ui.Run(Sub()
                   Start()
                   ' With no Setup_Box rows, the screen falls back to its defaults, which include
                   ' port 465.
                   Session.Scalar("DELETE FROM Setup_Box")
                   Dim s = Ui.Menu(Of frmEmailSetting)(Function(m) m.EmailSettingToolStripMenuItem)
                   Assert.Equal("465", s.txtPort.Text)
                   s.txtSMTP.Text = "mail.demojewellers.in"
                   s.txtPort.Text = "587"
                   s.txtMailId.Text = "shop@demojewellers.in"
                   s.cmdSave.PerformClick()
                   ' Saving creates the company's Setup_Box row, with the port stored as a number.
                   Assert.Equal(587.0, CDbl(Session.Scalar("SELECT Port FROM Setup_Box WHERE Company_Code='001'")))
                   ' Opening the screen again reads the saved row back into the boxes.
                   s = Ui.Menu(Of frmEmailSetting)(Function(m) m.EmailSettingToolStripMenuItem)
                   Assert.Equal("mail.demojewellers.in", s.txtSMTP.Text)
                   Assert.Equal("shop@demojewellers.in", s.txtMailId.Text)
                   ' A mail without an account set is refused.
                   Session.Scalar("DELETE FROM Setup_Box")
                   Dim f = Ui.Menu(Of frmEmail)(Function(m) m.mnuEmail)
                   f.txtTo.Text = "buyer@example.com"
                   f.cmdSend.PerformClick()
                   Assert.Equal("Set your mail account first (Utilities > Email Setting).", Ui.Messages.Last())
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J119_SmsSettingRefusesABlankPortAndSendSmsUsesThePortSaved()
        Ui.Run(Sub()
                   Start()
                   Dim s = Ui.Menu(Of frmSMSSetting)(Function(m) m.SMSSettingToolStripMenuItem)
                   ' A port made of a space counts as blank and is refused.
                   s.cmbPort.Text = " "
                   s.cmdSave.PerformClick()
                   Assert.Equal({"Select the port of the modem."}, Ui.Messages)
                   s.cmbPort.Text = "/dev/ttyNOMODEM"
                   s.cmdSave.PerformClick()
                   ' The port is written to CONFIG.INI beside the program, in section SMS under
                   ' the key Port.
                   Assert.Equal("/dev/ttyNOMODEM", GetString("SMS", "Port", "", Application.StartupPath & "\CONFIG.INI"))
                   Dim f = Ui.Menu(Of frmSendSMS)(Function(m) m.mnuSendSMS)
                   f.btnSMS.PerformClick()
                   ' Messages 0 and 1 come from the two saves. Messages 2 and 3 come from the
                   ' send, which tried the saved port.
                   Assert.StartsWith("The modem with the port '/dev/ttyNOMODEM'is not plugged in!!", Ui.Messages(2))
                   Assert.Equal("Port '/dev/ttyNOMODEM' is not available!", Ui.Messages(3))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J122_AboutShowsTheProgramAndItsVersion()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of AboutBox)(Function(m) m.mnuAbout)
                   Assert.Equal("About JalriVia", f.Text)
                   ' The version shown is the main window's Ver label with a "Version : " prefix.
                   Assert.Equal("Version : " & JalriVia.My.MyProject.Forms.MainForm.Ver.Text, f.lblVersion.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J123_QuitAsksFirstAndItsBackupReportsTheMissingServer()
        Ui.Run(Sub()
                   Start()
                   ' The queued No answers the exit question, so the main window stays open.
                   Ui.Answers.Enqueue(DialogResult.No)
                   Dim main = Ui.Menu(Of MainForm)(Function(m) m.mnuQuit)
                   Assert.Equal({"Are you sure,you want to Exit application."}, Ui.Messages)
                   Assert.False(main.IsDisposed)
                   ' Answered Yes, the backup runs before the program ends; without SQL Server it says so.
                   Dim folder As String = IO.Path.Combine(Application.StartupPath, "DataBackup")
                   If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
                   ' AutoBackup is called directly, so the backup can be checked without the
                   ' program ending.
                   main.AutoBackup()
                   ' There are two messages: the exit question and the backup's report.
                   Assert.Equal(2, Ui.Messages.Count)
                   ' The backup folder is created even though the backup itself could not reach a
                   ' server.
                   Assert.True(IO.Directory.Exists(folder))
                   Ui.CloseAll()
               End Sub, 120) ' the backup waits out its 30 s connect timeout on both servers it tries
    End Sub

    <Fact>
    Public Sub J124_CascadeLaysTheWindowsOverEachOther()
        Ui.Run(Sub()
                   Start()
                   Dim main = Ui.Menu(Of MainForm)(Function(m) m.mnuCascading)
                   ' Both child windows are placed at the same spot, so cascading must move one
                   ' away from the other.
                   Dim a As New Form With {.MdiParent = main}, b As New Form With {.MdiParent = main}
                   a.Show() : b.Show()
                   a.Location = New Point(200, 200) : b.Location = New Point(200, 200)
                   Ui.Menu(Of MainForm)(Function(m) m.mnuCascading)
                   ' Both the left and the top must differ for the windows to count as laid over
                   ' each other.
                   Assert.True(b.Left <> a.Left AndAlso b.Top <> a.Top)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J125_CloseAllFormsLeavesOnlyTheMainWindow()
        Ui.Run(Sub()
                   Start()
                   ' As at the program's start: the company list, the program's first form, hides once a company is chosen.
                   Dim list = JalriVia.My.MyProject.Forms.frmGetCompanyYear
                   list.Show()
                   ' Pumping lets the company list finish loading before its OK is clicked.
                   Ui.Pump()
                   list.cmdOk.PerformClick()
                   ' Two more windows are opened for Close All Forms to close.
                   Ui.Menu(Of AboutBox)(Function(m) m.mnuAbout)
                   Ui.Menu(Of frmDirecotry)(Function(m) m.mnuTelephoneDiary)
                   Ui.Menu(Of MainForm)(Function(m) m.mnuCloseAllForms)
                   ' The company list is hidden, not closed.
                   Assert.False(list.IsDisposed)
                   ' Only the main window is still visible.
                   Assert.Equal({"MainForm"}, Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).Select(Function(x) x.Name))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J126_PartyBillListAfterASaleOrPurchaseListsThatPartysBillsOfThatKind()
        Ui.Run(Sub()
                   Start()
                   ' P1 gets a sale bill of 3,000,000 and P2 a purchase bill of 100.
                   AccountingTests.PartyWithBill("P1", "005", "SALE INVOICE", "INV1", 3000000)
                   AccountingTests.PartyWithBill("P2", "005", "PURCHASE INVOICE", "PB1", 100)
                   ' P2 also gets a sale bill of 2,500,000, which appears in P1's list through the
                   ' shared PAN.
                   Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Fin_Yr,Vtype,Pr_Code,Vchrno,Vchrdt,Cn_Net) VALUES ('001','INV2','2627','SALE INVOICE','P2','000008','2026-06-10',2500000)")
                   ' P1 and P2 have one PAN, so the bills of both are listed.
                   Session.Scalar("UPDATE Party_Mas SET Pr_PanNo='AAAPL1234C' WHERE Pr_Code IN ('P1','P2')")
                   ' The shared globals are reset, so the bill list depends only on the party
                   ' chosen in the sale screen.
                   LCode = "P1" : LName = "P1 NAME" : PartysPAN = "" : FilterCode = ""
                   Dim s = Ui.Menu(Of trnSaleBarcode)(Function(m) m.mnuSale)
                   s.txtPCode.Text = "P1"
                   ' The key press on the party code makes the sale screen take up P1.
                   Key(s.txtPCode)
                   Dim f = Ui.Menu(Of frmPartyBillSumms)(Function(m) m.mnuBillList)
                   ' Only rows with a bill number in column 1 are counted, since the grid can hold
                   ' blank rows.
                   Assert.Equal(2, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(1).Value IsNot Nothing))
                   Assert.Equal({"000007", "000008"}, {f.dgv.Item(1, 0).Value, f.dgv.Item(1, 1).Value})
                   ' Column 3 is a running total: 3,000,000 + 2,500,000 = 5,500,000 on the second
                   ' row.
                   Assert.Equal(5500000.0, CDbl(f.dgv.Item(3, 1).Value))
                   Assert.Null(f.dgv.Item(7, 0).Value)
                   ' The second row is P2's bill, with its amount in column 7 and an aqua
                   ' background. P1's own row leaves column 7 empty.
                   Assert.Equal(2500000.0, CDbl(f.dgv.Item(7, 1).Value))
                   Assert.Equal(Color.Aqua, f.dgv.Rows(1).DefaultCellStyle.BackColor)
                   f.Close()
                   ' A purchase: the party help still lists every party; the list is then of purchase bills.
                   Dim listed As Integer
                   ' The party help is answered by noting how many parties its grid lists.
                   Ui.OnModal = Sub(m) listed = CType(m, masParty).Grid.Rows.Count
                   Dim p = Ui.Menu(Of trnPurchase)(Function(m) m.mnuPurchase)
                   ' The key press on the purchase screen's party code opens the party help.
                   Key(p.txtCsCode)
                   ' More than the two test parties are listed, so the help is not narrowed to the
                   ' PAN.
                   Assert.True(listed > 2)
                   f = Ui.Menu(Of frmPartyBillSumms)(Function(m) m.mnuBillList)
                   ' After the purchase, the list holds one purchase bill, of 100.
                   Assert.Equal(1, f.dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(1).Value IsNot Nothing))
                   Assert.Equal(100.0, CDbl(f.dgv.Item(2, 0).Value))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J127_SampleLedgerListsTheApprovalLinesOfTheParty()
        Ui.Run(Sub()
                   Start()
                   For Each p In {"P1", "P2"}
                       ' The ? markers take the extra arguments in order: code, then name.
                       Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Company_Code) VALUES (?,?,'005','001')", p, p & " NAME")
                       Session.Scalar("INSERT INTO Consolidate_Trn (Company_Code,Cno,Vtype,Pr_Code,Vchrno,Vchrdt) VALUES ('001',?,'SAMPLE ISSUE',?,'000001','2026-05-10')", "SI" & p, p)
                       ' Each party's sample issue carries 12.5 of weight in one item line.
                       Session.Scalar("INSERT INTO Item_Trn (Company_Code,Cno,VType,Itm_Code,Tr_Wiss,Tr_Wrec,Tr_Metal) VALUES ('001',?,'SAMPLE ISSUE','R1',12.5,0,'GOLD')", "SI" & p)
                   Next
                   LCode = "P1" : LName = "P1 NAME"
                   Dim f = Ui.Menu(Of frmSampleLedger)(Function(m) m.mnuSampleLedger)
                   ' The date is shown as day/month/year. Columns 8 and 9 hold the bill's Cno and
                   ' the party name.
                   Assert.Equal({"10/05/2026", "000001", "12.5", "SIP1", "P1 NAME"}, {f.dgv.Item(0, 0).Value, f.dgv.Item(1, 0).Value, f.dgv.Item(2, 0).Value, f.dgv.Item(8, 0).Value, f.dgv.Item(9, 0).Value})
                   ' With P1 chosen, the second row has no bill.
                   Assert.Null(f.dgv.Item(8, 1).Value)
                   Ui.CloseAll()
                   ' With the name cleared, the ledger lists every party, and P2 appears on the
                   ' second row.
                   LName = ""
                   f = Ui.Menu(Of frmSampleLedger)(Function(m) m.mnuSampleLedger)
                   Assert.Equal("P2 NAME", f.dgv.Item(9, 1).Value)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J128_ChangeYearOpensThatYearsDatabase()
        Ui.Run(Sub()
                   Start()
                   Try
                       Dim prev As String = PreviousYear("")
                       ' The company's entry for the earlier year in CONFIG.INI is pointed at the
                       ' new database file.
                       WriteString("Data 001 2526", "Path", prev, Application.StartupPath & "\CONFIG.INI")
                       Dim f = Ui.Menu(Of hotChangeFirmYear)(Function(m) m.mnuChangeFirmYear)
                       ' The grid starts on the year in use.
                       Assert.Equal("20262027", f.dgvCompany.CurrentRow.Cells(1).Value)
                       ' The first row is the earlier year, and making it current chooses it.
                       f.dgvCompany.CurrentCell = f.dgvCompany.Item(0, 0)
                       f.cmdOk.PerformClick()
                       Assert.True(f.IsDisposed)
                       Assert.Equal("2526", FinYear)
                       ' The connection string now ends with the earlier year's file path.
                       Assert.EndsWith(prev, CurrString)
                       Assert.Equal(New Date(2025, 4, 1), FinStart)
                       ' The status strip shows the new start date, followed by two spaces and a
                       ' dash.
                       Assert.Equal("01/04/2025  -", JalriVia.My.MyProject.Forms.MainForm.tsFinStart.Text)
                       ' Opened again and left with Exit, the year in use stays.
                       f = Ui.Menu(Of hotChangeFirmYear)(Function(m) m.mnuChangeFirmYear)
                       ' Leaving with Exit changes nothing.
                       f.cmdExit.PerformClick()
                       Assert.Equal("2526", FinYear)
                   Finally
                       DropPreviousYear()
                   End Try
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J130_HelpShowsTheTopicChosen()
        Ui.Run(Sub()
                   Start()
                   Dim f = Ui.Menu(Of utlHelpTopics)(Function(m) m.HelpToolStripMenuItem)
                   Dim all As New List(Of TreeNode)
                   ' walk is declared before it is assigned, so the lambda can call itself for
                   ' each node's children.
                   Dim walk As Action(Of TreeNodeCollection) = Sub(ns)
                                                                   For Each n As TreeNode In ns
                                                                       all.Add(n) : walk(n.Nodes)
                                                                   Next
                                                               End Sub
                   walk(f.HelpTree.Nodes)
                   ' Setting SelectedNode raises the tree's selection event, which fills in the
                   ' header and the text.
                   f.HelpTree.SelectedNode = all.First(Function(n) n.Text = "Division")
                   Assert.Equal("Division Master", f.txtHeader1.Text)
                   Assert.StartsWith("(1)Add New Record", f.txtText.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J132_CalculatorStartsTheCalculator()
        Ui.Run(Sub()
                   Start()
                   ' The ids taken before the click let the calculator started by the click be
                   ' told apart. Single fails if there is none, or more than one.
                   Dim before = Diagnostics.Process.GetProcesses().Select(Function(p) p.Id).ToList()
                   Ui.Menu(Of MainForm)(Function(m) m.btnCalculator)
                   Dim calc = Diagnostics.Process.GetProcesses().Single(Function(p) Not before.Contains(p.Id) AndAlso IO.Path.GetFileName(p.MainModule.FileName) = "xcalc")
                   ' The calculator is killed so it does not outlive the test.
                   Diagnostics.Process.GetProcessById(calc.Id).Kill()
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J133_OnlineSupportSaysWhenItsProgramIsMissing()
        Ui.Run(Sub()
                   Start()
                   Ui.Menu(Of MainForm)(Function(m) m.btnOnlineSupport)
                   ' The button only reports that the feature is missing and does nothing else.
                   Assert.Equal({"This Feature is not available."}, Ui.Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The GSM modem for the SMS test: the far end of a pseudo-terminal pair, whose near end is the
    ''' serial line the program opens (Port). It answers the AT commands as a modem does (OK to each,
    ''' the "> " prompt after AT+CMGS, then +CMGS and OK once the text ends with Ctrl+Z) and keeps each
    ''' message as "number|text".
    ''' </summary>
    Private Class Modem
        Implements IDisposable
        ''' <summary>
        ''' Port is the path of the pseudo-terminal's near end that the program opens.
        ''' </summary>
        Public ReadOnly Port As String
        ''' <summary>
        ''' Sent is filled on the answering thread, and the test reads it after Received is set.
        ''' </summary>
        Public ReadOnly Sent As New List(Of String)
        ''' <summary>
        ''' Received is set after each message and never reset.
        ''' </summary>
        Public ReadOnly Received As New Threading.ManualResetEventSlim
        ''' <summary>
        ''' The two file descriptors of the pseudo-terminal pair.
        ''' </summary>
        Private ReadOnly Master, Slave As Integer
        ''' <summary>
        ''' Closed stops the answering loop; it is set by Dispose.
        ''' </summary>
        Private Closed As Boolean

        <DllImport("libc")> Private Shared Function posix_openpt(ByVal flags As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function grantpt(ByVal fd As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function unlockpt(ByVal fd As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function ptsname(ByVal fd As Integer) As IntPtr
        End Function
        <DllImport("libc", EntryPoint:="open")> Private Shared Function open_(ByVal path As String, ByVal flags As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function read(ByVal fd As Integer, ByVal buf As Byte(), ByVal n As IntPtr) As IntPtr
        End Function
        <DllImport("libc")> Private Shared Function write(ByVal fd As Integer, ByVal buf As Byte(), ByVal n As IntPtr) As IntPtr
        End Function
        <DllImport("libc", EntryPoint:="close")> Private Shared Function close_(ByVal fd As Integer) As Integer
        End Function

        Public Sub New()
            ' These flag values are the Linux ones: open for reading and writing, and do not
            ' become the process's controlling terminal.
            Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100
            ' Opening the master, granting and unlocking it, then asking for the slave's name is
            ' the usual order. The slave cannot be opened before unlockpt.
            Master = posix_openpt(O_RDWR Or O_NOCTTY)
            grantpt(Master)
            unlockpt(Master)
            Port = Marshal.PtrToStringAnsi(ptsname(Master))
            ' Held open so the line stays up between the program's opening and closing it.
            Slave = open_(Port, O_RDWR Or O_NOCTTY)
            ' As a background thread it does not keep the process alive if Dispose is never
            ' reached.
            Dim t As New Threading.Thread(AddressOf Answer) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Say(ByVal s As String)
            Dim b() As Byte = Global.System.Text.Encoding.ASCII.GetBytes(s)
            ' Bytes written to the master arrive as input on the slave, which is the line the
            ' program reads.
            write(Master, b, New IntPtr(b.Length))
        End Sub

        Private Sub Answer()
            Dim buf(255) As Byte, line As String = "", number As String = Nothing
            Do Until Closed
                ' The read may hold several characters or part of a line, so the text is handled
                ' one character at a time, keeping the unfinished line across reads.
                Dim n As Integer = read(Master, buf, New IntPtr(buf.Length)).ToInt32()
                ' When nothing is read, or the read fails, the loop pauses 20 ms and tries again.
                If n <= 0 Then Threading.Thread.Sleep(20) : Continue Do
                For Each ch As Char In Global.System.Text.Encoding.ASCII.GetString(buf, 0, n)
                    ' Once a number is set, the modem is in text mode, where every character
                    ' except Ctrl+Z belongs to the message.
                    If number IsNot Nothing Then
                        ' The command line ended with CR, so a LF arriving at the start of the
                        ' text belongs to that line ending and is skipped.
                        If ch = vbLf AndAlso line = "" Then
                            ' the line feed ending the command line
                        ElseIf ch = ChrW(26) Then
                            ' The message is stored and text mode ends, so the next characters are
                            ' read as commands again.
                            Sent.Add(number & "|" & line) : line = "" : number = Nothing
                            ' The reference reported is the count of messages so far, so the first
                            ' send gets "+CMGS: 1".
                            Say(vbCrLf & "+CMGS: " & Sent.Count & vbCrLf & vbCrLf & "OK" & vbCrLf)
                            Received.Set()
                        Else
                            line &= ch
                        End If
                    ElseIf ch = vbCr OrElse ch = vbLf Then
                        ' AT+CMGS=" is 9 characters long, so AT+CMGS="9829000001" yields
                        ' 9829000001 once the closing quote is trimmed.
                        If line.ToUpper().StartsWith("AT+CMGS=""") Then
                            number = line.Substring(9).TrimEnd(""""c) : Say(vbCrLf & "> ")
                        ElseIf line.ToUpper().StartsWith("AT") Then
                            ' Any other AT command is answered OK. A line that is not a command
                            ' gets no reply.
                            Say(vbCrLf & "OK" & vbCrLf)
                        End If
                        ' The line is reset at every CR or LF, so the second half of a CR LF pair
                        ' gives an empty line, which is ignored.
                        line = ""
                    Else
                        line &= ch
                    End If
                Next
            Loop
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag is set first; the loop sees it after its current read ends.
            Closed = True
            ' The slave kept open by the constructor is closed before the master.
            close_(Slave)
            close_(Master)
        End Sub
    End Class
End Class
