''' <summary>
''' A settings form that loads two kinds of data and saves them back. The first is the per-company,
''' per-financial-year document number counters from ParamFile, shown in text boxes. The second is
''' the company-wide options from Setup_Box, turned from "Y"/"N" flags and 1/2 formula codes into
''' check box states. On save, cmdSave_Click turns the controls back into the staging fields and
''' updates ParamFile inside one ReadCommitted transaction. In the same transaction it updates or
''' inserts the Setup_Box row through AddSetupBoxValues, then writes the state to Tax_Mas. The
''' connection, command, reader and transaction are shared objects (CurrConn, CurrCmd, CurrDr,
''' CurrTrans), and each reader is closed before the next command runs on that connection.
''' </summary>
Public Class utlSetupBox


    Dim dr1 As OleDb.OleDbDataReader
    Dim PrintDoc As New Printing.PrintDocument
    Dim i As Integer
    Dim OldBatchsPosition As String
    Dim NewBatchsPosition As String
    Dim pkSize As New Printing.PaperSize

    Dim itmCode As String
    Dim BatchNo As String
    Dim RecId As Integer
    Dim OldId As Integer
    Dim WsLinePerPage As Double
    ''' <summary>
    ''' Staging values for Setup_Box flag columns, each "Y" or "N" once set. Load fills them from
    ''' the row and cmdSave_Click fills them from the controls, and AddSetupBoxValues binds them.
    ''' </summary>
    Dim AllowNegSale As String
    Dim PurcGstManual As String
    Dim SaleGoldTounch As String
    Dim PurchGoldTounch As String
    Dim ChangeGoldWt As String
    Dim ChangeGoldRt As String
    Dim ChangeSilverWt As String
    Dim ChangeSilverRt As String
    Dim EnableBarCode As String
    ''' <summary>
    ''' Formula codes: 2 means the matching check box is unchecked and 1 means checked. Load treats
    ''' any value other than 2 as checked.
    ''' </summary>
    Dim SaleFormula As Integer
    Dim PurchaseFormula As Integer
    Dim ApplyGoldWastPurc As String
    Dim ApplyGoldWastSale As String

    Private Sub frmSetupBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PurcGstManual = ""

        ' The state list is bound before Setup_Box is read, so assigning cmbState.Text later can
        ' select the stored state among the loaded items.
        BindStates()
        ' Operators still see every setting, but with cmdSave disabled they cannot write any
        ' change.
        If UserStatus = "Operator" Then
            cmdSave.Enabled = False
        End If
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' OleDb placeholders are positional, so the names given to AddWithValue are ignored and
        ' only the order of the calls must match the order of the "?" marks.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM ParamFile WHERE Company_Code=? And Financial_Year=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrCmd.Parameters.AddWithValue("@Financial_Year", FinYear)
        CurrDr = CurrCmd.ExecuteReader
        ' When no counter row exists for this company and year, the text boxes keep their designer
        ' values.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ' ToString on a DBNull column yields an empty string, so null counters show as blank
            ' boxes.
            txtSaleBNo.Text = CurrDr("SALE_BILLNO").ToString
            txtBankRNo.Text = CurrDr("BANK_RECNO").ToString
            txtBankPNo.Text = CurrDr("BANK_PAYNO").ToString
            txtCashRNo.Text = CurrDr("CASH_RECNO").ToString
            txtCashPNo.Text = CurrDr("CASH_PAYNO").ToString
            txtJVNo.Text = CurrDr("JOURNALV_NO").ToString
            txtCrnAmtNo.Text = CurrDr("CREDITNOTE_A_NO").ToString
            txtDrnAmtNo.Text = CurrDr("DEBITNOTE_A_NO").ToString
            txtChqBNo.Text = CurrDr("CHQ_BOUNCENO").ToString
            txtPurRefNo.Text = CurrDr("PURCHASE_REFNO").ToString
            txtCrnStkNo.Text = CurrDr("CREDITNOTE_NO").ToString
            txtCrnStkNoExp.Text = CurrDr("CREDITNOTE_E_NO").ToString
            txtDrnStkNo.Text = CurrDr("DEBITNOTE_NO").ToString
            txtDrnStkNoExp.Text = CurrDr("DEBITNOTE_E_NO").ToString
            txtOpenStkNo.Text = CurrDr("OPENING_NO").ToString
            txtExcNo.Text = CurrDr("EXCHANGE_BNO").ToString
            txtPchlrefNo.Text = CurrDr("PCHALLAN_REFNO").ToString
            txtSaleChlNo.Text = CurrDr("SALE_CHALLANNO").ToString
            txtRetBNo.Text = CurrDr("RETAIL_BILLNO").ToString
            txtRetChlNo.Text = CurrDr("Retail_ChlNo").ToString
            txtManBNo.Text = CurrDr("Manual_Billno").ToString
            txtRSRNo.Text = CurrDr("RSR_no").ToString
            txtIncVNo.Text = CurrDr("IncomeInvNo").ToString
            txtSalePoNo.Text = CurrDr("SPO_No").ToString()
            txtPurchasePoNo.Text = CurrDr("PPO_No").ToString
            txtStkRec.Text = CurrDr("STR_NO").ToString()
            txtStkIss.Text = CurrDr("STI_NO").ToString()

        End If
        ' The reader is closed before a new command runs on the same shared connection.
        If Not CurrDr.IsClosed Then
            CurrDr.Close()
        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ' Each null column falls back to a default: "D:\Backup" for the path, "0" for the
            ' format numbers, "Y" for the touch and wastage flags, "N" for the other flags, 1 for
            ' the formulas and "465" for the port.
            cmbState.Text = IIf(Not IsDBNull(CurrDr("State")), CurrDr("State"), "")
            ' myState gets the stored state here as well, so other code sees it before any save.
            myState = IIf(Not IsDBNull(CurrDr("State")), CurrDr("State"), "")
            txtBackupPath.Text = IIf(Not IsDBNull(CurrDr("BACKUP_PATH")), CurrDr("BACKUP_PATH"), "D:\Backup")
            txtSaleFormatNo.Text = IIf(Not IsDBNull(CurrDr("BILL_FORMATNO")), CurrDr("BILL_FORMATNO"), "0")
            txtRetailFormatNo.Text = IIf(Not IsDBNull(CurrDr("Retail_Bill_FormatNo")), CurrDr("Retail_Bill_FormatNo"), "0")
            PurcGstManual = IIf(Not IsDBNull(CurrDr("PurcGSTManual")), CurrDr("PurcGSTManual"), "N")
            SaleGoldTounch = IIf(Not IsDBNull(CurrDr("ApplyTounchGoldSale")), CurrDr("ApplyTounchGoldSale"), "Y")
            PurchGoldTounch = IIf(Not IsDBNull(CurrDr("ApplyTounchGoldPurc")), CurrDr("ApplyTounchGoldPurc"), "Y")
            SaleFormula = IIf(Not IsDBNull(CurrDr("SaleFormula")), CurrDr("SaleFormula"), 1)
            PurchaseFormula = IIf(Not IsDBNull(CurrDr("PurchaseFormula")), CurrDr("PurchaseFormula"), 1)
            AllowNegSale = IIf(Not IsDBNull(CurrDr("AllowNegSale")), CurrDr("AllowNegSale"), "N")
            ChangeGoldWt = IIf(Not IsDBNull(CurrDr("ChangeGoldWt")), CurrDr("ChangeGoldWt"), "N")
            ChangeGoldRt = IIf(Not IsDBNull(CurrDr("ChangeGoldRate")), CurrDr("ChangeGoldRate"), "N")
            ChangeSilverWt = IIf(Not IsDBNull(CurrDr("ChangesilverWt")), CurrDr("ChangesilverWt"), "N")
            ChangeSilverRt = IIf(Not IsDBNull(CurrDr("ChangeSilverRt")), CurrDr("ChangeSilverRt"), "N")
            EnableBarCode = IIf(Not IsDBNull(CurrDr("EnableBarCode")), CurrDr("EnableBarCode"), "N")
            ApplyGoldWastPurc = IIf(Not IsDBNull(CurrDr("ApplyWastageGoldPur")), CurrDr("ApplyWastageGoldPur"), "Y")
            ApplyGoldWastSale = IIf(Not IsDBNull(CurrDr("ApplyWastageGoldSale")), CurrDr("ApplyWastageGoldSale"), "Y")

            ' These mail fields use ToString, so a null column shows as an empty box instead of a
            ' default.
            txtPOP.Text = CurrDr("pop").ToString
            txtSMTP.Text = CurrDr("smtp").ToString
            txtPassword.Text = CurrDr("MailPassword").ToString
            txtMailId.Text = CurrDr("YourID").ToString
            txtYourMailID.Text = CurrDr("YourMailID").ToString
            txtDisplayName.Text = CurrDr("DisplayName").ToString
            txtPort.Text = IIf(Not IsDBNull(CurrDr("Port")), CurrDr("Port"), "465")

        End If
        If Not CurrDr.IsClosed Then
            CurrDr.Close()
        End If
        ' When Setup_Box has no row, the flag fields stay Nothing, and Nothing = "Y" is False, so
        ' every flag box is left unchecked. SaleFormula stays 0, which is not 2, so chkSaleFormula
        ' ends up checked.
        If SaleGoldTounch = "Y" Then
            chkGoldTounchSale.Checked = True
        End If
        ' Setting Checked above raises CheckedChanged, which already shows GroupBox1. This line
        ' also covers a box that was checked at design time.
        If chkGoldTounchSale.Checked = True Then
            GroupBox1.Visible = True
        End If
        If ChangeGoldWt = "Y" Then
            rbtChangeGoldWTSale.Checked = True
        Else
            rbtChangeGoldWTSale.Checked = False
        End If

        If ChangeGoldRt = "Y" Then
            chkChangeGoldRTSale.Checked = True
        Else
            chkChangeGoldRTSale.Checked = False
        End If
        'Sale Formula
        If SaleFormula = 2 Then
            chkSaleFormula.Checked = False
        Else
            chkSaleFormula.Checked = True
        End If
        'Allow Neg Quantity
        If AllowNegSale = "Y" Then
            chkAllowNeg.Checked = True
        Else
            chkAllowNeg.Checked = False
        End If
        'Purchase GST Manual No GST
        If PurcGstManual = "Y" Then
            chkGSTManualPurchase.Checked = True
        Else
            chkGSTManualPurchase.Checked = False
        End If
        'Gold Tounch in Purchase
        If PurchGoldTounch = "Y" Then
            chkGoldTounchPurc.Checked = True
        Else
            chkGoldTounchPurc.Checked = False
        End If
        'Purchase Formula
        If PurchaseFormula = 2 Then
            chkPurcFormula.Checked = False
        Else
            chkPurcFormula.Checked = True
        End If
        'Apply Laga Wastage in Gold Purchase
        If ApplyGoldWastPurc = "Y" Then
            chkApplyWastageGoldPur.Checked = True
        Else
            chkApplyWastageGoldPur.Checked = False
        End If
        'Apply Laga Wastage in Gold Sale
        If ApplyGoldWastSale = "Y" Then
            chkApplyWastageGoldSale.Checked = True
        Else
            chkApplyWastageGoldSale.Checked = False
        End If
        'Enable Bar Code Option in sale
        If EnableBarCode = "Y" Then
            chkEnableBarCode.Checked = True
        Else
            chkEnableBarCode.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps GroupBox1, which holds the gold rate and weight change options, visible only while
    ''' gold touch for sale is checked. Assigning the same Checked value again does not raise the
    ''' event, so the handler does not recurse.
    ''' </summary>
    Private Sub chkGoldTounchSale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGoldTounchSale.CheckedChanged

        If chkGoldTounchSale.Checked = True Then
            chkGoldTounchSale.Checked = True
            GroupBox1.Visible = True
        ElseIf chkGoldTounchSale.Checked = False Then
            chkGoldTounchSale.Checked = False
            GroupBox1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Fills a DataSet table named "State_Name" with states in alphabetical order and binds
    ''' cmbState to its DefaultView, showing the State_Name column. The shared connection is opened
    ''' if needed and left open.
    ''' </summary>
    Private Sub BindStates()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet()


        da = New OleDb.OleDbDataAdapter("SELECT State_Name FROM State_Mas Order By State_Name", CurrConn)
        da.Fill(ds, "State_Name")


        cmbState.DataSource = ds.Tables("State_Name").DefaultView
        cmbState.DisplayMember = "State_Name"


    End Sub

    ''' <summary>
    ''' The folder chosen in FolderBrowserDialog1 goes into txtBackupPath and is saved later as
    ''' BACKUP_PATH.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        FolderBrowserDialog1.ShowDialog()
        txtBackupPath.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' The shared connection is left open when this form closes, for use by other code.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Turns the controls back into flag and formula values, then saves. ParamFile and Setup_Box
    ''' are written in one transaction, and Tax_Mas is written after the commit.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If chkGSTManualPurchase.Checked = True Then
            PurcGstManual = "Y"
        Else
            PurcGstManual = "N"
        End If
        If chkGoldTounchPurc.Checked = False Then
            PurchGoldTounch = "N"
        Else
            PurchGoldTounch = "Y"
        End If
        If chkGoldTounchSale.Checked = False Then
            SaleGoldTounch = "N"
        Else
            SaleGoldTounch = "Y"
        End If
        If chkPurcFormula.Checked = False Then
            PurchaseFormula = 2
        Else
            PurchaseFormula = 1
        End If
        If chkSaleFormula.Checked = False Then
            SaleFormula = 2
        Else
            SaleFormula = 1
        End If
        If chkAllowNeg.Checked = True Then
            AllowNegSale = "Y"
        Else
            AllowNegSale = "N"
        End If
        If chkChangeGoldRTSale.Checked = True Then
            ChangeGoldRt = "Y"
        Else
            ChangeGoldRt = "N"
        End If
        If rbtChangeGoldWTSale.Checked = True Then
            ChangeGoldWt = "Y"
        Else
            ChangeGoldWt = "N"
        End If
        If chkEnableBarCode.Checked = True Then
            EnableBarCode = "Y"
        Else
            EnableBarCode = "N"
        End If
        If chkApplyWastageGoldPur.Checked = True Then
            ApplyGoldWastPurc = "Y"
        Else
            ApplyGoldWastPurc = "N"
        End If
        If chkApplyWastageGoldSale.Checked = True Then
            ApplyGoldWastSale = "Y"
        Else
            ApplyGoldWastSale = "N"
        End If
        ' Rate and weight changes only apply with gold touch for sale. Example:
        ' rbtChangeGoldWTSale is checked but chkGoldTounchSale is not, so ChangeGoldWt is saved as
        ' "N".
        If chkGoldTounchSale.Checked = False Then
            ChangeGoldRt = "N"
            ChangeGoldWt = "N"
        End If

        ' The format numbers are upper-cased in the boxes before AddSetupBoxValues reads them, so
        ' the stored values and the display agree.
        txtSaleFormatNo.Text = UCase(txtSaleFormatNo.Text)
        txtRetailFormatNo.Text = UCase(txtRetailFormatNo.Text)
        myState = cmbState.Text
        ' The shared connection is closed and reopened from CurrString, so the transaction begins
        ' on a freshly opened connection.
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' CurrCmd still holds the Setup_Box query from Load. Giving it the connection and
        ' CurrTrans here makes each statement it runs below part of the transaction.
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        ' 27 placeholders: 25 counters followed by Company_Code and Financial_Year. The 27
        ' AddWithValue calls below follow this exact order, and all counters are bound as text
        ' from their boxes.
        CurrCmd.CommandText = "UPDATE ParamFile SET SALE_BILLNO=?,BANK_RECNO=?,BANK_PAYNO=?," & _
        "CASH_RECNO=?,CASH_PAYNO=?,JOURNALV_NO=?,CREDITNOTE_A_NO=?,DEBITNOTE_A_NO=?," & _
        "CHQ_BOUNCENO=?,PURCHASE_REFNO=?,CREDITNOTE_NO=?,DEBITNOTE_NO=?,OPENING_NO=?,EXCHANGE_BNO=?," & _
        "PCHALLAN_REFNO=?,SALE_CHALLANNO=?,RETAIL_BILLNO=?,Retail_ChlNo=?,SPO_No=?," & _
        "PPO_No=?,Manual_Billno=?,DEBITNOTE_E_NO=?,CREDITNOTE_E_NO=?,RSR_NO=?,IncomeInvNo=?  WHERE Company_Code=? And Financial_Year=? "
        ' Clear removes the Company_Code parameter left on CurrCmd by Load. Otherwise the
        ' positional bindings would shift.
        CurrCmd.Parameters.Clear()
        CurrCmd.Parameters.AddWithValue("@SALE_BILLNO", txtSaleBNo.Text)
        CurrCmd.Parameters.AddWithValue("@BANK_RECNO", txtBankRNo.Text)
        CurrCmd.Parameters.AddWithValue("@BANK_PAYNO", txtBankPNo.Text)
        CurrCmd.Parameters.AddWithValue("@CASH_RECNO", txtCashRNo.Text)
        CurrCmd.Parameters.AddWithValue("@CASH_PAYNO", txtCashPNo.Text)
        CurrCmd.Parameters.AddWithValue("@JOURNALV_NO", txtJVNo.Text)
        CurrCmd.Parameters.AddWithValue("@CREDITNOTE_A_NO", txtCrnAmtNo.Text)
        CurrCmd.Parameters.AddWithValue("@DEBITNOTE_A_NO", txtDrnAmtNo.Text)
        CurrCmd.Parameters.AddWithValue("@CHQ_BOUNCENO", txtChqBNo.Text)
        CurrCmd.Parameters.AddWithValue("@PURCHASE_REFNO", txtPurRefNo.Text)
        CurrCmd.Parameters.AddWithValue("@CREDITNOTE_NO", txtCrnStkNo.Text)
        CurrCmd.Parameters.AddWithValue("@DEBITNOTE_NO", txtDrnStkNo.Text)
        CurrCmd.Parameters.AddWithValue("@OPENING_NO", txtOpenStkNo.Text)
        CurrCmd.Parameters.AddWithValue("@EXCHANGE_BNO", txtExcNo.Text)
        CurrCmd.Parameters.AddWithValue("@PCHALLAN_REFNO", txtPchlrefNo.Text)
        CurrCmd.Parameters.AddWithValue("@SALE_CHALLANNO", txtSaleChlNo.Text)
        CurrCmd.Parameters.AddWithValue("@RETAIL_BILLNO", txtRetBNo.Text)
        CurrCmd.Parameters.AddWithValue("@Retail_ChlNo", txtRetChlNo.Text)
        CurrCmd.Parameters.AddWithValue("@SPO_No", txtSalePoNo.Text)
        CurrCmd.Parameters.AddWithValue("@PPO_No", txtPurchasePoNo.Text)
        CurrCmd.Parameters.AddWithValue("@Manual_Billno", txtManBNo.Text)
        CurrCmd.Parameters.AddWithValue("@DEBITNOTE_E_NO", txtDrnStkNoExp.Text)
        CurrCmd.Parameters.AddWithValue("@CREDITNOTE_E_NO", txtCrnStkNoExp.Text)
        CurrCmd.Parameters.AddWithValue("@RSR_NO", txtRSRNo.Text)
        CurrCmd.Parameters.AddWithValue("@IncomeInvNo", txtIncVNo.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrCmd.Parameters.AddWithValue("@Financial_Year", FinYear)
        CurrCmd.CommandType = CommandType.Text
        CurrCmd.ExecuteNonQuery()

        ' Reads Setup_Box for this company only to decide between UPDATE and INSERT.
        CurrCmd.CommandText = "SELECT * FROM Setup_Box WHERE Company_Code=?"
        CurrCmd.Parameters.Clear()
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrCmd.CommandType = CommandType.Text
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader

        ' If a row exists for CompCode it is updated in place, otherwise a new row is inserted.
        ' Both texts take the same 22 values from AddSetupBoxValues.
        If CurrDr.HasRows = True Then
            CurrCmd.CommandText = "UPDATE Setup_Box SET STATE=?,BACKUP_PATH=?,BILL_FORMATNO=?,Retail_Bill_FormatNo=?,pop=?,smtp=?,DisplayName=? ,YourID=?,MailPassword=?,YourMailID=?,Port=?,PurcGSTManual=?,ApplyTounchGoldSale=?,ApplyTounchGoldPurc=?,SaleFormula=?,PurchaseFormula=?,AllowNegSale=?,ChangeGoldRate=?,ChangeGoldWt=?,EnableBarCode=?,ApplyWastageGoldPur=? ,ApplyWastageGoldSale=? WHERE Company_Code=?"
            CurrCmd.Parameters.Clear()
            AddSetupBoxValues()
            ' Company_Code is bound last because its "?" sits in the WHERE clause, after the 22
            ' SET placeholders.
            CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)

        Else
            CurrCmd.CommandText = "INSERT INTO Setup_Box (STATE,BACKUP_PATH,BILL_FORMATNO,Retail_Bill_FormatNo,POP,SMTP,DisplayName,YourID,MailPassword,YourMailID,Port,PurcGSTManual,ApplyTounchGoldSale,ApplyTounchGoldPurc,SaleFormula,PurchaseFormula,AllowNegSale,ChangeGoldRate,ChangeGoldWt,EnableBarCode,ApplyWastageGoldPur,ApplyWastageGoldSale) VALUES (?,?,?,?,?,?,? ,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            CurrCmd.Parameters.Clear()
            AddSetupBoxValues()

        End If

        ' The reader opened by the existence check must be closed before the rebuilt UPDATE or
        ' INSERT runs on this connection.
        If Not CurrDr.IsClosed Then
            CurrDr.Close()
        End If

        CurrCmd.CommandType = CommandType.Text
        CurrCmd.ExecuteNonQuery()

        ' The ParamFile and Setup_Box writes become visible together at this commit.
        CurrTrans.Commit()
        CurrConn.Close()

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' A new command on the reopened connection, outside the committed transaction. With no
        ' WHERE clause, every Tax_Mas row receives the chosen state.
        CurrCmd = New OleDb.OleDbCommand("UPDATE Tax_Mas Set State=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@State", cmbState.Text)
        CurrCmd.ExecuteNonQuery()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Appends 22 parameters in the column order shared by the Setup_Box UPDATE and INSERT texts.
    ''' The caller must clear the parameters first and, for UPDATE, add Company_Code afterwards.
    ''' </summary>
    Private Sub AddSetupBoxValues()
        CurrCmd.Parameters.AddWithValue("@STATE", cmbState.Text)
        CurrCmd.Parameters.AddWithValue("@BACKUP_PATH", txtBackupPath.Text)
        CurrCmd.Parameters.AddWithValue("@BILL_FORMATNO", txtSaleFormatNo.Text)
        CurrCmd.Parameters.AddWithValue("@Retail_Bill_FormatNo", txtRetailFormatNo.Text)
        CurrCmd.Parameters.AddWithValue("@POP", txtPOP.Text)
        CurrCmd.Parameters.AddWithValue("@SMTP", txtSMTP.Text)
        CurrCmd.Parameters.AddWithValue("@DisplayName", txtDisplayName.Text)
        CurrCmd.Parameters.AddWithValue("@YourID", txtMailId.Text)
        CurrCmd.Parameters.AddWithValue("@MailPassword", txtPassword.Text)
        CurrCmd.Parameters.AddWithValue("@YourMailID", txtYourMailID.Text)
        ' Val reads the leading number in the text: "465" gives 465, "25x" gives 25 and "abc"
        ' gives 0.
        CurrCmd.Parameters.AddWithValue("@Port", Val(txtPort.Text))
        CurrCmd.Parameters.AddWithValue("@PurcGSTManual", PurcGstManual)
        CurrCmd.Parameters.AddWithValue("@ApplyTounchGoldSale", SaleGoldTounch)
        CurrCmd.Parameters.AddWithValue("@ApplyTounchGoldPurc", PurchGoldTounch)
        CurrCmd.Parameters.AddWithValue("@SaleFormula", SaleFormula)
        CurrCmd.Parameters.AddWithValue("@PurchaseFormula", PurchaseFormula)
        CurrCmd.Parameters.AddWithValue("@AllowNegSale", AllowNegSale)
        CurrCmd.Parameters.AddWithValue("@ChangeGoldRate", ChangeGoldRt)
        CurrCmd.Parameters.AddWithValue("@ChangeGoldWt", ChangeGoldWt)
        CurrCmd.Parameters.AddWithValue("@EnableBarCode", EnableBarCode)
        CurrCmd.Parameters.AddWithValue("@ApplyWastageGoldPur", ApplyGoldWastPurc)
        CurrCmd.Parameters.AddWithValue("@ApplyWastageGoldSale", ApplyGoldWastSale)
    End Sub

    ''' <summary>
    ''' Opens a fixed web page in the default browser through the shell.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://g.co/allowaccess")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://myaccount.google.com/lesssecureapps")
    End Sub


End Class
