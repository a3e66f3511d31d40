Imports System.Reflection

''' <summary>The Masters menu (J05-J20) and the pickers the voucher forms open.</summary>
Public Class MastersTests

    ''' <summary>Raises a control's event as the user's key or click would (its protected On... method).</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        ' The method is looked up by the exact runtime type of e, so a KeyEventArgs finds the
        ' OnKeyDown(KeyEventArgs) overload and EventArgs.Empty finds OnClick(EventArgs). If no
        ' such method exists, GetMethod returns Nothing and the Invoke call throws. An exception
        ' thrown inside the handler reaches the test wrapped in a TargetInvocationException.
        c.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>The Enter key on a control: its KeyDown, then its KeyPress.</summary>
    Private Shared Sub Enter(ByVal c As Control)
        ' KeyDown is raised before KeyPress, as a real key would, because a form may react to
        ' either event. A handler on KeyDown can also change what the KeyPress handler then sees.
        Raise(c, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        ' ChrW(13) is the carriage-return character that the Enter key produces in KeyPress.
        Raise(c, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Types into a picker's search box and presses Enter there.</summary>
    Private Shared Sub Choose(ByVal search As TextBox, ByVal text As String)
        ' Setting Text first lets any TextChanged handler run before Enter is pressed, so the
        ' picker's list is already filtered to the typed text.
        search.Text = text
        Enter(search)
    End Sub

    ''' <summary>Makes the grid row whose column holds the value current and clicks it.</summary>
    Private Shared Sub Pick(ByVal g As DataGridView, ByVal col As Integer, ByVal value As String)
        For Each r As DataGridViewRow In g.Rows
            ' Concatenating "" turns a Nothing cell into an empty string, so empty cells are
            ' compared rather than throwing. The current cell is set before the click so the
            ' form's click handler reads the chosen row. The first match wins, so duplicate values
            ' pick the upper row.
            If CStr(r.Cells(col).Value & "") = value Then g.CurrentCell = r.Cells(col) : Raise(g, "OnClick", EventArgs.Empty) : Return
        Next
        ' Failing loudly here shows which expected row was absent, instead of letting a later
        ' assertion fail on a form that was never filled.
        Throw New Exception("no grid row " & value)
    End Sub

    <Fact>
    Public Sub J05_TodaysRateIsSavedForItsDateAndUpdatedOnTheSameDate()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of frmTodayRate)(Function(m) m.mnuTodaysRate)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   f.txtDate.Text = "14/12/2026"
                   f.txtGoldRate.Text = "7000" : f.txtGoldGm.Text = "1"
                   f.txtSilverRate.Text = "90" : f.txtSilverGm.Text = "1"
                   f.cmdSave.PerformClick()
                   f.txtGoldRate.Text = "7100"
                   f.cmdSave.PerformClick()
                   ' Both saves use the same date, so the test expects the second one to be
                   ' treated as an update of that date's row, not as a new record.
                   Assert.Equal(New String() {"Record Saved.", "Record Updated."}, Messages.ToArray())
                   ' The single row with rate 7100 proves the update replaced 7000 in place. A
                   ' second insert for the same date would make the count 2.
                   Dim t = Session.Rows("Select Today_GoldRate,SilverGm from DailyRatesMas Where Today_Date=?", New Date(2026, 12, 14))
                   Assert.Equal(1, t.Rows.Count)
                   Assert.Equal(7100.0, CDbl(t.Rows(0)(0)))
                   ' Browsing: a grid row fills the boxes.
                   Pick(f.Grid, 1, "75000")
                   Assert.Equal("15/12/2026", f.txtDate.Text)
                   Assert.Equal("1000", f.txtSilverGm.Text)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J06_GoldPurityIsAddedAndUpdatedByKarat()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of frmGoldPurity)(Function(m) m.mnuGoldPurity)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   f.cmdAdd.PerformClick()
                   f.txtKarat.Text = "20" : f.txtPurity.Text = "83"
                   f.cmdSave.PerformClick()
                   ' Picking karat 20 from the grid is what turns the next Save into an update of
                   ' the same karat.
                   Pick(f.Grid, 0, "20")
                   f.txtPurity.Text = "83.3"
                   f.cmdSave.PerformClick()
                   Assert.Equal(New String() {"Record Saved.", "Record Updated."}, Messages.ToArray())
                   ' Karat_Name is compared as a number here, not as a quoted string.
                   Assert.Equal(83.3, CDbl(Session.Scalar("Select Purity_Per from Karat_Mas Where Karat_Name=20")))
                   ' The count of 1 shows the update did not add a second karat-20 row beside the
                   ' first.
                   Assert.Equal(1L, CLng(Session.Scalar("Select Count(*) from Karat_Mas Where Karat_Name=20")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J07_GoldMixingIsSavedWithItsTotal()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of frmGoldMixing)(Function(m) m.mnuMixingMas)
                   ' The gold and alloy weights are chosen so that their sum is a round 100.
                   f.txtKarat.Text = "20" : f.txtGoldWt.Text = "83.3" : f.txtAlloyWt.Text = "16.7"
                   f.cmdSave.PerformClick()
                   Dim t = Session.Rows("Select GoldGm,AlloyGm,Total from Mixing_Mas Where Karat=20")
                   ' 83.3 + 16.7 is not exactly 100 in double arithmetic, so the comparison allows
                   ' 6 decimal places of precision.
                   Assert.Equal(100.0, CDbl(t.Rows(0)("Total")), 6)
                   Assert.Contains("Record Saved.", Messages)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J08_MetalCategoryIsAddedRenamedAndDeleted()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masOne)(Function(m) m.mnuMetalCategory)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   f.cmdAdd.PerformClick()
                   ' Add proposes the next code after the categories already present. Later tests
                   ' map GOLD to "1" and SILVER to "2", so the new one gets "3".
                   Assert.Equal("3", f.txtCode.Text)
                   f.txtName.Text = "PLATINUM"
                   f.cmdSave.PerformClick()
                   Assert.Equal("PLATINUM", Session.Scalar("Select Cat_Name from Category_Mas Where Cat_Code='3'"))
                   ' After the save the grid is reloaded, so the new row is picked again before
                   ' Modify. The same is done before Delete below.
                   Pick(f.Grid, 1, "3")
                   f.cmdEdit.PerformClick()
                   f.txtName.Text = "PLATINUM 950"
                   f.cmdSave.PerformClick()
                   Assert.Equal("PLATINUM 950", Session.Scalar("Select Cat_Name from Category_Mas Where Cat_Code='3'"))
                   Pick(f.Grid, 1, "3")
                   ' The queued answer is consumed by the delete confirmation. It must be queued
                   ' before the click, because the click runs the question synchronously.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from Category_Mas Where Cat_Code='3'")))
                   ' Order and exact text matter here, including the double dots this screen uses.
                   ' The confirmation question itself is recorded between the update and the
                   ' delete notices.
                   Assert.Equal(New String() {"Record Saved..", "Record Updated..", "Do U Want to Delete the Record", "Record Delete"}, Messages.ToArray())
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J09_ItemCategoryIsSavedInDivisionMas()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masOne)(Function(m) m.mnuItemCategory)
                   ' The same masOne screen serves item categories. The menu item decides its
                   ' caption and that it writes to Division_Mas instead of Category_Mas.
                   Assert.Equal("CATEGORY MASTER", f.Text)
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "CHAINS"
                   f.cmdSave.PerformClick()
                   ' The code is left to Add and comes out as "2", the next free division code.
                   Assert.Equal("CHAINS", Session.Scalar("Select Div_Name from Division_Mas Where Div_Code='2'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J10_ItemIsSavedWithItsCodesAndPictureThenEdited()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masItem)(Function(m) m.mnuItemMas)
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "Gold Ring"
                   f.txtSalePack.Text = "PCS"
                   ' The metal and division are chosen by their shown names; the assertions below
                   ' check that the save turns them into their codes.
                   f.cmbMetal.Text = "GOLD"
                   f.cmbItemDiv.Text = "JEWELLERY"
                   f.txtTax.Text = "3" : f.txtMrp.Text = "100" : f.txtHSNCode.Text = "7113"
                   ' A bitmap is put in the picture box so the save has an image to store as
                   ' bytes.
                   f.picItem.Image = New Drawing.Bitmap(8, 8)
                   f.cmdSave.PerformClick()
                   Assert.Contains("Record Saved.", Messages)
                   ' Item_Mas is empty before this test, so row 0 is the item just saved.
                   Dim r = Session.Rows("Select * from Item_Mas").Rows(0)
                   ' The name typed in mixed case is stored upper-cased.
                   Assert.Equal("GOLD RING", r("Itm_Name"))
                   Assert.Equal("1", r("Cat_Code"))
                   Assert.Equal("1", r("Div_Code"))
                   Assert.Equal("7113", r("Itm_HSNCode"))
                   ' The tax rate typed as 3 is stored in the IGST column.
                   Assert.Equal(3.0, CDbl(r("Itm_IGST")))
                   Assert.IsType(Of Byte())(r("Itm_Pic"))
                   ' Search finds it, Modify changes it.
                   f.txtSearch.Text = "GOLD R"
                   Assert.Equal("GOLD RING", f.txtName.Text)
                   f.cmdEdit.PerformClick()
                   f.cmbMetal.Text = "SILVER"
                   f.cmdSave.PerformClick()
                   ' Changing the metal to SILVER on modify moves the item from category code "1"
                   ' to "2". Item_Mas still holds a single row.
                   Assert.Equal("2", Session.Scalar("Select Cat_Code from Item_Mas"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J10_ItemFoundAgainShowsItsOwnValuesAndPictureAndIsModifiedAndDeletedByItsOwnKey()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masItem)(Function(m) m.mnuItemMas)
                   ' Two items are saved so that the search must load the matching record's own
                   ' values, not those of the last one saved.
                   For Each it In {({"SILVER ANKLET", "SILVER", "1800"}), ({"GOLD RING 22K", "GOLD", "25000"})}
                       f.cmdAdd.PerformClick()
                       f.txtName.Text = it(0) : f.cmbMetal.Text = it(1) : f.txtMrp.Text = it(2)
                       f.cmbItemDiv.Text = "JEWELLERY" : f.txtHSNCode.Text = "7113"
                       f.picItem.Image = New Drawing.Bitmap(64, 48)
                       f.cmdSave.PerformClick()
                   Next
                   f.txtSearch.Text = "GOLD R"
                   ' Each field of the found item is compared at once: its MRP, metal, division
                   ' and the width of its stored picture.
                   Assert.Equal({"25000", "GOLD", "JEWELLERY", "64"}, {f.txtMrp.Text, f.cmbMetal.Text, f.cmbItemDiv.Text, CStr(f.picItem.Image.Width)})
                   f.cmdEdit.PerformClick()
                   ' Modify followed by Save, with nothing changed, must write back the same
                   ' metal, division and MRP codes. It must not blank them.
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("Select Itm_PicPath,Cat_Code,Div_Code,Itm_Mrp from Item_Mas Where Itm_Name='GOLD RING 22K'").Rows(0)
                   ' Each value is concatenated with "" so a DBNull column compares as an empty
                   ' string; the picture path is expected to be empty.
                   Assert.Equal({"", "1", "1", "25000"}, {r(0) & "", r(1) & "", r(2) & "", r(3) & ""})
                   f.txtSearch.Text = "GOLD RING"
                   ' Searching again after the save must still bring the picture back from the
                   ' stored bytes.
                   Assert.Equal(64, f.picItem.Image.Width)
                   f.txtSearch.Text = "SILVER"
                   ' Delete acts on the item the search loaded, the silver anklet. No answer is
                   ' queued for it.
                   f.cmdDelete.PerformClick()
                   ' Scalar reads the first row, so this passes only if the gold ring is the one
                   ' row left.
                   Assert.Equal("GOLD RING 22K", Session.Scalar("Select Itm_Name from Item_Mas"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J11_StateIsSavedWithItsZone()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masTwo)(Function(m) m.mnuStateMaster)
                   f.cmdAdd.PerformClick()
                   ' The next free state code is "5" with the data present at start.
                   Assert.Equal("5", f.txtCode.Text)
                   f.txtName.Text = "PUNJAB"
                   ' The zone is given by name; the assertion checks that the save stores NORTH
                   ' under zone code "1".
                   f.cmbRelation.Text = "NORTH"
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("Select Zone_Code,Zone_Name from State_Mas Where State_Code='5' and State_Name='PUNJAB'").Rows(0)
                   Assert.Equal("1", r(0))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J12_CityIsSavedWithItsStateThenDeleted()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masTwo)(Function(m) m.mnuCityMaster)
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "UDAIPUR"
                   f.cmbRelation.Text = "RAJASTHAN"
                   f.cmdSave.PerformClick()
                   ' The state is chosen by name and stored as its code "08". The new city takes
                   ' code "6".
                   Assert.Equal("08", Session.Scalar("Select State_Code from City_Mas Where City_Code='6' and City_Name='UDAIPUR'"))
                   ' Picking the saved city must put its state's name back into the combo box.
                   Pick(f.Grid, 0, "6")
                   Assert.Equal("RAJASTHAN", f.cmbRelation.Text)
                   ' The delete asks for confirmation first, so the Yes answer is queued before
                   ' the click.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from City_Mas Where City_Code='6'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J13_LedgerGroupIsAddedUnderAMainHead()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masGroup)(Function(m) m.mnuLedgerGroup)
                   f.cmdAdd.PerformClick()
                   ' Focusing the code box after Add is what makes the screen propose a new group
                   ' code.
                   f.txtCode.Focus()
                   f.txtName.Text = "LOANS TO STAFF"
                   f.cmbType.Text = "Assets"
                   ' A secondary group is stored with Grp_Ps "S" and the code of the main head
                   ' picked below.
                   f.btnSec.Checked = True
                   f.cmbMainHead.Text = "SUNDRY DEBTORS"
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("Select * from Group_Mas Where Grp_Name='LOANS TO STAFF'").Rows(0)
                   Assert.Equal("S", r("Grp_Ps"))
                   ' SUNDRY DEBTORS is stored as parent code "005".
                   Assert.Equal("005", r("Grp_Under"))
                   Assert.Contains("Record Save", Messages)
                   ' A group picked from the grid keeps its code when the code box is entered, so saving updates it.
                   Dim groups As Long = CLng(Session.Scalar("Select Count(*) from Group_Mas"))
                   Pick(f.Grid, 0, "LOANS TO STAFF")
                   ' Entering the code box after a grid pick must keep the picked group's code,
                   ' not propose a new one. Otherwise the save would insert a copy.
                   f.txtCode.Focus()
                   f.txtName.Text = "STAFF LOANS"
                   f.cmbMainHead.Focus() ' its list is loaded again, and the parent shown stays
                   f.cmdSave.PerformClick()
                   Assert.Equal(groups, CLng(Session.Scalar("Select Count(*) from Group_Mas")))
                   ' r still holds the row read before the edit, so its Grp_Code identifies the
                   ' same group after the rename.
                   Assert.Equal("STAFF LOANS", Session.Scalar("Select Grp_Name from Group_Mas Where Grp_Code=?", r("Grp_Code")))
                   Assert.Equal("005", Session.Scalar("Select Grp_Under from Group_Mas Where Grp_Code=?", r("Grp_Code")))
                   ' After the save reloads the grid, the code box proposes a new code again, as at load.
                   f.txtCode.Focus()
                   ' The proposed code must not match any stored group, so a save from here would
                   ' add a new group.
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from Group_Mas Where Grp_Code=?", f.txtCode.Text)))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J13_PrimaryGroupIsSavedAsPrimaryWhateverRowWasEntered()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masGroup)(Function(m) m.mnuLedgerGroup)
                   f.cmdAdd.PerformClick()
                   f.txtCode.Focus()
                   f.txtName.Text = "STAFF ADVANCES"
                   f.cmbType.Text = "Assets"
                   ' The primary option is chosen without a main head, so the test shows what a
                   ' primary group is saved with.
                   f.btnPrimary.Checked = True
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("Select Grp_Ps,Grp_Under,Grp_UName from Group_Mas Where Grp_Name='STAFF ADVANCES'").Rows(0)
                   ' A primary group is stored with Grp_Ps "P", parent "-" and an empty parent
                   ' name. CStr is applied so each column is compared as text.
                   Assert.Equal({"P", "-", ""}, {CStr(r(0)), CStr(r(1)), CStr(r(2))})
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J14_SundryDebtorIsSavedWithOpeningBalanceAndCity()
        Ui.Run(Sub()
                   Session.Start()
                   ' OLDK carries a nonzero gold opening and silver opening. If New kept the
                   ' viewed party's values, the new party would inherit 300 and 5.
                   Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_system,Pr_OBalDrK,Pr_SilverOpenK) VALUES ('OLDK','OLD K','005','N',300,5)")
                   Dim f = Ui.Menu(Of masParty)(Function(m) m.mnuSundryDebitors)
                   Pick(f.Grid, 0, "OLDK") ' New after viewing a party leaves none of its values in the boxes
                   f.cmdAdd.PerformClick()
                   ' The code Add proposes is kept, so the saved row can be read back by it.
                   Dim code As String = f.txtCode.Text
                   f.txtName.Text = "Ram Lal"
                   ' A DR opening balance of 500 must end up in Pr_OBalDr.
                   f.txtObal.Text = "500" : f.cmbODbCr.Text = "DR"
                   ' JAIPUR is chosen by name and stored as city code "1".
                   f.cmbCity.Text = "JAIPUR"
                   f.txtGSTNo.Text = "08ABCDE1234F1Z5"
                   f.cmdSave.PerformClick()
                   Assert.Contains("Record Saved.", Messages)
                   Dim r = Session.Rows("Select * from Party_Mas Where Pr_Code=?", code).Rows(0)
                   Assert.Equal("RAM LAL", r("Pr_Name"))
                   ' This menu item files every new party under group "005" without the group
                   ' being picked.
                   Assert.Equal("005", r("Grp_Code"))
                   Assert.Equal(500.0, CDbl(r("Pr_OBalDr")))
                   Assert.Equal("1", r("City_Code"))
                   ' Both zeros show the values viewed on OLDK were not carried into the new
                   ' party.
                   Assert.Equal(0.0, CDbl(r("Pr_OBalDrK")))
                   Assert.Equal(0.0, CDbl(r("Pr_SilverOpenK")))
                   ' Quotes typed in the name and address are kept as typed, however often Enter is
                   ' pressed in the address and though a first save is refused.
                   f.cmdAdd.PerformClick()
                   code = f.txtCode.Text
                   ' Apostrophes are typed into the name and address so the save must keep them as
                   ' text in the stored values.
                   f.txtName.Text = "D'Souza Traders"
                   f.txtAddress.Text = "4 D'Souza Lane"
                   ' Enter is pressed twice in the address box. The stored address still matches
                   ' the typed text once, upper-cased.
                   Enter(f.txtAddress) : Enter(f.txtAddress)
                   f.txtGSTNo.Text = "08ABCDE1234F1Z5"
                   ' This GSTIN equals the one given to RAM LAL, so this save is refused and names
                   ' that party.
                   f.cmdSave.PerformClick()
                   Assert.Contains("The SAME TIN NO is exist with RAM LAL", Messages)
                   ' A different GSTIN lets the second save go through with the same name and
                   ' address still in the boxes.
                   f.txtGSTNo.Text = "08PQRST1234F1Z5"
                   f.cmdSave.PerformClick()
                   r = Session.Rows("Select * from Party_Mas Where Pr_Code=?", code).Rows(0)
                   Assert.Equal("D'SOUZA TRADERS", r("Pr_Name"))
                   Assert.Equal("4 D'SOUZA LANE", r("Pr_Address"))
                   ' Enter on the grid of the master screen goes on to the opening balance; the screen stays open.
                   Pick(f.Grid, 0, "OLDK")
                   ' Enter on the grid moves on to the opening balance; the assertion checks that
                   ' it does not close the screen.
                   Enter(f.Grid)
                   Assert.False(f.IsDisposed)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J15_RetailCustomerIsSaved()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masCustomer)(Function(m) m.mnuRetCust)
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "SITA DEVI" : f.txtPhone.Text = "9800000001" : f.txtDPer.Text = "2"
                   ' A date of birth is set through the picker control rather than typed text.
                   f.dtpDOB.Value = New Date(1990, 5, 17)
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("Select * from Customer_Mas").Rows(0)
                   Assert.Equal("SITA DEVI", r("Cust_Name"))
                   ' Customers saved from this menu item get type "CUS".
                   Assert.Equal("CUS", r("Cust_Type"))
                   ' Only the date part is compared, so any time stored with the date of birth
                   ' does not matter.
                   Assert.Equal(New Date(1990, 5, 17), CDate(r("Dob")).Date)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J16_SaleTypeIsSavedWithItsLedger()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masTaxes)(Function(m) m.mnuTradeType)
                   f.cmdAdd.PerformClick()
                   ' Choosing sale, with tax type Local, must be stored as "S" and "L" in Tax_Mas.
                   f.btnSale.Checked = True
                   f.txtCode.Text = "GS5L" : f.txtName.Text = "gst sale 5% local"
                   f.cmbTaxType.Text = "Local" : f.txtTaxRate.Text = "5"
                   f.cmdSave.PerformClick()
                   Dim r = Session.Rows("Select * from Tax_Mas Where Tax_Code='GS5L'").Rows(0)
                   Assert.Equal("L", r("Tax_Type"))
                   Assert.Equal("S", r("Tax_SalePurchase"))
                   Assert.Equal(5.0, CDbl(r("Tax_Rate")))
                   ' Saving a trade type also creates a ledger under the same code in Party_Mas,
                   ' in group "003", with the name upper-cased.
                   Assert.Equal("003", Session.Scalar("Select Grp_Code from Party_Mas Where Pr_Code='GS5L' and Pr_Name='GST SALE 5% LOCAL'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J17_HsnCodeIsAddedAndUpdated()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masHSNCode)(Function(m) m.masHsncodeMas)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   f.cmdAdd.PerformClick()
                   ' The HSN code, description, unit and rate are all filled before the first
                   ' save, since the update below reuses them.
                   f.txtHSNCode.Text = "7117" : f.txtHSNDescription.Text = "IMITATION JEWELLERY" : f.txtUQC.Text = "PCS" : f.txtTaxPer.Text = "3"
                   f.cmdSave.PerformClick()
                   ' Only the rate changes, so the second save finds the same HSN code and updates
                   ' it.
                   f.txtTaxPer.Text = "12"
                   f.cmdSave.PerformClick()
                   ' This screen uses its own wording, "Save." and "Update.", unlike the other
                   ' masters.
                   Assert.Equal(New String() {"Record Save.", "Record Update."}, Messages.ToArray())
                   ' The row is looked up by both HSN code and unit, and must hold the updated
                   ' rate 12.
                   Assert.Equal(12.0, CDbl(Session.Scalar("Select RateOfTax from HSNCodeList Where HSNCode='7117' and UQC='PCS'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J18_ServiceIsAddedAndEdited()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of masServices)(Function(m) m.mnuServices)
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "POLISH" : f.txtRate.Text = "150"
                   f.cmdSave.PerformClick()
                   ' The first service gets code "1".
                   Assert.Equal(150.0, CDbl(Session.Scalar("Select Rate from Service_Mas Where Code='1' and Services='POLISH'")))
                   Pick(f.Grid, 1, "POLISH")
                   f.cmdEdit.PerformClick()
                   f.txtRate.Text = "175"
                   f.cmdSave.PerformClick()
                   ' After Modify the rate changes from 150 to 175 on the same service name.
                   Assert.Equal(175.0, CDbl(Session.Scalar("Select Rate from Service_Mas Where Services='POLISH'")))
                   ' With the local search, Save again with the cleared boxes leaves the saved row as it is.
                   f.chkGlobal.Checked = False
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "WASH" : f.txtRate.Text = "50"
                   f.cmdSave.PerformClick()
                   ' The second Save comes after the first has cleared the boxes. It must leave
                   ' WASH at 50, not overwrite it or add a blank service.
                   f.cmdSave.PerformClick()
                   Assert.Equal(50.0, CDbl(Session.Scalar("Select Rate from Service_Mas Where Services='WASH'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J19_SaleBillMessageAndBankAreSaved()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of frmSaleMessage)(Function(m) m.mnuSBMessage)
                   ' The screen opens with its bold message already filled in from stored data.
                   Assert.Equal("E. & O.E.", f.txtBoldMsg.Text)
                   f.txtMsg1.Text = "Visit again." : f.txtIFSC.Text = "SBIN0000001"
                   f.cmdSave.PerformClick()
                   Assert.Contains("Message Saved.", Messages)
                   Assert.Equal("Visit again.", Session.Scalar("Select Message1 from Sale_Message"))
                   ' The IFSC typed on the message screen is saved to the Branch row of company
                   ' "001", not to Sale_Message.
                   Assert.Equal("SBIN0000001", Session.Scalar("Select IFSC from Branch Where Company_Code='001'"))
                   ' The message table is emptied and the screen opened again, so the next save
                   ' must insert a new row rather than update one.
                   Session.Scalar("DELETE FROM Sale_Message")
                   f = Ui.Menu(Of frmSaleMessage)(Function(m) m.mnuSBMessage)
                   f.txtMsg1.Text = "Come again."
                   f.cmdSave.PerformClick()
                   ' Scalar reads the first row, and the table was emptied, so this is the row the
                   ' reopened screen inserted.
                   Assert.Equal("Come again.", Session.Scalar("Select Message1 from Sale_Message"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J20_BankDetailOnSaleBillIsSaved()
        Ui.Run(Sub()
                   Session.Start()
                   Dim f = Ui.Menu(Of frmBankDetail)(Function(m) m.mnuBankDetail)
                   ' The screen loads the current bank name of company "001" when it opens.
                   Assert.Equal("DEMO BANK", f.txtBankName.Text)
                   f.txtBankName.Text = "STATE BANK" : f.txtAcno.Text = "1234567890"
                   f.cmdSave.PerformClick()
                   Assert.Contains("Saved...", Messages)
                   ' The bank name and account number are written to the same Branch row the
                   ' message screen uses for the IFSC.
                   Dim r = Session.Rows("Select BankName,AcNumber from Branch Where Company_Code='001'").Rows(0)
                   Assert.Equal("STATE BANK", r(0))
                   Assert.Equal("1234567890", r(1))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Masters_RefuseBlankOrWrongRequiredFields()
        Ui.Run(Sub()
                   Session.Start()
                   Dim one = Ui.Menu(Of masOne)(Function(m) m.mnuMetalCategory)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   ' With the code box blank, Save has nothing to write and refuses.
                   one.txtCode.Text = ""
                   one.cmdSave.PerformClick()
                   Dim two = Ui.Menu(Of masTwo)(Function(m) m.mnuCityMaster)
                   two.cmdAdd.PerformClick()
                   two.txtName.Text = "KOTA"
                   ' The city has a name but no state yet, so the save asks for the parent.
                   two.cmdSave.PerformClick()
                   ' A state name that does not exist is refused with a different message from a
                   ' blank one.
                   two.cmbRelation.Text = "NOWHERE"
                   two.cmdSave.PerformClick()
                   Dim itm = Ui.Menu(Of masItem)(Function(m) m.mnuItemMas)
                   itm.cmdAdd.PerformClick()
                   itm.txtName.Text = "RING"
                   ' An item with a name but no metal is refused.
                   itm.cmdSave.PerformClick()
                   Dim cus = Ui.Menu(Of masCustomer)(Function(m) m.mnuRetCust)
                   cus.cmdAdd.PerformClick()
                   cus.txtName.Text = "NO PHONE"
                   ' A customer without a phone number is refused.
                   cus.cmdSave.PerformClick()
                   Dim pty = Ui.Menu(Of masParty)(Function(m) m.mnuOtherLedgers)
                   pty.cmdAdd.PerformClick()
                   pty.txtName.Text = "NO GROUP"
                   ' A ledger with no group chosen is refused before its GSTIN is checked.
                   pty.cmdSave.PerformClick()
                   pty.cmbGroup.Text = "SUNDRY CREDITORS"
                   ' With the group now valid, a GSTIN too short to be real is what stops the
                   ' save.
                   pty.txtGSTNo.Text = "08ABC"
                   pty.cmdSave.PerformClick()
                   Dim hsn = Ui.Menu(Of masHSNCode)(Function(m) m.masHsncodeMas)
                   ' A nine-digit HSN code is refused as wrong.
                   hsn.txtHSNCode.Text = "711311111"
                   hsn.cmdSave.PerformClick()
                   ' Each refusal adds exactly one message, in the order the saves were tried. An
                   ' extra message or a missing one would fail this comparison.
                   Assert.Equal(New String() {"Nothing to Save!", "Please Select Parent Article", "No such state found.",
                                "Please Select the Metal type...", "Please fill the correct phone no...",
                                "Please select the Correct Group!", "Wrong GSTIN. Please check...", "Wrong HSN Code. Correct it! "}, Messages.ToArray())
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from City_Mas Where City_Name='KOTA'")))
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from Item_Mas")))
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from Customer_Mas")))
                   ' Neither the typed name nor a "-" row may have reached Party_Mas.
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from Party_Mas Where Pr_Name In ('NO GROUP','-')")))
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from HSNCodeList Where HSNCode='711311111'")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Masters_RefuseDuplicateCodesAndGstins()
        Ui.Run(Sub()
                   Session.Start()
                   Dim itm = Ui.Menu(Of masItem)(Function(m) m.mnuItemMas)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   For Each n In {"RING", "CHAIN"}
                       itm.cmdAdd.PerformClick()
                       ' Both items are given the same code R1, so the second save must be refused
                       ' and name RING, which holds it.
                       itm.txtCode.Text = "R1" : itm.txtName.Text = n : itm.cmbMetal.Text = "GOLD"
                       itm.cmdSave.PerformClick()
                   Next
                   Dim pty = Ui.Menu(Of masParty)(Function(m) m.mnuSundryCreditors)
                   ' P1 is saved twice and then P2, each with the same GSTIN. The repeat of P1 is
                   ' refused for its code, and P2 is refused for the GSTIN already used by P1.
                   For Each c In {"P1", "P1", "P2"}
                       pty.cmdAdd.PerformClick()
                       pty.txtCode.Text = c : pty.txtName.Text = "SUPPLIER " & c : pty.txtGSTNo.Text = "08ABCDE1234F1Z5"
                       pty.cmdSave.PerformClick()
                   Next
                   Dim tax = Ui.Menu(Of masTaxes)(Function(m) m.mnuTradeType)
                   tax.cmdAdd.PerformClick()
                   ' GS3L already exists at start, so this save is refused and the stored name
                   ' stays unchanged.
                   tax.txtCode.Text = "GS3L" : tax.txtName.Text = "OTHER"
                   tax.cmdSave.PerformClick()
                   ' Six saves give six messages in this order: two item saves, three party saves
                   ' and one trade-type save.
                   Assert.Equal(New String() {"Record Saved.", "This Item Code is already assigned to : RING. Change the CODE.",
                                "Record Saved.", "This Ledger Code is already assigned to : SUPPLIER P1. Change the CODE.",
                                "The SAME TIN NO is exist with SUPPLIER P1", "Code Already Assigned "}, Messages.ToArray())
                   Assert.Equal("RING", Session.Scalar("Select Itm_Name from Item_Mas Where Itm_Code='R1'"))
                   Assert.Equal(0L, CLng(Session.Scalar("Select Count(*) from Party_Mas Where Pr_Code='P2'")))
                   ' The refused save did not overwrite the existing GS3L name with OTHER.
                   Assert.Equal("GST SALE 3% LOCAL", Session.Scalar("Select Tax_Name from Tax_Mas Where Tax_Code='GS3L'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Masters_RefuseDeletingWhatIsPostedOrSystemDesigned()
        Ui.Run(Sub()
                   Session.Start()
                   ' A non-system group is added, with a party under it, so their postings below
                   ' are what block deletion.
                   Session.Scalar("INSERT INTO Group_Mas (Grp_Id,Grp_Code,Grp_Name,Grp_Type,Grp_Ps,Grp_System) VALUES (50,'050','STAFF LOANS','Assets','P','N')")
                   Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_system) VALUES ('RAMU','RAMU','050','N')")
                   ' One posting is added for the party RAMU and one for the trade type GS3L, both
                   ' under group "050".
                   For Each c In {"RAMU", "GS3L"}
                       Session.Scalar("INSERT INTO Ledger_Trn (Pr_Code,Grp_Code,Ld_AmtDr) VALUES (?,'050',100)", c)
                   Next
                   Dim grp = Ui.Menu(Of masGroup)(Function(m) m.mnuLedgerGroup)
                   Messages.Clear() ' leaves out what MainForm's start shows when it is first made
                   ' STAFF LOANS is blocked by its postings, and CASH-IN-HAND by being a system
                   ' group. No confirmation answers are queued, since both refusals come before
                   ' any question.
                   For Each n In {"STAFF LOANS", "CASH-IN-HAND"}
                       Pick(grp.Grid, 0, n)
                       grp.cmdDelete.PerformClick()
                   Next
                   Dim pty = Ui.Menu(Of masParty)(Function(m) m.mnuOtherLedgers)
                   ' RAMU has a posting, and CASH is a system ledger. The ledger screen's system
                   ' message says only DELETE, unlike the group screen's.
                   For Each n In {"RAMU", "CASH"}
                       Pick(pty.Grid, 0, n)
                       pty.cmdDelete.PerformClick()
                   Next
                   Dim tax = Ui.Menu(Of masTaxes)(Function(m) m.mnuTradeType)
                   Pick(tax.Grid, 0, "GS3L")
                   tax.cmdDelete.PerformClick()
                   ' The item and a transaction row for it are inserted directly, so the item
                   ' screen's delete meets an item that is in use.
                   Session.Scalar("INSERT INTO Item_Mas (Itm_Code,Itm_Name) VALUES ('R1','RING')")
                   Session.Scalar("INSERT INTO Item_Trn (Itm_Code) VALUES ('R1')")
                   Dim itm = Ui.Menu(Of masItem)(Function(m) m.mnuItemMas)
                   ' For a used item the screen asks instead of refusing outright. Answering No
                   ' must leave the item in place.
                   Ui.Answers.Enqueue(DialogResult.No)
                   itm.cmdDelete.PerformClick()
                   Dim used = "This code has transactions. Can not delete this code!"
                   ' Five refusals and one question, in the order of the five deletes above and
                   ' then the item delete.
                   Assert.Equal(New String() {used, "Can Not MODIFY / DELETE the ledger. It is SYSTEM DESIGNED LEDGER.", used,
                                "Can Not DELETE the ledger. It is SYSTEM DESIGNED LEDGER.", used,
                                "This code has transactions. Do you still want to delete this code ?"}, Messages.ToArray())
                   ' Each of the four rows is still there after all the refused or declined
                   ' deletes.
                   Assert.Equal(1L, CLng(Session.Scalar("Select Count(*) from Group_Mas Where Grp_Code='050'")))
                   Assert.Equal(1L, CLng(Session.Scalar("Select Count(*) from Party_Mas Where Pr_Code='RAMU'")))
                   Assert.Equal(1L, CLng(Session.Scalar("Select Count(*) from Tax_Mas Where Tax_Code='GS3L'")))
                   Assert.Equal(1L, CLng(Session.Scalar("Select Count(*) from Item_Mas")))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub PartyEdit_MovesItsLedgerPostingsToTheNewGroup()
        Ui.Run(Sub()
                   Session.Start()
                   Session.Scalar("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_system) VALUES ('RAMU','RAMU','005','N')")
                   ' The posting starts in group "005", the party's current group.
                   Session.Scalar("INSERT INTO Ledger_Trn (Pr_Code,Grp_Code,Ld_AmtDr) VALUES ('RAMU','005',100)")
                   Dim f = Ui.Menu(Of masParty)(Function(m) m.mnuSundryDebitors)
                   Pick(f.Grid, 0, "RAMU")
                   f.cmdEdit.PerformClick()
                   f.cmbGroup.Text = "SUNDRY CREDITORS"
                   f.cmdSave.PerformClick()
                   Assert.Equal("006", Session.Scalar("Select Grp_Code from Party_Mas Where Pr_Code='RAMU'"))
                   ' Changing the party's group to SUNDRY CREDITORS, code "006", must move its
                   ' existing postings to "006" as well.
                   Assert.Equal("006", Session.Scalar("Select Grp_Code from Ledger_Trn Where Pr_Code='RAMU'"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub Pickers_ReturnTheChosenPartyServiceCustomerAndGroupToTheirCaller()
        Ui.Run(Sub()
                   Session.Start()
                   ' Party picker (PHELP), opened by Enter on a blank under-party of a secondary ledger.
                   Ui.OnModal = Sub(p) Choose(DirectCast(p, masParty).txtSearch, "CASH S")
                   Dim f = Ui.Menu(Of masParty)(Function(m) m.mnuSundryDebitors)
                   f.cmdAdd.PerformClick()
                   f.txtName.Text = "BRANCH COUNTER"
                   ' Only a secondary ledger has a party it comes under, so this option is needed
                   ' before Enter on the blank box opens the picker.
                   f.btnSecondary.Checked = True
                   Enter(f.txtUnder)
                   ' The picker returns both the chosen party's code and its name, CASH SALE.
                   Assert.Equal("CS", f.txtUnder.Text)
                   Assert.Equal("CASH SALE", f.lblUnderName.Text)
                   f.cmdSave.PerformClick()
                   ' The chosen party is saved as Pr_Under of the new secondary ledger, stored
                   ' with Pr_Ps "S".
                   Assert.Equal("CS", Session.Scalar("Select Pr_Under from Party_Mas Where Pr_Name='BRANCH COUNTER' and Pr_Ps='S'"))
                   ' Service picker (SHELP), opened by Enter in a blank service line of the services bill.
                   Session.Scalar("INSERT INTO Service_Mas (Code,Services,Rate) VALUES ('7','POLISH',150)")
                   ' The handler is replaced before each picker, since each opens a different form
                   ' type.
                   Ui.OnModal = Sub(p) Choose(DirectCast(p, masServices).txtSearch, "POL")
                   Dim bill = Ui.Menu(Of trnServices)(Function(m) m.mnuServicesBill)
                   ' Enter in the customer name moves on; then the first row's service cell is
                   ' made current.
                   Enter(bill.txtCustName)
                   bill.Grid.CurrentCell = bill.Grid(1, 0)
                   ' Only KeyPress is raised, with Enter's character, on a blank service cell, and
                   ' that opens the service picker.
                   Raise(bill.Grid, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                   ' The picked service fills the code column (0) and the rate column (2) of the
                   ' same row.
                   Assert.Equal("7", bill.Grid(0, 0).Value)
                   Assert.Equal(150.0, CDbl(bill.Grid(2, 0).Value))
                   ' Customer picker (CHELP), opened as the sale bill opens it for a blank phone.
                   Session.Scalar("INSERT INTO Customer_Mas (Cust_Name,Cust_Phone,Cust_Type) VALUES ('SITA','9800000001','CUS')")
                   Ui.OnModal = Sub(p) Choose(DirectCast(p, masCustomer).txtSearch, "98000")
                   ' ProcedureName is set before showing masCustomer, so the form acts as the
                   ' customer picker instead of the master screen.
                   ProcedureName = "CHELP"
                   ' Using disposes the dialog once it closes. The choice is read afterwards from
                   ' ccPhone and ccName, not from the form.
                   Using c As New masCustomer
                       c.ShowDialog()
                   End Using
                   Assert.Equal("9800000001", ccPhone)
                   Assert.Equal("SITA", ccName)
                   ' Group picker (SelectHelp GROUP), opened by Enter on a blank group of the depreciation voucher.
                   Ui.OnModal = Sub(p) Choose(DirectCast(p, SelectHelp).txtSearch, "SUNDRY C")
                   Dim dep = Ui.Menu(Of trnDepVchr)(Function(m) m.mnuDepriciationV)
                   ' Controls.Find searches all nested containers, and (0) takes the first control
                   ' with that name.
                   Enter(dep.Controls.Find("txtGrpCode", True)(0))
                   Assert.Equal("006", dep.Controls.Find("txtGrpCode", True)(0).Text)
                   Assert.Equal("SUNDRY CREDITORS", dep.Controls.Find("txtGrpName", True)(0).Text)
                   ' ModalForms lists the type names of the dialogs opened in this test, in the
                   ' order they were opened.
                   Assert.Equal(New String() {"masParty", "masServices", "masCustomer", "SelectHelp"}, ModalForms.ToArray())
                   ' Enter in the group list picks the row it is pressed on, the last group too (the new-record row is below it).
                   Dim last As String = ""
                   Ui.OnModal = Sub(p)
                                    Dim g = DirectCast(p, SelectHelp).Grid
                                    ' Rows.Count - 2 is the last real group. With 12 rows, index
                                    ' 11 is the new-record row and index 10 the last group.
                                    g.CurrentCell = g(0, g.Rows.Count - 2)
                                    ' The value is captured inside the handler so it can be
                                    ' compared after the picker closes.
                                    last = CStr(g.CurrentCell.Value)
                                    Enter(g)
                                End Sub
                   ' The box is emptied first, because the picker opens only on a blank group
                   ' code.
                   dep.Controls.Find("txtGrpCode", True)(0).Text = ""
                   Enter(dep.Controls.Find("txtGrpCode", True)(0))
                   Assert.Equal(last, dep.Controls.Find("txtGrpCode", True)(0).Text)
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
