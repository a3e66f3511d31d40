' Opens the application's working windows from the main window's menus and toolbar buttons. Most
' handlers first write shared selector values such as ProcedureName, ReportName, VchrType,
' FilterCode or the Get* flags, then create a new form. When ScreenResOK is True, the new form
' becomes an MDI child of this window; otherwise it opens as a separate top-level window. Several
' form classes serve more than one menu entry, and only the selector values written just before
' creation tell the uses apart. A few handlers instead call Show on a form name rather than on a
' new instance, and one handler closes every open window apart from this one and the company-year
' list.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class MainForm


    Private Sub mnuTodaysRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTodaysRate.Click
        ' A fresh instance is built on each click, so repeated clicks open several independent
        ' copies instead of bringing an existing window back.
        Dim frmTRate As New frmTodayRate()
        ' When ScreenResOK is False, MdiParent is left unset and the form becomes its own
        ' top-level window that can move outside this window's client area. Most handlers below
        ' repeat this same test before calling Show.
        If ScreenResOK Then
            frmTRate.MdiParent = Me
        End If
        ' Show is non-modal: it returns at once, and the form lives until the user closes it.
        frmTRate.Show()
    End Sub

    Private Sub mnuGoldPurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGoldPurity.Click
        Dim frmGPurity As New frmGoldPurity()
        If ScreenResOK Then
            frmGPurity.MdiParent = Me
        End If
        frmGPurity.Show()
    End Sub

    Private Sub mnuMixingMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMixingMas.Click
        ' Nothing shared is assigned before this form is created, so ProcedureName, ReportName and
        ' VchrType still hold whatever the last handler that ran wrote to them.
        Dim frmMix As New frmGoldMixing()
        If ScreenResOK Then
            frmMix.MdiParent = Me
        End If
        frmMix.Show()
    End Sub

    Private Sub mnuItemMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemMas.Click
        Dim frmItem As New masItem

        If ScreenResOK Then
            frmItem.MdiParent = Me
        End If
        frmItem.Show()
    End Sub


    Private Sub mnuChgData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChgData.Click
        ' Show is called on the form's name rather than on a New instance. No MdiParent is set
        ' here, and repeated clicks act on that one object instead of adding copies.
        utlCheckDatabase.Show()
    End Sub

    Private Sub mnuLedgerGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLedgerGroup.Click

        Dim frmGrp As New masGroup


        If ScreenResOK Then
            frmGrp.MdiParent = Me
        End If
        frmGrp.Show()

    End Sub


    Private Sub mnuSundryDebitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSundryDebitors.Click

        ' The three party menus open the same masParty class and differ only in this code:
        ' "PARTY_SD" here, "PARTY_SC" for creditors and "PARTY_O" for other ledgers. The value is
        ' shared rather than passed to the form, so it is written before the form exists, and a
        ' later click on any menu that writes ProcedureName replaces it.
        ProcedureName = "PARTY_SD"
        Dim frmSDebt As New masParty


        If ScreenResOK Then
            frmSDebt.MdiParent = Me
        End If
        frmSDebt.Show()

    End Sub

    Private Sub mnuSundryCreditors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSundryCreditors.Click

        ' Same masParty class as the debtors menu; only the "PARTY_SC" code written to
        ' ProcedureName differs.
        ProcedureName = "PARTY_SC"
        Dim frmSCredit As New masParty

        If ScreenResOK Then
            frmSCredit.MdiParent = Me
        End If
        frmSCredit.Show()
    End Sub

    Private Sub mnuOtherLedgers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOtherLedgers.Click

        ' Third use of masParty; "PARTY_O" is the only difference from the two handlers above.
        ProcedureName = "PARTY_O"
        Dim frmOtherP As New masParty


        If ScreenResOK Then
            frmOtherP.MdiParent = Me
        End If
        frmOtherP.Show()

    End Sub

    Private Sub mnuTradeType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTradeType.Click
        ' The tax form is opened with no shared values written, so the selector values keep
        ' whatever an earlier handler left in them.
        Dim frmTax As New masTaxes


        If ScreenResOK Then
            frmTax.MdiParent = Me
        End If
        frmTax.Show()

    End Sub

    Private Sub mnuSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSale.Click
        ' Sale invoices and sale challans share trnSaleBarcode; the ProcedureName text written
        ' first is what separates the two.
        ProcedureName = "SALE INVOICE"
        ' EnableBarCode is written only here. The sale-challan handler leaves it alone, so after a
        ' sale-invoice click it is still "N" when a challan form opens.
        EnableBarCode = "N"
        Dim frmSInvc As New trnSaleBarcode

        If ScreenResOK Then
            frmSInvc.MdiParent = Me
        End If
        frmSInvc.Show()
    End Sub

    Private Sub mnuPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchase.Click
        ' Purchase invoice and purchase challan both open trnPurchase; they differ only in the
        ' ProcedureName written first.
        ProcedureName = "PURCHASE INVOICE"
        Dim frmPInvc As New trnPurchase

        If ScreenResOK Then
            frmPInvc.MdiParent = Me
        End If
        frmPInvc.Show()
    End Sub

    Private Sub mnuSaleChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaleChallan.Click
        ' Same trnSaleBarcode class as mnuSale_Click, but EnableBarCode is not written, so it
        ' keeps its last value.
        ProcedureName = "SALE CHALLAN"
        Dim frmSChln As New trnSaleBarcode


        If ScreenResOK Then
            frmSChln.MdiParent = Me
        End If
        frmSChln.Show()

    End Sub

    Private Sub mnuPurchaseChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchaseChallan.Click
        ' Challan counterpart of mnuPurchase_Click, using the same trnPurchase class.
        ProcedureName = "PURCHASE CHALLAN"
        Dim frmPChln As New trnPurchase

        If ScreenResOK Then
            frmPChln.MdiParent = Me
        End If
        frmPChln.Show()

    End Sub

    Private Sub mnuLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLedger.Click
        ' Both ReportName and ReportType receive "LEDGER" before the party-ledger report form is
        ' created.
        ReportName = "LEDGER"
        ReportType = "LEDGER"
        Dim frmPt As New RptPartyLedger


        If ScreenResOK Then
            frmPt.MdiParent = Me
        End If
        frmPt.Show()

    End Sub

    Private Sub mnuCR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCR.Click
        ' Cash received and cash payment share trnCashVoucher; VchrType carries the direction. It
        ' is "CASH RECEIVED" here and "CASH PAYMENT" in mnuCP_Click.
        VchrType = "CASH RECEIVED"

        Dim frmCV As New trnCashVoucher

        If ScreenResOK Then
            frmCV.MdiParent = Me
        End If
        frmCV.Show()
    End Sub

    Private Sub mnuCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCP.Click

        ' Payment variant of the same trnCashVoucher class opened by mnuCR_Click.
        VchrType = "CASH PAYMENT"

        Dim frmCV As New trnCashVoucher


        If ScreenResOK Then
            frmCV.MdiParent = Me
        End If
        frmCV.Show()
    End Sub


    Private Sub mnuServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServices.Click
        ' ProcedureName is set to "SERVICES" for the service master. The services bill handler
        ' below writes nothing, so its form sees whatever value was left last.
        ProcedureName = "SERVICES"
        Dim frmService As New masServices

        If ScreenResOK Then
            frmService.MdiParent = Me
        End If
        frmService.Show()

    End Sub

    Private Sub mnuServicesBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServicesBill.Click

        Dim frmServBill As New trnServices

        If ScreenResOK Then
            frmServBill.MdiParent = Me
        End If
        frmServBill.Show()
    End Sub

    Private Sub mnuOpeninStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpeninStock.Click
        ' Opening stock reuses the "PURCHASE INVOICE" code that mnuPurchase_Click writes, although
        ' it opens a different form class, trnOpeningStock.
        ProcedureName = "PURCHASE INVOICE"
        Dim frmOsBill As New trnOpeningStock

        If ScreenResOK Then
            frmOsBill.MdiParent = Me
        End If
        frmOsBill.Show()
    End Sub

    Private Sub mnuOldJewellaryPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOldJewellaryPurchase.Click
        Dim frmOjp As New trnOldJewPurchase

        If ScreenResOK Then
            frmOjp.MdiParent = Me
        End If
        frmOjp.Show()
    End Sub

    Private Sub mnuItemLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmItmLedger As New rptItemLedger

        If ScreenResOK Then
            frmItmLedger.MdiParent = Me
        End If
        frmItmLedger.Show()

    End Sub

    Private Sub btnCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculator.Click
        ' Starts the system calculator as a separate process; the Process object returned is
        ' discarded, so the program neither waits for nor tracks it.
        Diagnostics.Process.Start("calc.exe")
    End Sub

    Private Sub btnWSSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWSSale.Click
        ' The toolbar button runs the menu handler itself, so it opens trnSaleBarcode with the
        ' same ProcedureName and EnableBarCode settings as the menu item.
        Call mnuSale_Click(sender, e)
    End Sub

    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        ' Toolbar shortcut that runs mnuPurchase_Click unchanged.
        Call mnuPurchase_Click(sender, e)
    End Sub

    Private Sub mnuMetalPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMetalPayment.Click
        Dim frmMT As New trnMetalTfr

        If ScreenResOK Then
            frmMT.MdiParent = Me
        End If
        frmMT.Show()
    End Sub

    Private Sub mnuInvSaleReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuBillToBillSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBillToBillSale.Click

        ' The grid-report handlers all open rptGridReports and differ only in the ReportName and
        ' VchrType pair written first. For example, "SALE REPORT" with "SALE INVOICE" here, and
        ' "PURCHASE REPORT" with "PURCHASE INVOICE" below.
        ReportName = "SALE REPORT"
        VchrType = "SALE INVOICE"
        Dim frmsbill As New rptGridReports

        If ScreenResOK Then
            frmsbill.MdiParent = Me
        End If
        frmsbill.Show()
    End Sub

    Private Sub mnuBillToBillPurc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBillToBillPurc.Click
        ReportName = "PURCHASE REPORT"
        VchrType = "PURCHASE INVOICE"
        Dim frmpbill As New rptGridReports

        If ScreenResOK Then
            frmpbill.MdiParent = Me
        End If
        frmpbill.Show()
    End Sub

    Private Sub mnuSlC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSlC.Click
        ' Challan list: ReportName "SALE CHL REPORT" is paired with VchrType "SALE CHALLAN" for
        ' the same rptGridReports class.
        ReportName = "SALE CHL REPORT"
        VchrType = "SALE CHALLAN"
        Dim frmschln As New rptGridReports

        If ScreenResOK Then
            frmschln.MdiParent = Me
        End If
        frmschln.Show()
    End Sub

    Private Sub mnuPChl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPChl.Click
        ' Purchase-challan list, the fourth ReportName and VchrType pair for rptGridReports.
        ReportName = "PURCHASE CHL REPORT"
        VchrType = "PURCHASE CHALLAN"
        Dim frmpchln As New rptGridReports

        If ScreenResOK Then
            frmpchln.MdiParent = Me
        End If
        frmpchln.Show()
    End Sub

    Private Sub CreditSaleReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditSaleReportToolStripMenuItem.Click
        ' "CREDITSL REPORT" is also written by mnuCrSaleChl_Click. There it is paired with "SALE
        ' CHALLAN" instead of "SALE INVOICE", so VchrType alone separates credit invoices from
        ' credit challans.
        ReportName = "CREDITSL REPORT"
        VchrType = "SALE INVOICE"
        Dim frmCrdSale As New rptGridReports

        If ScreenResOK Then
            frmCrdSale.MdiParent = Me
        End If
        frmCrdSale.Show()
    End Sub

    Private Sub CreditPurchaseReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditPurchaseReportToolStripMenuItem.Click
        ' "CREDITPU REPORT" is shared with mnuPurcCrChls_Click; VchrType "PURCHASE INVOICE" versus
        ' "PURCHASE CHALLAN" is the only difference.
        ReportName = "CREDITPU REPORT"
        VchrType = "PURCHASE INVOICE"
        Dim frmCrdPurc As New rptGridReports

        If ScreenResOK Then
            frmCrdPurc.MdiParent = Me
        End If
        frmCrdPurc.Show()
    End Sub

    Private Sub mnuCrSaleChl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCrSaleChl.Click
        ' Same report code as CreditSaleReportToolStripMenuItem_Click, with the challan voucher
        ' type.
        ReportName = "CREDITSL REPORT"
        VchrType = "SALE CHALLAN"
        Dim frmCrdsc As New rptGridReports

        If ScreenResOK Then
            frmCrdsc.MdiParent = Me
        End If
        frmCrdsc.Show()
    End Sub

    Private Sub mnuPurcCrChls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurcCrChls.Click
        ' Same report code as CreditPurchaseReportToolStripMenuItem_Click, with the challan
        ' voucher type.
        ReportName = "CREDITPU REPORT"
        VchrType = "PURCHASE CHALLAN"
        Dim frmCrdPc As New rptGridReports


        If ScreenResOK Then
            frmCrdPc.MdiParent = Me
        End If
        frmCrdPc.Show()
    End Sub


    Private Sub mnuLedgerTrialBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLedgerTrialBalance.Click
        ' The trial-balance handlers write different ReportName codes ("LTRIALDETAIL",
        ' "LTRIALSUMMARY", "GTRIALDETAIL", "GTRIALSUMMARY") and then call Show on the same
        ' frmTrial name. No new instance is made and no MdiParent is set.
        ReportName = "LTRIALDETAIL"

        frmTrial.Show()
    End Sub

    Private Sub mnuLedgerTrialSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReportName = "LTRIALSUMMARY"

        frmTrial.Show()
    End Sub

    Private Sub mnuGroupTrialBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGroupTrialBalance.Click
        ' Group-level detail variant sharing frmTrial with the ledger trial balance above.
        ReportName = "GTRIALDETAIL"

        frmTrial.Show()
    End Sub

    Private Sub mnuGroupTrialSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReportName = "GTRIALSUMMARY"

        frmTrial.Show()
    End Sub


    Private Sub mnuTradingAc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTradingAc.Click
        ' Trading account, profit and loss, and balance sheet all open rptGPCalc. The ReportName
        ' codes "TRADING", "PNL" and "BALSHEET" are what distinguish them.
        ReportName = "TRADING"

        Dim frmTac As New rptGPCalc


        If ScreenResOK Then
            frmTac.MdiParent = Me
        End If
        frmTac.Show()
    End Sub

    Private Sub mnuPNL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPNL.Click
        ' The "PNL" code selects the profit-and-loss use of rptGPCalc.
        ReportName = "PNL"

        Dim frmPNL As New rptGPCalc

        If ScreenResOK Then
            frmPNL.MdiParent = Me
        End If
        frmPNL.Show()
    End Sub

    Private Sub mnuBalSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBalSheet.Click
        ' The "BALSHEET" code selects the balance-sheet use of rptGPCalc.
        ReportName = "BALSHEET"

        Dim frmBSheet As New rptGPCalc

        If ScreenResOK Then
            frmBSheet.MdiParent = Me
        End If
        frmBSheet.Show()
    End Sub


    Private Sub mnuSaleAna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaleAna.Click
        ' SaleCrn runs to completion before ReportName is written and the viewer is created. If it
        ' throws, the exception leaves this handler, and neither ReportName nor the viewer is
        ' touched.
        SaleCrn()
        ReportName = "SALECRN"
        Dim frmSlCrn As New rptViewer


        If ScreenResOK Then
            frmSlCrn.MdiParent = Me
        End If
        frmSlCrn.Show()

    End Sub

    Private Sub mnuPurcAna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurcAna.Click
        ' Same order as mnuSaleAna_Click: PurcDrn runs first, then "PURCCRN" is written and a new
        ' rptViewer is opened.
        PurcDrn()
        ReportName = "PURCCRN"
        Dim frmPrDrn As New rptViewer


        If ScreenResOK Then
            frmPrDrn.MdiParent = Me
        End If
        frmPrDrn.Show()
    End Sub

    Private Sub mnuSaleAbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaleAbc.Click
        ReportName = "ABCSALE ANALYSIS"
        ' FilterCode is "005" for the sale ABC analysis and "006" for the purchase one. The item
        ' ABC and XYZ handlers do not write it, so they inherit whichever of these was set last.
        FilterCode = "005"
        VchrType = "SALE INVOICE"
        ' The four Get* flags are rewritten on each click because they are shared. Here only the
        ' party choice is "Y", and company, item and salesman are all "N".
        GetParty = "Y"
        GetCompany = "N"
        GetItem = "N"
        GetSalesMan = "N"

        ' frmGetDates is the common entry form for the ABC and XYZ analyses; the ReportName
        ' written above ("ABCSALE ANALYSIS") is what differs between them.
        Dim frmSalesAbc As New frmGetDates

        If ScreenResOK Then
            frmSalesAbc.MdiParent = Me
        End If
        frmSalesAbc.Show()
    End Sub

    Private Sub mnuPurcAbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurcAbc.Click
        ' Purchase counterpart of mnuSaleAbc_Click, differing in ReportName, FilterCode and
        ' VchrType.
        ReportName = "ABCPURCHASE ANALYSIS"
        FilterCode = "006"
        VchrType = "PURCHASE INVOICE"
        GetParty = "Y"
        GetCompany = "N"
        GetItem = "N"
        GetSalesMan = "N"

        Dim frmPrAbc As New frmGetDates


        If ScreenResOK Then
            frmPrAbc.MdiParent = Me
        End If
        frmPrAbc.Show()
    End Sub

    Private Sub mnuCompanySetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCompanySetup.Click
        Dim frmCsetup As New utlCompanySetup

        If ScreenResOK Then
            frmCsetup.MdiParent = Me
        End If
        frmCsetup.Show()
    End Sub


    Private Sub mnuEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmail.Click
        Dim frmEm As New frmEmail


        If ScreenResOK Then
            frmEm.MdiParent = Me
        End If
        frmEm.Show()
    End Sub

    Private Sub mnuCloseAllForms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseAllForms.Click
        Dim myForm As Form = Nothing
        ' The loop runs from the highest index down to 0 because each Close removes a form from
        ' OpenForms. Counting upward would shift the remaining forms to lower indexes, and every
        ' other form would be skipped.
        For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            myForm = My.Application.OpenForms.Item(i)
            ' Keeps this window and any other MainForm instance open, and the hidden company list:
            ' it is the application's main form, whose closing would end the program. Everything
            ' else in OpenForms is closed, including windows that were never made MDI children.
            If (Not myForm Is Me) AndAlso _
               (Not TypeOf myForm Is MainForm) AndAlso _
               (Not TypeOf myForm Is frmGetCompanyYear) Then
                ' Close raises the form's FormClosing and FormClosed events before Dispose frees
                ' its window handle and resources.
                myForm.Close()

                ''\\ Cleanup
                myForm.Dispose()
                ' Clearing the variable affects only this loop's local reference, not the
                ' collection.
                myForm = Nothing
            End If
        Next

    End Sub

    Private Sub mnuChangeFirmYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeFirmYear.Click

        ' Shown through its name, like utlCheckDatabase, so it is never made an MDI child here.
        hotChangeFirmYear.Show()

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Dim frmHelp As New utlHelpTopics

        If ScreenResOK Then
            frmHelp.MdiParent = Me
        End If
        frmHelp.Show()

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        AboutBox.Show()

    End Sub

    Private Sub mnuBackRest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackRest.Click
        Dim frmBackup As New frmBackupRestore

        If ScreenResOK Then
            frmBackup.MdiParent = Me
        End If
        frmBackup.Show()

    End Sub

    Private Sub btnOnlineSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnlineSupport.Click
        Try
            ' The executable is looked for only in the folder this program started from, built by
            ' plain string joining with a backslash.
            Process.Start(Application.StartupPath & "\AnyDesk.exe")
        Catch ex As Exception
            ' Any exception from Process.Start, such as a missing file or a refused launch, ends
            ' in the same message, and the handler returns normally.
            MsgBox("This Feature is not available.")
        End Try

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim frmHelp As New utlHelpTopics

        If ScreenResOK Then
            frmHelp.MdiParent = Me
        End If
        frmHelp.Show()

    End Sub

    Private Sub mnuTelephoneDiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTelephoneDiary.Click
        ' "TELD" is written to ProcedureName before the directory form is created.
        ProcedureName = "TELD"
        Dim frmDir As New frmDirecotry

        If ScreenResOK Then
            frmDir.MdiParent = Me
        End If
        frmDir.Show()


    End Sub

    Private Sub mnuSQLBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSQLBuilder.Click
        Dim frmSQl As New utlSQLBuilder

        If ScreenResOK Then
            frmSQl.MdiParent = Me
        End If
        frmSQl.Show()
    End Sub


    Private Sub mnuQR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQR.Click
        ' Cheque received and cheque payment share trnBankVoucher, with VchrType "CHEQUE RECEIVED"
        ' or "CHEQUE PAYMENT" as the only difference.
        VchrType = "CHEQUE RECEIVED"

        Dim frmBV As New trnBankVoucher

        If ScreenResOK Then
            frmBV.MdiParent = Me
        End If
        frmBV.Show()
    End Sub

    Private Sub mnuQP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQP.Click
        ' Payment variant of the bank voucher form opened by mnuQR_Click.
        VchrType = "CHEQUE PAYMENT"

        Dim frmBV As New trnBankVoucher

        If ScreenResOK Then
            frmBV.MdiParent = Me
        End If
        frmBV.Show()

    End Sub

    Private Sub btnSaleList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaleList.Click
        ' Toolbar copy of mnuBillToBillSale_Click: the same ReportName and VchrType pair, and the
        ' same rptGridReports class.
        ReportName = "SALE REPORT"
        VchrType = "SALE INVOICE"
        Dim frmsbill As New rptGridReports


        If ScreenResOK Then
            frmsbill.MdiParent = Me
        End If
        frmsbill.Show()

    End Sub

    Private Sub btnPurchaseList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseList.Click
        ' Toolbar copy of mnuBillToBillPurc_Click.
        ReportName = "PURCHASE REPORT"
        VchrType = "PURCHASE INVOICE"
        Dim frmpbill As New rptGridReports


        If ScreenResOK Then
            frmpbill.MdiParent = Me
        End If
        frmpbill.Show()
    End Sub

    Private Sub mnuAbcItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbcItem.Click
        ' The item ABC and XYZ reports write "ITMABC ANALYSIS" or "ITMXYZ ANALYSIS" and VchrType
        ' "SALE INVOICE", but not FilterCode, so it stays at "005", "006" or any earlier value.
        ReportName = "ITMABC ANALYSIS"
        VchrType = "SALE INVOICE"
        GetParty = "Y"
        GetCompany = "N"
        GetItem = "N"
        GetSalesMan = "N"

        Dim frmitemAbc As New frmGetDates


        If ScreenResOK Then
            frmitemAbc.MdiParent = Me
        End If
        frmitemAbc.Show()
    End Sub

    Private Sub mnuXYZItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXYZItem.Click
        ' Identical to mnuAbcItem_Click except for the ReportName text.
        ReportName = "ITMXYZ ANALYSIS"
        VchrType = "SALE INVOICE"
        GetParty = "Y"
        GetCompany = "N"
        GetItem = "N"
        GetSalesMan = "N"

        Dim frmitemAbc As New frmGetDates


        If ScreenResOK Then
            frmitemAbc.MdiParent = Me
        End If
        frmitemAbc.Show()
    End Sub

    Private Sub mnuInvAuditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInvAuditor.Click
        Dim frmInvAud As New utlInventoryAuditor

        If ScreenResOK Then
            frmInvAud.MdiParent = Me
        End If
        frmInvAud.Show()
    End Sub

    Private Sub mnuFinAuditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFinAuditor.Click
        Dim frmFinAud As New utlFinancialAuditor

        If ScreenResOK Then
            frmFinAud.MdiParent = Me
        End If
        frmFinAud.Show()
    End Sub

    Private Sub mnuILedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuILedger.Click
        Dim frmItmLedger As New rptItemLedger

        If ScreenResOK Then
            frmItmLedger.MdiParent = Me
        End If
        frmItmLedger.Show()
    End Sub

    Private Sub mnuAccountOpening_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccountOpening.Click
        ' "OPEN AC" is written both here, before trnGirviRecd, and in mnuLoanAccount_Click, before
        ' trnLoanAcc; the form class differs and the code does not.
        ProcedureName = "OPEN AC"
        Dim frmGirvi As New trnGirviRecd

        If ScreenResOK Then
            frmGirvi.MdiParent = Me
        End If
        frmGirvi.Show()
    End Sub

    Private Sub mnuGriviTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGriviTransfer.Click
        ' "GIRVI TFR" is written before the transfer form, a class different from the
        ' account-opening one above.
        ProcedureName = "GIRVI TFR"
        Dim frmGirvi As New trnGirviTfr

        If ScreenResOK Then
            frmGirvi.MdiParent = Me
        End If
        frmGirvi.Show()
    End Sub

    Private Sub mnuInterestCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInterestCalculation.Click
        Dim frmICalc As New frmInttCalculatorGirvi

        If ScreenResOK Then
            frmICalc.MdiParent = Me
        End If
        frmICalc.Show()
    End Sub

    Private Sub mnuStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStock.Click

        Dim frmstock As New rptStockAsOnDate

        If ScreenResOK Then
            frmstock.MdiParent = Me
        End If
        frmstock.Show()


    End Sub

    Private Sub mnuJV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJV.Click

        ' The journal voucher form is opened after VchrType is set to "JOURNAL VOUCHER".
        VchrType = "JOURNAL VOUCHER"
        Dim frmJV As New trnJournalVoucher

        If ScreenResOK Then
            frmJV.MdiParent = Me
        End If
        frmJV.Show()

    End Sub

    Private Sub mnuLoanAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoanAccount.Click
        ' Same "OPEN AC" code as mnuAccountOpening_Click, used here with the loan account form.
        ProcedureName = "OPEN AC"
        Dim frmLoan As New trnLoanAcc

        If ScreenResOK Then
            frmLoan.MdiParent = Me
        End If
        frmLoan.Show()
    End Sub

    Private Sub mnuLoanCust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoanCust.Click
        Dim frmLcust As New rptLoanedCustomers

        If ScreenResOK Then
            frmLcust.MdiParent = Me
        End If
        frmLcust.Show()

    End Sub


    Private Sub mnuCityMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCityMaster.Click
        ProcedureName = "CITY"
        ' City and state masters share masTwo; ProcedureName "CITY" or "STATE" is the only thing
        ' that differs.
        Dim frmCity As New masTwo

        If ScreenResOK Then
            frmCity.MdiParent = Me
        End If
        frmCity.Show()
    End Sub

    Private Sub mnuStateMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStateMaster.Click
        ' State variant of masTwo.
        ProcedureName = "STATE"
        Dim frmState As New masTwo

        If ScreenResOK Then
            frmState.MdiParent = Me
        End If
        frmState.Show()
    End Sub
    Private Sub mnuKachhiPurchaseRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKachhiPurchaseRep.Click
        ReportName = "KACHHI PURCHASE"
        VchrType = "KACHHI PURCHASE"
        ' BillLedger is cleared only by the purchase report. mnuKachhiSaleRep_Click leaves it
        ' untouched, so the sale report sees whatever value it last held.
        BillLedger = False
        Dim frmkPurchaseReports As New rptKachhiReports


        If ScreenResOK Then
            frmkPurchaseReports.MdiParent = Me
        End If
        frmkPurchaseReports.Show()
    End Sub

    Private Sub mnuKachhiSaleRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKachhiSaleRep.Click
        ReportName = "KACHHI SALE"
        ' ReportName and VchrType are both "KACHHI SALE"; rptKachhiReports serves both the sale
        ' and purchase reports.
        VchrType = "KACHHI SALE"
        Dim frmkSaleReports As New rptKachhiReports


        If ScreenResOK Then
            frmkSaleReports.MdiParent = Me
        End If
        frmkSaleReports.Show()
    End Sub

    Private Sub mnuWsSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWsSale.Click
        ' ReportName is written here even though the form is a transaction entry form, trnSaleWS,
        ' and not a report viewer.
        ReportName = "SALE WS"
        VchrType = "SALE INVOICE"
        Dim frmSWS As New trnSaleWS

        If ScreenResOK Then
            frmSWS.MdiParent = Me
        End If
        frmSWS.Show()

    End Sub

    Private Sub mnuWsPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWsPurchase.Click
        ' Purchase counterpart of mnuWsSale_Click using trnPurchaseWS.
        ReportName = "PURCHASE WS"
        VchrType = "PURCHASE INVOICE"
        Dim frmPWS As New trnPurchaseWS


        If ScreenResOK Then
            frmPWS.MdiParent = Me
        End If
        frmPWS.Show()

    End Sub

    Private Sub UpdateFranchiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateFranchiseToolStripMenuItem.Click
        ' Shown through its name, without MdiParent.
        frmFranchise.Show()

    End Sub

    Private Sub mnuPartysLedgerKachhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPartysLedgerKachhi.Click
        Dim frmpl As New rptKPLedger


        If ScreenResOK Then
            frmpl.MdiParent = Me
        End If
        frmpl.Show()

    End Sub

    Private Sub mnuProfitFineSilverWise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProfitFineSilverWise.Click
        Dim frmP As New rptProfitFineSilverWise


        If ScreenResOK Then
            frmP.MdiParent = Me
        End If
        frmP.Show()
    End Sub

    Private Sub mnuCreateProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateProcess.Click
        Dim frmcreate As New trnCreateJob

        If ScreenResOK Then
            frmcreate.MdiParent = Me
        End If
        frmcreate.Show()
    End Sub

    Private Sub mnuMfgrIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMfgrIssue.Click
        Dim frmmfgr As New trnIssueMfgr

        If ScreenResOK Then
            frmmfgr.MdiParent = Me
        End If
        frmmfgr.Show()

    End Sub

    Private Sub mnureceiveMfgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureceiveMfgr.Click
        Dim frmmfgr As New trnRecvMfgr

        If ScreenResOK Then
            frmmfgr.MdiParent = Me
        End If
        frmmfgr.Show()
    End Sub

    Private Sub mnuCustomerWiseSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomerWiseSale.Click
        Dim frmscus As New rptSaleSearchWithPhoneNo


        If ScreenResOK Then
            frmscus.MdiParent = Me
        End If
        frmscus.Show()
    End Sub

    Private Sub mnuMetalCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMetalCategory.Click
        ' Metal categories and item categories both use masOne, separated only by the
        ' ProcedureName text. "ITEM_CATEGPRY" below is written exactly as it appears.
        ProcedureName = "METAL"
        Dim frmMetal As New masOne

        If ScreenResOK Then
            frmMetal.MdiParent = Me
        End If
        frmMetal.Show()
    End Sub

    Private Sub mnuItemCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemCategory.Click
        ' Second use of masOne, with its own ProcedureName code.
        ProcedureName = "ITEM_CATEGPRY"
        Dim frmICateg As New masOne

        If ScreenResOK Then
            frmICateg.MdiParent = Me
        End If
        frmICateg.Show()
    End Sub

    Private Sub mnuSaleV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaleV.Click
        ' Sale voucher, purchase voucher, credit note and debit note all open trnVouchers. One of
        ' the four ProcedureName texts is written just before creation.
        ProcedureName = "SALE VOUCHER"
        Dim frmSV As New trnVouchers

        If ScreenResOK Then
            frmSV.MdiParent = Me
        End If
        frmSV.Show()
    End Sub

    Private Sub mnuPurchaseV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchaseV.Click
        ' Purchase variant of trnVouchers.
        ProcedureName = "PURCHASE VOUCHER"
        Dim frmCV As New trnVouchers

        If ScreenResOK Then
            frmCV.MdiParent = Me
        End If
        frmCV.Show()
    End Sub

    Private Sub mnuCrnV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCrnV.Click
        ' Credit-note variant of trnVouchers.
        ProcedureName = "CREDIT NOTE"
        Dim frmCrnV As New trnVouchers

        If ScreenResOK Then
            frmCrnV.MdiParent = Me
        End If
        frmCrnV.Show()
    End Sub

    Private Sub mnuDrnV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrnV.Click
        ' Debit-note variant of trnVouchers.
        ProcedureName = "DEBIT NOTE"
        Dim frmDrnV As New trnVouchers

        If ScreenResOK Then
            frmDrnV.MdiParent = Me
        End If
        frmDrnV.Show()
    End Sub

    Private Sub mnuUpdateCashDeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateCashDeno.Click
        ' ProcedureName is set to "CASH DENOMINATIONS" before trnCasshDeno is created.
        ProcedureName = "CASH DENOMINATIONS"
        Dim frmC As New trnCasshDeno

        If ScreenResOK Then
            frmC.MdiParent = Me
        End If
        frmC.Show()
    End Sub

    Private Sub mnuRetCust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRetCust.Click
        Dim frmC As New masCustomer


        If ScreenResOK Then
            frmC.MdiParent = Me
        End If
        frmC.Show()
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        ' Income and expenses share trnSaleIncomeExps. Income pairs "INCOME" with "SALE INVOICE",
        ' and expenses pairs "EXPENSES" with "PURCHASE INVOICE".
        ProcedureName = "INCOME"
        VchrType = "SALE INVOICE"
        Dim frmC As New trnSaleIncomeExps


        If ScreenResOK Then
            frmC.MdiParent = Me
        End If
        frmC.Show()
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        ' Expense variant of trnSaleIncomeExps.
        ProcedureName = "EXPENSES"
        VchrType = "PURCHASE INVOICE"
        Dim frmC As New trnSaleIncomeExps


        If ScreenResOK Then
            frmC.MdiParent = Me
        End If
        frmC.Show()
    End Sub

    Private Sub mnuBooksPrinting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBooksPrinting.Click
        ' ReportName is set to "AnnexPrint" before the printing form is created.
        ReportName = "AnnexPrint"
        Dim frmBp As New frmGroupLedgerPrinting
        ' Unlike most handlers, there is no ScreenResOK check here, so this form always opens as a
        ' top-level window.
        frmBp.Show()
    End Sub

    Private Sub mnuSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetup.Click
        ' Shown through its name, so one object is reused across clicks.
        utlSetupBox.Show()
    End Sub

    Private Sub mnuBillList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBillList.Click
        ' Shown through its name, without MdiParent.
        frmPartyBillSumms.Show()
    End Sub

    Private Sub SoftwareLockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareLockToolStripMenuItem.Click
        ' Shown through its name, without MdiParent.
        frmSoftLock.Show()

    End Sub

    Private Sub mnuRemoveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveData.Click
        ' Shown through its name, without MdiParent.
        frmRemoveData.Show()

    End Sub

    ''' <summary>
    ''' The Handles clause binds this method to mnuSampleIssue, whatever the method is called.
    ''' Sample issue and receive share trnSampleIssue, separated by VchrType.
    ''' </summary>
    Private Sub IssueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSampleIssue.Click
        VchrType = "SAMPLE ISSUE"
        Dim frmSI As New trnSampleIssue


        If ScreenResOK Then
            frmSI.MdiParent = Me
        End If
        frmSI.Show()
    End Sub


    Private Sub mnuSampleReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSampleReceive.Click
        ' "SAMPLE RECEIVE" is the only difference from the issue handler above.
        VchrType = "SAMPLE RECEIVE"
        Dim frmSR As New trnSampleIssue


        If ScreenResOK Then
            frmSR.MdiParent = Me
        End If
        frmSR.Show()
    End Sub
    Private Sub mnuDepriciationV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDepriciationV.Click
        ' The depreciation voucher form gets no VchrType, so the shared value from the last
        ' handler is still in place.
        Dim frmDep As New trnDepVchr

        If ScreenResOK Then
            frmDep.MdiParent = Me
        End If
        frmDep.Show()

    End Sub

    Private Sub mnuSampleLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSampleLedger.Click
        ' Shown through its name, without MdiParent.
        frmSampleLedger.Show()

    End Sub

    Private Sub mnuLedgerWithItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLedgerWithItems.Click
        Dim frmLWI As New rptLWI

        If ScreenResOK Then
            frmLWI.MdiParent = Me
        End If
        frmLWI.Show()
    End Sub

    Private Sub mnuApprovalReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApprovalReports.Click
        Dim frmSMP As New rptSampleReports

        If ScreenResOK Then
            frmSMP.MdiParent = Me
        End If
        frmSMP.Show()
    End Sub

    Private Sub mnuTradingAcNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTradingAcNew.Click
        ' The grouped P&L, profit and loss, and balance sheet forms opened from here write no
        ' ReportName before creation, unlike the rptGPCalc handlers above.
        Dim frmSMP As New rptGroupedPnL

        If ScreenResOK Then
            frmSMP.MdiParent = Me
        End If
        frmSMP.Show()

    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        ' Opened the same way as mnuTradingAcNew_Click, with no shared values written.
        Dim frmSMP As New rptProfitNLoss

        If ScreenResOK Then
            frmSMP.MdiParent = Me
        End If
        frmSMP.Show()
    End Sub

    Private Sub mnuBalanceSheetNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBalanceSheetNEW.Click
        ' Opened with no shared values written, like the two handlers above.
        Dim frmSMP As New rptBalanceSheet

        If ScreenResOK Then
            frmSMP.MdiParent = Me
        End If
        frmSMP.Show()
    End Sub

    Private Sub mnuSBMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSBMessage.Click
        ' Call adds nothing here; this runs Show on the form name, as in the other name-based
        ' handlers.
        Call frmSaleMessage.Show()

    End Sub

    Private Sub mnuBankDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBankDetail.Click
        ' Call adds nothing here; this runs Show on the form name, as in the other name-based
        ' handlers.
        Call frmBankDetail.Show()

    End Sub
End Class
