Imports System.Data.OleDb

''' <summary>
''' Form with no controls that brings the database schema up to date. All the work happens in its
''' Load handler, and the form closes itself when done.
''' </summary>
Public Class utlCheckDatabase

    ''' <summary>
    ''' The steps run in a fixed order: columns are added, then missing tables are created, then the
    ''' views are rebuilt on those columns, then HSN codes are copied. Every step uses the shared
    ''' CurrConn and CurrCmd, and CurrCmd is replaced by each new command.
    ''' </summary>
    Private Sub utlChangedDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every command below is bound to CurrConn, so it must be open before the first
        ' ExecuteNonQuery.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' TCn is closed here only when it is open, so a handle left open by earlier code is
        ' released before the schema work begins; a TCn that is already closed is left alone.
        If TCn.State = ConnectionState.Open Then TCn.Close()
        ' CurrConn's state is checked a second time after TCn is closed, so it is open when the
        ' first ALTER below runs, whatever happened between the two checks.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' ALTER TABLE ... ADD with no default fills the new column with NULL in every existing
        ' row. Any code that reads one of these new columns has to accept NULL until a value is
        ' saved there.
        Try
            ' Each schema change sits in its own Try with an empty Catch. An error, for example
            ' the column already existing from an earlier run, is ignored, so one failing
            ' statement never stops the ones after it. This lets the whole handler run again on
            ' every start.
            CurrCmd = New OleDbCommand("Alter Table Group_Mas Add ShowDtl VarChar(1)", CurrConn)
            ' The row count that ExecuteNonQuery returns is thrown away; for these schema
            ' statements a step counts as done only because it did not throw.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' SETUP_BOX gets a run of one-character columns from here on. Each holds a single flag
            ' character, and every existing setup row starts with NULL in each of them.
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ApplyWastageGoldPur VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ApplyWastageGoldSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' EnableBarCode is one character wide like the other SETUP_BOX flags. This handler adds
        ' the column but never writes a value into it.
        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add EnableBarCode VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ApplyWastageGoldPur VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ApplyWastageGoldSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Four columns start here and come in weight and rate pairs, first for gold and then for
        ' silver: ChangeGoldWt with ChangeGoldRate, then ChangesilverWt with ChangeSilverRt.
        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeGoldWt VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeGoldRate VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangesilverWt VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeSilverRt VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' PurcGSTManual and AllowNegSale are further one-character SETUP_BOX flags. They are added
        ' at this point, but no view built further down reads them.
        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add PurcGSTManual VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add AllowNegSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The Tounch columns hold up to ten characters, while the single-character columns
            ' around them hold one flag value each.
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add SaleGoldTounch VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The sale group follows the pattern of a ten-character Tounch column and then a weight
        ' and rate flag pair, first for gold and then for silver (SaleSilverdTounch with
        ' ChangeSilverWTSale and ChangeSilverRTSale).
        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeGoldWTSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeGoldRTSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add SaleSilverdTounch VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeSilverWTSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeSilverRTSale VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The purchase group mirrors the sale group above column for column, with a Tounch text
        ' field and a WT/RT flag pair for each metal, all ending in Purc.
        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add PurcGoldTounch VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeGoldWTPurc VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeGoldRTPurc VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add PurcSilverdTounch VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeSilverWTPurc VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table SETUP_BOX Add ChangeSilverRTPurc VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Customer_Mas gets PAN and Aadhar text columns, each twenty characters wide. None of the
        ' views rebuilt below select them.
        Try
            CurrCmd = New OleDbCommand("Alter Table Customer_Mas Add Cust_PAN VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Customer_Mas Add Cust_AAdhar VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        ' Stk_Type on Batch_Trn holds up to ten characters. As with every ALTER here, a second run
        ' finds the column present and the error is dropped.
        Try
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add Stk_Type VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add Stk_Type VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Numeric with no precision or scale given takes the database engine's defaults for
            ' that type, unlike the sized Decimal columns further down.
            CurrCmd = New OleDbCommand("Alter Table BankDeposit_Mas Add I_GrossWt Numeric", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Party_Ledger, built further down, selects Ledger_Trn.Ld_Metal and Ledger_Trn.AccNo.
            ' Both columns must exist before that CREATE VIEW runs.
            CurrCmd = New OleDbCommand("Alter Table Ledger_Trn Add Ld_Metal Varchar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Ledger_Trn Add AccNo VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            ' Ld_InvNo is added to Ledger_Trn but is not part of any view created in this handler.
            CurrCmd = New OleDbCommand("Alter Table Ledger_Trn Add Ld_InvNo VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' All eight BankAccount_Mas columns added from here through Remark are selected by
            ' BankAccountMas_Detail. If any one of them is missing, that view fails with message
            ' 1.
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add NoOfInst Numeric", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add InttAmount Numeric", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add PicPath VarChar(150)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add ChqNo VarChar(15)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' ChqDate uses the Date type, while the Consolidate_trn date columns further down are
            ' declared as DateTime.
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add ChqDate Date", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add BankName VarChar(50)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' FileCharges is an unsized Numeric like NoOfInst and InttAmount, so its precision is
            ' whatever the engine's default is.
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add FileCharges Numeric", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table BankAccount_Mas Add Remark VarChar(200)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Metal_Name on Item_Mas is read by three views below: Item_Detail, Print_File and
            ' Tax_Calculator. If this column is absent, all three fail to build.
            CurrCmd = New OleDbCommand("Alter Table Item_Mas Add Metal_Name VarChar(50)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Itm_GemBal is selected by Item_Detail only. It takes the same (10,2) size as the
            ' Consolidate_trn payment columns that follow.
            CurrCmd = New OleDbCommand("Alter Table Item_Mas Add Itm_GemBal Decimal (10,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Decimal(10,2) allows eight integer digits and two decimals, so the largest amount is
            ' 99999999.99.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add PAY_CASH Decimal (10,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The five PAY_ columns, together with Card_Date, Rtgs_Date and Bank_Name, are read by
            ' both Cons_Party and Print_File. A database missing any of them gets message 3 and
            ' message 7.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add PAY_OLDJAMT Decimal (10,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add PAY_CARD Decimal (10,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add PAY_BANK Decimal (10,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add PAY_RTGS Decimal (10,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Card_Date and Rtgs_Date are DateTime, so each one holds a time of day as well as a
            ' date.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add Card_Date DateTime", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add Rtgs_Date DateTime", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add Bank_Name VarChar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' AdjInv is a one-character flag and AdjInvNo holds a twenty-character invoice number.
            ' Neither of them appears in the views below.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add AdjInv VarChar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add AdjInvNo VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Decimal(14,2) allows twelve integer digits, more room than the (10,2) payment
            ' columns above.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add LabourAdjusted Decimal (14,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' TCSNotApply is selected by Party_Detail, which means this column has to be in place
            ' before message 5's CREATE VIEW runs.
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add TCSNotApply Varchar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Pr_HSNCode on Party_Mas is separate from the item-level HSN columns that the loop at
            ' the end fills in. That loop never touches this column.
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_HSNCode Varchar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Party_Detail selects PR_aadharno and Cons_Party and Print_File do the same. All
            ' three refer to the same column name as this Add.
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_AadharNo VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Decimal(18,4) keeps four decimal places, such as 12.3456, where the (10,2) columns
            ' hold only two.
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_SilverOpen decimal(18,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Decimal(18,4) leaves fourteen integer digits, so the largest value is
            ' 99999999999999.9999. Party_Detail and Party_Ledger both select these opening-balance
            ' columns.
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_GoldOpen Decimal(18,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_SilverOpenK decimal(18,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_GoldOpenK Decimal(18,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Pr_OBalDrK and Pr_OBalCrK have the same (18,4) size as the metal opening columns.
            ' Party_Ledger reads them from the Party_Mas row it matches on LD_FROM.
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_OBalDrK Decimal(18,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add Pr_OBalCrK Decimal(18,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Cash_Trn.PAN is fifteen characters wide and Aadhar is twenty. Cons_Party and
            ' Print_File both select the two columns.
            CurrCmd = New OleDbCommand("Alter Table Cash_Trn Add PAN VarChar(15)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Cash_Trn Add Aadhar VarChar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Four Paramfile columns are added here: FranchName, Jw_Bno, IncomeInvNo and
            ' FranchPhone. No view in this handler reads any of them.
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add FranchName varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add Jw_Bno varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add IncomeInvNo varchar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' FranchPhone allows 55 characters, which is enough room for more than one phone
            ' number in a single field.
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add FranchPhone varchar(55)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' On a database that does not have TCSPer yet, this creates it as (6,2), and the next
            ' step then widens it.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_Trn Add TCSPer Numeric (6,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' This runs after the Add on every start. A TCSPer column first created as
            ' Numeric(6,2) is widened to (8,4): the integer part stays at four digits, but four
            ' decimals are kept instead of two. For example 1.0750 fits, where (6,2) can hold only
            ' 1.08. Both limits sit just under 10000 (9999.99 and 9999.9999).
            CurrCmd = New OleDbCommand("Alter Table Consolidate_Trn ALTER COLUMN TCSPer Numeric (8,4)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' TCSAmt and TCSOn are Numeric(18,2), which gives sixteen integer digits, so the
            ' largest value is 9999999999999999.99. Cons_Party reads them along with TCSPer and
            ' TCSApply.
            CurrCmd = New OleDbCommand("Alter Table Consolidate_Trn Add TCSAmt Numeric (18,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_Trn Add TCSOn Numeric (18,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_Trn Add TCSApply varchar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Party_Mas Add TCSNotApply Varchar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' ApplyTCS is a one-character flag on ParamFile. It sits apart from the per-voucher
            ' TCSApply and the per-party TCSNotApply.
            CurrCmd = New OleDbCommand("Alter Table ParamFile Add ApplyTCS Varchar(1)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Print_File selects the four Item_Trn columns added from here on. Tax_Calculator also
            ' reads Tr_TaxableAmt and Tr_TaxAmt.
            CurrCmd = New OleDbCommand("Alter Table Item_Trn Add Tr_Remark varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Tr_TaxableAmt is (18,2), while Tr_TaxAmt and Tr_DaysRate are (16,2). The latter hold
            ' fourteen integer digits, so their largest value is 99999999999999.99.
            CurrCmd = New OleDbCommand("Alter Table Item_Trn Add Tr_TaxableAmt Numeric(18,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Item_Trn Add Tr_TaxAmt Numeric(16,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Item_Trn Add Tr_DaysRate Numeric(16,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Bt_Pcs and Bt_PcsIss are declared Numeric(16,2), so a piece count such as 2.50 can
            ' be stored with two decimals.
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add Bt_Pcs Numeric(16,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add Bt_PcsIss Numeric(16,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add PkgWt Numeric(16,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add Making_Charges Numeric(16,2)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' MakingPer is stored as text of up to ten characters, not as a number, so any
            ' arithmetic on it needs a conversion.
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add MakingPer varchar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Batch_Trn Add Itm_Name2 varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' A table is created only when DoesTableExist returns False. Unlike the ALTER steps, these
        ' CREATEs are not inside Try. A failing CREATE therefore raises out of Load, and every
        ' later step is skipped, including the view rebuild and the HSN copy.
        If DoesTableExist("ActivationFile") = False Then
            ' ActivationFile is created with no key or index, holding text, DateTime and
            ' Decimal(10,2) columns only. This handler inserts no rows into it.
            CurrCmd = New OleDbCommand("CREATE TABLE ActivationFile (HardwareID Varchar(100), ActivationID Varchar(100), ActivationDate DateTime,ActivationDateEncript Varchar(100), FinalDemoDate DateTime,LicenceNo Varchar(100), LicenceKeyEncrypt Varchar(100), FirstLicDate DateTime, VendorsName Varchar(100), ActivateUpto DateTime, ActivateUptoEncript Varchar(100), GracePeriod Decimal (10,2), AMCAmount Decimal (10,2), KeyValue Decimal (10,2),VanGood Varchar(100),FinalDate DateTime)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        End If

        ' Cash_Book_Closing, Mfgr_Jobs and tblBarCode follow the same rule as ActivationFile: an
        ' existing table is left untouched, even if its columns differ from this definition.
        If DoesTableExist("Cash_Book_Closing") = False Then
            ' CashBalance is Numeric(18,2) and CashDenoNo is an unsized Numeric. CashType takes up
            ' to five characters.
            CurrCmd = New OleDbCommand("CREATE TABLE Cash_Book_Closing (CashDenoNo Numeric, CashDt DateTime, CashDetail Varchar(250),CashBalance Numeric(18,2), CashType Varchar(5))", CurrConn)
            CurrCmd.ExecuteNonQuery()
        End If

        If DoesTableExist("Mfgr_Jobs") = False Then
            ' FinishMetalWt is a Double, a binary floating-point type. Unlike Numeric(18,2)
            ' MetalWt, it cannot hold every two-decimal weight exactly.
            CurrCmd = New OleDbCommand("CREATE TABLE Mfgr_Jobs (JobNo Numeric, JobName Varchar(255), StartDate DateTime, MetalUsed Varchar(50),MetalWt Numeric(18,2), Remark Varchar(100),JobClosed Varchar(1), EndDate DateTime, CloseDate DateTime, FinishMetalWt Double)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        End If

        If DoesTableExist("tblBarCode") = False Then
            ' Net_Wt and Gr_Wt are Numeric(10,4), which leaves six integer digits, so the largest
            ' value is 999999.9999.
            CurrCmd = New OleDbCommand("CREATE TABLE tblBarCode (ID Numeric, Itm_Code Varchar(20), Itm_Name Varchar(100),Net_Wt Numeric(10,4), Gr_Wt Numeric(10,4), Spec Varchar(50), BarCode Varchar(255))", CurrConn)
            CurrCmd.ExecuteNonQuery()
        End If

        Try
            ' The Branch bank columns AcHolderName, AcNumber, BankName and IFSC feed Print_File.
            ' Party_Ledger also reads Branch.IFSC.
            CurrCmd = New OleDbCommand("Alter Table Branch Add AcHolderName Varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add AcNumber Varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add BankName Varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add IFSC Varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add AcHolderName Varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add AcNumber Varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add BankName Varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Branch Add IFSC Varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Sale_Message gets the same four bank column names and widths as Branch. No view
            ' built below reads them from this table.
            CurrCmd = New OleDbCommand("Alter Table Sale_Message Add AcHolderName Varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Sale_Message Add AcNumber Varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Sale_Message Add BankName Varchar(100)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Sale_Message Add IFSC Varchar(20)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The views below read columns added above, such as BankAccount_Mas.NoOfInst,
        ' Consolidate_Trn.TCSPer, Branch.IFSC, Party_Mas.Pr_SilverOpen and Item_Mas.Metal_Name.
        ' The ALTER steps must therefore run first, or CREATE VIEW fails and its message box is
        ' shown. Each view is dropped and then created. An error from the drop, as when the view
        ' does not exist yet, is ignored.
        Try
            ' Dropping before creating means the view always takes the column list written below,
            ' even when an older view by the same name exists.
            CurrCmd = New OleDbCommand("DROP View BankAccountMas_Detail", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET BANK ACCOUNT MASTER DETAIL VIEW
            CurrCmd = New OleDbCommand("CREATE VIEW BankAccountMas_Detail As SELECT BankAccount_Mas.AccountNo, BankAccount_Mas.AccountDate, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, BankAccount_Mas.MoneyPaid, BankAccount_Mas.Trn_Type, Party_Mas.PR_PHONE, Party_Mas.CITY_NAME, Party_Mas.CITY_PIN, BankAccount_Mas.Pr_Code, BankAccount_Mas.NoOfPcs, BankAccount_Mas.Weight, BankAccount_Mas.ValueOfMetal, BankAccount_Mas.InterestRate, BankAccount_Mas.Period, BankAccount_Mas.PeriodType, BankAccount_Mas.Status, BankAccount_Mas.ClosingDate, BankAccount_Mas.FirstVNo, BankAccount_Mas.Cum_Amt_Period, BankAccount_Mas.Calculation_Days, BankAccount_Mas.LastInttDate, BankAccount_Mas.NoOfInst, BankAccount_Mas.InttAmount, BankAccount_Mas.PicPath, BankAccount_Mas.ChqNo, BankAccount_Mas.ChqDate, BankAccount_Mas.BankName, BankAccount_Mas.FileCharges, BankAccount_Mas.Remark, BankAccount_Mas.Id, BankAccount_Mas.Company_Code FROM Party_Mas RIGHT JOIN BankAccount_Mas ON Party_Mas.[PR_CODE] = BankAccount_Mas.[Pr_Code] ", CurrConn)
            ' The RIGHT JOIN keeps every BankAccount_Mas row. An account whose Pr_Code has no
            ' Party_Mas match comes back with NULL party name, address and phone.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The number prefix, 1 to 8, tells which view failed to build. The run continues with
            ' the next view once the message is closed.
            MsgBox("1." & ex.Message)
        End Try

        Try
            'SET THE CITY_STATE_ZONE VIEW
            CurrCmd = New OleDbCommand("DROP View City_State_Zone", CurrConn)
            ' If this drop fails while the view still exists, the CREATE below also fails and
            ' message 2 is shown.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET THE CITY_STATE_ZONE VIEW
            CurrCmd = New OleDbCommand("CREATE VIEW City_State_Zone As SELECT CITY_MAS.City_Code, CITY_MAS.City_Name, STATE_MAS.State_Name, ZONE_MAS.ZONE_NAME, CITY_MAS.State_Code, STATE_MAS.Zone_Code FROM (ZONE_MAS RIGHT JOIN STATE_MAS ON ZONE_MAS.ZONE_CODE = STATE_MAS.Zone_Code) RIGHT JOIN CITY_MAS ON STATE_MAS.State_Code = CITY_MAS.State_Code ", CurrConn)
            ' Both RIGHT JOINs keep every CITY_MAS row. A city whose State_Code has no STATE_MAS
            ' row gets NULL State_Name, Zone_Code and ZONE_NAME.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("2." & ex.Message)
        End Try

        Try
            CurrCmd = New OleDbCommand("DROP View Cons_Party", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET THE CONSOLIDATE PARTY VIEW
            CurrCmd = New OleDbCommand("CREATE VIEW Cons_Party As SELECT Consolidate_Trn.Recnos, Consolidate_Trn.COMPANY_CODE, Consolidate_Trn.CNO, Consolidate_Trn.CDT, Consolidate_Trn.FIN_YR, Consolidate_Trn.VTYPE, Consolidate_Trn.PR_CODE, Consolidate_Trn.INVOICE_TYPE, Consolidate_Trn.VCHRNO, Consolidate_Trn.VCHRDT, Consolidate_Trn.CN_PORDNO, Consolidate_Trn.CN_PORDDT, Consolidate_Trn.CN_TOTITM, Consolidate_Trn.CN_TAX, Consolidate_Trn.CN_DIS, Consolidate_Trn.CN_DISPER, Consolidate_Trn.CN_OTHERS, Consolidate_Trn.CN_CRDR, Consolidate_Trn.CN_FORM, Consolidate_Trn.CN_CASHRCV, Consolidate_Trn.CN_CLNO, Consolidate_Trn.CN_CLDT, Consolidate_Trn.CN_CLCONV, Consolidate_Trn.CN_GROSS, Consolidate_Trn.CN_DBCR, Consolidate_Trn.CN_PAID, Consolidate_Trn.CN_CANC, Consolidate_Trn.CN_PAYMD, Consolidate_Trn.CN_AMTPAY, Consolidate_Trn.CN_SE, Consolidate_Trn.CN_FRGHT, Consolidate_Trn.CN_DUEDT, Consolidate_Trn.CN_NARR, Consolidate_Trn.CN_PURREF, Consolidate_Trn.CN_NETFLG, Consolidate_Trn.CN_CPVALUE, Consolidate_Trn.CN_MRPVALUE, Consolidate_Trn.CN_LC, Consolidate_Trn.BILL_SERIES, Consolidate_Trn.BILL_SUFIX, Consolidate_Trn.ENTRY_TIME, Consolidate_Trn.CardNo, Consolidate_Trn.USER_ID, Consolidate_Trn.AuthorisedYN, Consolidate_Trn.CN_CSCR, Consolidate_Trn.Data_Locked, Consolidate_Trn.Previous_Paid, Consolidate_Trn.CN_SGSTamt, Consolidate_Trn.CN_CGSTamt, Consolidate_Trn.CN_IGSTamt, Consolidate_Trn.CN_LocalTaxableAmt, Consolidate_Trn.Cn_Making, Consolidate_Trn.PAY_CASH, Consolidate_Trn.PAY_CARD, Consolidate_Trn.PAY_BANK, Consolidate_Trn.PAY_RTGS, Consolidate_Trn.PAY_OLDJAMT, Consolidate_Trn.Card_Date, Consolidate_Trn.Bank_Name, Consolidate_Trn.Rtgs_Date, Consolidate_Trn.Cn_GstNo, Consolidate_Trn.Cn_PolishChg, Consolidate_Trn.FineMetalR, Consolidate_Trn.LabourChg, Consolidate_Trn.FineMetalG, Consolidate_Trn.NetFineMetal, Consolidate_Trn.Bhav, Consolidate_Trn.BhavDate, Consolidate_Trn.NetMetalValue, Consolidate_Trn.NetLabour, Consolidate_Trn.NetTotal, Consolidate_Trn.OldBalance, Consolidate_Trn.CashDeposit, Consolidate_Trn.CN_NET, Consolidate_Trn.LabourLessAmt, Consolidate_Trn.MetalLessAmt, Consolidate_Trn.CN_PERSON, Consolidate_Trn.CN_Padd, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, Party_Mas.City_Name, Party_Mas.CITY_PIN, Party_Mas.PR_PHONE, Party_Mas.PR_EMAIL, Party_Mas.PR_GSTNO, Party_Mas.PR_aadharno, Cash_Trn.NAME, Cash_Trn.ADDRESS, Cash_Trn.CITY, Cash_Trn.PHONE, Cash_Trn.LST_CST, Cash_Trn.DESIG, Cash_Trn.PIN, Cash_Trn.PAN, Cash_Trn.AADHAR, Cash_Trn.GSTIN, Consolidate_Trn.Cn_ChqNo, Consolidate_Trn.Cn_ChqDt, Consolidate_Trn.Cn_Doctor, Party_Mas_1.PR_NAME AS FromParty, Consolidate_Trn.Taxable0, Consolidate_Trn.Taxable_25, Consolidate_Trn.Tax_25, Consolidate_Trn.Taxable3, Consolidate_Trn.Tax3, Consolidate_Trn.Taxable5, Consolidate_Trn.Tax5, Consolidate_Trn.Taxable12, Consolidate_Trn.Tax12, Consolidate_Trn.Taxable18, Consolidate_Trn.Tax18, Consolidate_Trn.Taxable28, Consolidate_Trn.Tax28, Consolidate_Trn.Cn_SurPer, Consolidate_Trn.Cn_TaxPer, Consolidate_Trn.CN_SGSTTaxableAmt, Consolidate_Trn.CN_CGSTTaxableAmt, Consolidate_Trn.CN_IGSTTaxableAmt, Consolidate_Trn.TCSPer, Consolidate_Trn.TCSAmt, Consolidate_Trn.TCSOn, Consolidate_Trn.TCSApply, Party_Mas.Pr_PanNo, City_Mas.State_Name, City_Mas.State_Code, Consolidate_Trn.CN_ESTMATE, Consolidate_Trn.CN_SPLDIS, Consolidate_Trn.Bill_Type, Consolidate_Trn.CN_AgnstInv, Consolidate_Trn.CN_AgnstInvDt FROM (((Party_Mas RIGHT JOIN Consolidate_Trn ON Party_Mas.PR_CODE = Consolidate_Trn.PR_CODE) LEFT JOIN Cash_Trn ON Consolidate_Trn.CNO = Cash_Trn.CNO) LEFT JOIN Party_Mas AS Party_Mas_1 ON Consolidate_Trn.CN_FORM = Party_Mas_1.PR_CODE) LEFT JOIN City_Mas ON Party_Mas.CITY_CODE = City_Mas.City_Code", CurrConn)
            ' Party_Mas is joined twice: once on PR_CODE for the voucher's party, and again as
            ' Party_Mas_1 on CN_FORM to give FromParty. State fields come from City_Mas through
            ' the first party's CITY_CODE. Cash_Trn is joined on CNO, so a voucher with two
            ' Cash_Trn rows appears twice.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("3." & ex.Message)
        End Try

        Try
            CurrCmd = New OleDbCommand("DROP View Item_Detail", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET ITEM DETAIL VIEW
            CurrCmd = New OleDbCommand("CREATE VIEW Item_Detail As SELECT Item_Mas.AutoCode, Item_Mas.ITM_CODE, Item_Mas.ITM_NAME, Item_Mas.ITM_PACK, Item_Mas.ITM_MRP, Item_Mas.ITM_TRDCP, Item_Mas.ITM_CP, Item_Mas.ITM_SP, Item_Mas.MAN_CODE, Item_Mas.ITM_CBAL, Item_Mas.ITM_OBAL, Item_Mas.ITM_MBAL, Item_Mas.ITM_PURDT, Item_Mas.ITM_SLDT, Item_Mas.Itm_PicPath, Item_Mas.Itm_Pic, Item_Mas.Itm_Desc, Item_Mas.Itm_BarCode, Item_Mas.OPR_DT, Item_Mas.Itm_SearchName, Item_Mas.Itm_HSNCode, Item_Mas.Itm_IGST, Item_Mas.Itm_WBal, Item_Mas.Itm_PureWt, Item_Mas.Itm_GemBal, Mfgr_Mas.MAN_NAME, Item_Mas.CAT_CODE, Category_Mas.CAT_NAME, Item_Mas.DIV_CODE, Item_Mas.Metal_Name, Division_Mas.Div_Name FROM ((Mfgr_Mas RIGHT JOIN Item_Mas ON Mfgr_Mas.MAN_CODE = Item_Mas.MAN_CODE) LEFT JOIN Category_Mas ON Item_Mas.CAT_CODE = Category_Mas.Cat_Code) LEFT JOIN Division_Mas ON Item_Mas.DIV_CODE = Division_Mas.Div_Code ", CurrConn)
            ' Item_Mas drives the view, so every item is listed. Manufacturer, category and
            ' division names are NULL when their codes have no match.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("4." & ex.Message)
        End Try

        Try
            CurrCmd = New OleDbCommand("DROP View Party_Detail", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET PARTY DETAIL VIEW
            CurrCmd = New OleDbCommand("CREATE VIEW Party_Detail As SELECT Party_Mas.Pr_Id, Party_Mas.PR_CODE, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, Party_Mas.City_Name, Party_Mas.CITY_CODE, Party_Mas.CITY_PIN, Party_Mas.PR_PHONE, Party_Mas.PR_EMAIL, Party_Mas.PR_OBALDR, Party_Mas.PR_OBALCR, Party_Mas.PR_AMTDR, Party_Mas.PR_AMTCR, Party_Mas.PR_LICENCE, Party_Mas.PR_GSTNO, Party_Mas.PR_aadharno, Party_Mas.GRP_CODE, Party_Mas.PR_CLIMIT, Party_Mas.ZONE_CODE, Party_Mas.STATE_CODE, Party_Mas.PR_CAMTDR, Party_Mas.PR_CAMTCR, Party_Mas.PR_RELATE, Party_Mas.PR_CRDAYS, Party_Mas.Pr_Mobile, Party_Mas.Pr_CsCr, Party_Mas.Pr_PS, Party_Mas.Pr_Under, Party_Mas.Opr_dt, Party_Mas.Pr_Desig, Party_Mas.Pr_Lock, Party_Mas.Pr_LockDt, Party_Mas.Pr_SearchName, Party_Mas.PR_SYSTEM, Group_Mas.Grp_Name, Group_Mas.Grp_Type, Group_Mas.Grp_Under, Group_Mas.Grp_Uname, City_Mas.State_Name, Party_Mas.PR_FAX, Party_Mas.PR_CONT, Party_Mas.Pr_Panno, Party_Mas.Pr_SilverOpen, Party_Mas.Pr_GoldOpen, Party_Mas.Pr_SilverOpenK, Party_Mas.Pr_GoldOpenK, Party_Mas.Pr_OBalDrK, Party_Mas.Pr_OBalCrK, Party_Mas.TCSNotApply, Party_Mas.BillToBill FROM (City_Mas RIGHT JOIN Party_Mas ON City_Mas.City_Code = Party_Mas.CITY_CODE) LEFT JOIN Group_Mas ON Party_Mas.GRP_CODE = Group_Mas.Grp_Code", CurrConn)
            ' Every Party_Mas row is kept. Grp_Name and the other group fields, and State_Name,
            ' are NULL when GRP_CODE or CITY_CODE has no match.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("5." & ex.Message)
        End Try

        Try
            ' Party_Ledger selects from the Party_Detail view, so Party_Detail has to be dropped
            ' and recreated before this block. Moving this block above it would build Party_Ledger
            ' on the older Party_Detail.
            CurrCmd = New OleDbCommand("DROP View Party_Ledger", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET PARTY_LEDGER VIEW
            CurrCmd = New OleDbCommand("CREATE VIEW Party_Ledger As SELECT Ledger_Trn.VTYPE, Ledger_Trn.VCHRNO, Ledger_Trn.VCHRDT, Ledger_Trn.LD_AMTDR, Ledger_Trn.LD_AMTCR, Ledger_Trn.LD_FROM, Ledger_Trn.LD_NRTN, Ledger_Trn.PR_CODE, Ledger_Trn.CNO, Ledger_Trn.LD_CHQNO, Ledger_Trn.LD_CHQDT, Ledger_Trn.FIN_YR, Ledger_Trn.SLNO, Ledger_Trn.LD_RECODT, Ledger_Trn.LD_BOUNCE, Ledger_Trn.CONS_REFNO, Ledger_Trn.COMPANY_CODE, Ledger_Trn.Data_Exported, Ledger_Trn.LD_BANKDT, Ledger_Trn.LD_CQ, Ledger_Trn.Invoice_Type, Ledger_Trn.Pr_Cbal, Ledger_Trn.MainLedger, Ledger_Trn.Recnos, Ledger_Trn.Sr_No, Party_Detail.PR_NAME, Party_Detail.PR_ADDRESS, Party_Detail.CITY_PIN, Party_Detail.PR_PHONE, Party_Detail.PR_CAMTDR, Party_Detail.PR_CAMTCR, Party_Detail.Grp_Name, Party_Detail.Grp_Type, Party_Mas.PR_NAME AS FromParty, Party_Detail.GRP_CODE, Ledger_Trn.AccNo, City_Mas.City_Name, City_Mas.State_Code, City_Mas.State_Name, Party_Mas.Pr_SilverOpen, Party_Mas.Pr_GoldOpen, Party_Mas.Pr_SilverOpenK, Party_Mas.Pr_GoldOpenK, Party_Mas.Pr_OBalDrK, Party_Mas.Pr_OBalCrK, Ledger_Trn.Ld_Metal, Party_Mas.Pr_GSTNo, Branch.Company_Name, Branch.Company_Address, Branch.Company_City, Branch.Company_Pin, Branch.Company_Phone, Branch.Company_CSTNO, Branch.COMPANY_LST_TINNO, Branch.Company_DLNO, Branch.COMPANY_PAN, Branch.Logo_Pict, Branch.IFSC, Branch.COMPANY_GSTNO, Ledger_Trn.User_Id FROM Party_Mas RIGHT OUTER JOIN Party_Detail RIGHT OUTER JOIN Ledger_Trn LEFT OUTER JOIN Branch ON Ledger_Trn.COMPANY_CODE = Branch.Company_Code ON Party_Detail.PR_CODE = Ledger_Trn.PR_CODE ON Party_Mas.PR_CODE = Ledger_Trn.LD_FROM LEFT OUTER JOIN City_Mas ON Party_Mas.CITY_CODE = City_Mas.City_Code", CurrConn)
            ' The ON clauses are nested. Branch joins Ledger_Trn first, then Party_Detail joins on
            ' PR_CODE, then Party_Mas joins on LD_FROM. City and the K opening balances therefore
            ' come from the LD_FROM party, while PR_NAME, the group and the current amounts come
            ' from Party_Detail.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("6." & ex.Message)
        End Try

        Try
            CurrCmd = New OleDbCommand("DROP View Print_File", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            'SET print VIEW 
            CurrCmd = New OleDbCommand("CREATE VIEW Print_File As SELECT Consolidate_Trn.COMPANY_CODE, Consolidate_Trn.CNO, Consolidate_Trn.CDT, Consolidate_Trn.FIN_YR, Consolidate_Trn.VTYPE, Consolidate_Trn.PR_CODE, Consolidate_Trn.VCHRNO, Consolidate_Trn.VCHRDT, Consolidate_Trn.CN_RCDT, Consolidate_Trn.CN_TOTITM, Consolidate_Trn.CN_TAX, Consolidate_Trn.CN_DIS, Consolidate_Trn.CN_OTHERS, Consolidate_Trn.CN_CRDR, Consolidate_Trn.CN_FORM, Consolidate_Trn.CN_CASHRCV, Consolidate_Trn.CN_CLNO, Consolidate_Trn.CN_CLDT, Consolidate_Trn.CN_CLCONV, Consolidate_Trn.CN_GROSS, Consolidate_Trn.CN_DBCR, Consolidate_Trn.CN_PAID, Consolidate_Trn.CN_CANC, Consolidate_Trn.CN_PAYMD, Consolidate_Trn.CN_AMTPAY, Consolidate_Trn.CN_SE, Consolidate_Trn.CN_FRGHT, Consolidate_Trn.CN_DUEDT, Consolidate_Trn.CN_NARR, Consolidate_Trn.CN_PURREF, Consolidate_Trn.CN_NETFLG, Consolidate_Trn.CN_CPVALUE, Consolidate_Trn.CN_MRPVALUE, Consolidate_Trn.CN_LC, Consolidate_Trn.BILL_SERIES, Consolidate_Trn.BILL_SUFIX, Consolidate_Trn.CardNo, Consolidate_Trn.USER_ID, Consolidate_Trn.CN_CSCR, Consolidate_Trn.Data_Locked, Consolidate_Trn.Previous_Paid, Consolidate_Trn.CN_SGSTamt, Consolidate_Trn.CN_CGSTamt, Consolidate_Trn.CN_IGSTamt, Consolidate_Trn.CN_LocalTaxableAmt, Consolidate_Trn.CN_IGSTTaxableAmt, Consolidate_Trn.Cn_Making, Consolidate_Trn.PAY_CASH, Consolidate_Trn.PAY_CARD, Consolidate_Trn.PAY_BANK, Consolidate_Trn.PAY_RTGS, Consolidate_Trn.PAY_OLDJAMT, Consolidate_Trn.Card_Date, Consolidate_Trn.Bank_Name, Consolidate_Trn.Rtgs_Date, Consolidate_Trn.Cn_GstNo, Consolidate_Trn.Cn_PolishChg, Consolidate_Trn.FineMetalR, Consolidate_Trn.LabourChg, Consolidate_Trn.FineMetalG, Consolidate_Trn.NetFineMetal, Consolidate_Trn.Bhav, Consolidate_Trn.BhavDate, Consolidate_Trn.NetMetalValue, Consolidate_Trn.NetLabour, Consolidate_Trn.NetTotal, Consolidate_Trn.CashDeposit, Consolidate_Trn.CN_NET, Consolidate_Trn.LabourLessAmt, Consolidate_Trn.MetalLessAmt, Consolidate_Trn.CN_PERSON, Consolidate_Trn.Cn_Doctor, Consolidate_Trn.Cn_PAdd, Consolidate_Trn.Cn_ChqNo, Consolidate_Trn.Cn_ChqDt, Consolidate_Trn.OldLabour, Consolidate_Trn.OldBalance, Consolidate_Trn.Taxable0, Consolidate_Trn.Taxable3, Consolidate_Trn.Tax3, Item_Trn.ImeiNo, Item_Trn.ITM_CODE, Item_Trn.TR_QISS, Item_Trn.TR_QREC, Item_Trn.TR_DIS, Item_Trn.TR_TRDCP, Item_Trn.TR_MRP, Item_Trn.TR_CP, Item_Trn.TR_SP, Item_Trn.TR_CANC, Item_Trn.MAN_CODE, Item_Trn.SLNO, Item_Trn.BatchId, Item_Trn.TR_NRR, Item_Trn.Tr_IGST, Item_Trn.Tr_SGST, Item_Trn.Tr_CGST, Item_Trn.Tr_Wiss, Item_Trn.Tr_Metal, Item_Trn.Tr_RatePer, Item_Trn.Tr_Purity, Item_Trn.Tr_Wstg, Item_Trn.Making_Charges, Item_Trn.MakingPer, Item_Trn.Tr_Wrec, Item_Trn.Tr_PureWRec, Item_Trn.Tr_PureWIss, Item_Trn.BatchWt, Item_Trn.BatchQty, Item_Trn.BatchPureWt, Item_Trn.StoneName, Item_Trn.StoneWt, Item_Trn.StoneRate, Item_Trn.StonePurity, Item_Trn.PolishPer, Item_Trn.Tr_HsnCode, Item_Trn.Tr_TaxableAmt, Item_Trn.Tr_TaxAmt, Item_Trn.Tr_Remark, Item_Trn.Tr_DaysRate, Item_Mas.Metal_Name, Cash_Trn.NAME, Cash_Trn.ADDRESS, Cash_Trn.CITY, Cash_Trn.PHONE, Cash_Trn.LST_CST, Cash_Trn.DESIG, Cash_Trn.PIN, Cash_Trn.PAN, Cash_Trn.AADHAR, Cash_Trn.GSTIN, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, Party_Mas.City_Name, Party_Mas.CITY_PIN, Party_Mas.PR_PHONE, Party_Mas.PR_FAX, Party_Mas.PR_EMAIL, Party_Mas.Pr_Panno, Party_Mas.PR_aadharno, Branch.Company_Name, Branch.Company_Address, Branch.Company_City, Branch.Company_Pin, Branch.Company_Phone, Branch.Company_Fax, Branch.Company_CSTNO, Branch.COMPANY_LST_TINNO, Branch.Company_DLNO, Branch.COMPANY_PAN, Branch.EMAIL, Branch.WEBSITE, Branch.Company_CIN, Branch.COMPANY_GSTNO, Branch.State, Branch.Id, Item_Mas.ITM_NAME, Item_Mas.ITM_PACK, Item_Mas.Itm_HSNCode, Party_Mas.Pr_GstNo, Branch.AcHolderName, Branch.AcNumber, Branch.BankName, Branch.IFSC, Branch.Logo_Pict, Consolidate_Trn.CN_ESTMATE, Consolidate_Trn.CN_SPLDIS, Consolidate_Trn.Bill_Type, Consolidate_Trn.Invoice_Type, Item_Trn.Tr_IssFree, Item_Trn.Tr_RecFree, Item_Trn.Tr_Uiss, Item_Trn.Tr_Conv, Item_Trn.SrlNo FROM ((Branch RIGHT JOIN (Party_Mas RIGHT JOIN (Item_Trn LEFT JOIN Consolidate_Trn ON Item_Trn.CNO = Consolidate_Trn.CNO) ON Party_Mas.PR_CODE = Consolidate_Trn.PR_CODE) ON Branch.Company_Code = Consolidate_Trn.COMPANY_CODE) LEFT JOIN Item_Mas ON Item_Trn.ITM_CODE = Item_Mas.ITM_CODE) LEFT JOIN Cash_Trn ON Consolidate_Trn.CNO = Cash_Trn.CNO", CurrConn)
            ' Item_Trn is the innermost table, with Consolidate_Trn LEFT JOINed on CNO, so the
            ' view returns one row per item line. Each voucher's header, party and branch fields
            ' repeat on every line of that voucher.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("7." & ex.Message)
        End Try

        Try
            'SET TAX_CALCULATOR VIEW
            CurrCmd = New OleDbCommand("DROP View Tax_Calculator", CurrConn)
            ' When the drop fails because Tax_Calculator does not exist yet, the CREATE below
            ' still runs, since each step has its own Try.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Item_Trn is the driving table, so every line is kept even without a header, party or
            ' item match. Tr_HsnCode and Item_Mas.Itm_HSNCode both appear here, and the loop below
            ' copies the second into the first where a line has none.
            CurrCmd = New OleDbCommand("CREATE VIEW Tax_Calculator As SELECT City_Mas.State_Code, City_Mas.State_Name, Consolidate_Trn.INVOICE_TYPE, Consolidate_Trn.CN_CLCONV, Consolidate_Trn.CN_LC, Consolidate_Trn.BILL_SERIES, Consolidate_Trn.BILL_SUFIX, Consolidate_Trn.Bill_Type, Consolidate_Trn.Cn_Net, Item_Trn.COMPANY_CODE, Item_Trn.CNO, Item_Trn.VTYPE, Item_Trn.VCHRNO, Item_Trn.VCHRDT, Item_Trn.TR_QISS, Item_Trn.Tr_IssFree, Item_Trn.TR_QREC, Item_Trn.TR_RecFree, Item_Trn.TR_UISS, Item_Trn.TR_UREC, Item_Trn.TR_SP, Item_Trn.TR_CANC, Item_Trn.Tr_IGST, Item_Trn.Tr_TaxableAmt, Item_Trn.Tr_TaxAmt, Item_Trn.Tr_HsnCode, Item_Trn.RecNos, Item_Trn.Tr_Incl, Item_Trn.Tr_Dis, Item_Trn.Tr_Dis1, Item_Trn.Dis2AP, Item_Mas.Metal_Name, Party_Mas.City_Name, Party_Mas.CITY_CODE, Party_Mas.Pr_GstNo, Item_Mas.Itm_HSNCode, Item_Trn.Tr_Wiss, Item_Trn.Tr_Wrec, Item_Trn.TR_TRDCP, Item_Trn.Tr_PureWRec, Item_Trn.Tr_PureWIss FROM (((City_Mas RIGHT JOIN Party_Mas ON City_Mas.City_Code = Party_Mas.CITY_CODE) RIGHT JOIN Consolidate_Trn ON Party_Mas.PR_CODE = Consolidate_Trn.PR_CODE) RIGHT JOIN Item_Trn ON Consolidate_Trn.CNO = Item_Trn.CNO) LEFT JOIN Item_Mas ON Item_Trn.ITM_CODE = Item_Mas.ITM_CODE ", CurrConn)
            ' Here too the state comes from City_Mas through the party's CITY_CODE. A line with no
            ' matching voucher gets NULL INVOICE_TYPE, State_Code and Pr_GstNo.
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("8." & ex.Message)
        End Try
        ' Each item row yields one UPDATE. An item listed in Item_Mas with no sales lines changes
        ' nothing, and lines whose Itm_Code is not in Item_Mas are never touched.
        Dim StrQr As String
        ' When two Item_Mas rows share an Itm_Code, the one that sorts first by Itm_Name fills the
        ' lines. The later UPDATE finds those lines no longer empty and changes nothing.
        strSQL = "SELECT Itm_Code,Itm_HsnCode,Itm_Name FROM Item_Mas Order By Itm_Name"
        Dim strcode As String

        ' The copy comes after the view rebuild. It reads Item_Mas.Itm_HsnCode, the same column
        ' Item_Detail, Print_File and Tax_Calculator show beside the per-line Tr_HsnCode.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        ' CurrCmd is replaced inside the loop, but this does not affect the reader, which stays
        ' open on CurrDr until the loop ends.
        CurrDr = CurrCmd.ExecuteReader
        ' Each UPDATE runs on CurrConn while CurrDr is still reading from the same connection. The
        ' reader stays open until the last item row has been processed.
        While CurrDr.Read
            ' A NULL Itm_Code becomes an empty string here, so that item row's UPDATE targets
            ' Item_Trn lines whose Itm_Code is ''.
            strcode = CurrDr("Itm_Code").ToString
            ' ToString turns a DBNull HSN code into an empty string. Only lines without a code of
            ' their own are filled, so an item without a code leaves them empty.
            StrQr = CurrDr("Itm_HsnCode").ToString
            ' OleDb binds each ? placeholder by position and ignores the names given to
            ' AddWithValue. The HSN code must therefore be added before the item code, matching
            ' the order SET then WHERE.
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_HsnCode=? WHERE Itm_Code=? And (Tr_HsnCode Is Null Or Tr_HsnCode='') ", CurrConn)
            ' Worked case: an item row with Itm_Code A1 and Itm_HsnCode 7113 sets lines for A1
            ' that are NULL or '' to 7113, while an A1 line already holding 7114 stays as it is.
            ' If the master code is NULL, the value written is '', so NULL lines become empty
            ' strings.
            CurrCmd.Parameters.AddWithValue("@HsnCode", StrQr)
            CurrCmd.Parameters.AddWithValue("@ItmCode", strcode)
            ' There is no voucher-type or date filter. Every Item_Trn row with this item code and
            ' no HSN code gets the current master code; a line's own code is kept.
            CurrCmd.ExecuteNonQuery()
        End While
        ' Closed only after the last item row has been read.
        CurrDr.Close()

        ' By this point every step has run. Any view error was already reported through its
        ' message box.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' TCn is checked once more at the end, so it is closed after the upgrade even if something
        ' during the run opened it.
        If TCn.State = ConnectionState.Open Then TCn.Close()
        ' The form closes itself once Load is over (Mono ignores a Close made during Load), so no
        ' user action is needed once the upgrade finishes.
        BeginInvoke(New MethodInvoker(AddressOf Close))

    End Sub
End Class
