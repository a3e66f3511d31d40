' Menu handlers on the main form that open GST, ledger, voucher-entry, utility and settings
' windows, plus a routine that reloads the form's background picture. Most handlers first write
' shared values such as ReportName, VchrType, ReportType or ProcedureName and only then construct
' the target form, so those values are already set when that form is created and shown. Handlers
' that use New open a fresh window on every click and make it an MDI child of this form only when
' ScreenResOK is True. Handlers that use My.Forms reuse that form's default instance. A handler
' that skips a shared value leaves whatever the previous handler stored there.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike most handlers here, this one shows the My.Forms default instance and sets no
    ''' MdiParent, so the trial window is not attached to this form whatever ScreenResOK holds.
    ''' </summary>
    Private Sub mnuSummaryLedgerTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSummaryLedgerTrial.Click
        ReportName = "LTRIALSUMMARY"
        My.Forms.frmTrial.Show()
    End Sub

    ''' <summary>
    ''' The pattern repeated below: with ScreenResOK False the new form gets no MdiParent and opens
    ''' outside this window as a separate top-level form.
    ''' </summary>
    Private Sub mnuGSTRNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTRNew.Click
        ReportName = "GSTR 1"
        Dim frm As New frmGSTR1_N
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    ''' <summary>
    ''' This handler and the next both store ReportName "GSTR 2". Only the form class differs:
    ''' frmGSTR2Detail here and frmGSTR2 below.
    ''' </summary>
    Private Sub mnuDetailGSTR3B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDetailGSTR3B.Click
        ReportName = "GSTR 2"
        Dim frm As New frmGSTR2Detail
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuSummaryGSTR3B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSummaryGSTR3B.Click
        ReportName = "GSTR 2"
        Dim frm As New frmGSTR2
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTR3B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTR3B.Click
        ReportName = "GSTR 3B"
        Dim frm As New frmGSTR3B
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    ''' <summary>
    ''' The four handlers from here open the same rptGSTVchrWise form with the same ReportName.
    ''' VchrType alone selects sale invoices, purchase invoices, debit notes or credit notes.
    ''' </summary>
    Private Sub mnuGSTSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTSale.Click
        ReportName = "GST V WISE"
        VchrType = "SALE INVOICE"
        Dim frm As New rptGSTVchrWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTPurcase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTPurcase.Click
        ReportName = "GST V WISE"
        VchrType = "PURCHASE INVOICE"
        Dim frm As New rptGSTVchrWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTDRN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTDRN.Click
        ReportName = "GST V WISE"
        VchrType = "DEBIT NOTE"
        Dim frm As New rptGSTVchrWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTCRN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTCRN.Click
        ReportName = "GST V WISE"
        VchrType = "CREDIT NOTE"
        Dim frm As New rptGSTVchrWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub


    ''' <summary>
    ''' These cover the same four voucher types as above but open rptGSTVchrWiseTaxWise. ReportName
    ''' is still "GST V WISE", so ReportName by itself does not tell the two report forms apart.
    ''' </summary>
    Private Sub mnuGSTSaleWTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTSaleWTax.Click
        ReportName = "GST V WISE"
        VchrType = "SALE INVOICE"
        Dim frm As New rptGSTVchrWiseTaxWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTPurcWithTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTPurcWithTax.Click
        ReportName = "GST V WISE"
        VchrType = "PURCHASE INVOICE"
        Dim frm As New rptGSTVchrWiseTaxWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTDrnWTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTDrnWTax.Click
        ReportName = "GST V WISE"
        VchrType = "DEBIT NOTE"
        Dim frm As New rptGSTVchrWiseTaxWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuGSTnWTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGSTnWTax.Click
        ReportName = "GST V WISE"
        VchrType = "CREDIT NOTE"
        Dim frm As New rptGSTVchrWiseTaxWise
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuEwayBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEwayBill.Click
        My.Forms.frmGenEwayBill.Show()
    End Sub

    ''' <summary>
    ''' This handler and the next two set no shared value, so ReportName and VchrType keep whatever
    ''' an earlier handler left in them.
    ''' </summary>
    Private Sub mnuHSNCodeReportPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHSNCodeReportPurchase.Click
        Dim frm As New rptHSNPurchase
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuInExGSTReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInExGSTReport.Click
        Dim frm As New rptInExGSTReport
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub masHsncodeMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles masHsncodeMas.Click
        Dim frm As New masHSNCode
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub


    ''' <summary>
    ''' The cash book and bank book share ReportName "CASHBANKDET" and the RptPartyLedger form.
    ''' ReportType, "BANK" or "CASH", is the only difference between them.
    ''' </summary>
    Private Sub mnuBankBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBankBook.Click
        ReportName = "CASHBANKDET"
        ReportType = "BANK"
        Dim frm As New RptPartyLedger
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuCashBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCashBook.Click
        ReportName = "CASHBANKDET"
        ReportType = "CASH"
        Dim frm As New RptPartyLedger
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    ''' <summary>
    ''' All three Get flags are set to "N" and ReportName to "DAYBK" before frmGetDates is created,
    ''' so the day book opens a date-entry form rather than a report form of its own.
    ''' </summary>
    Private Sub mnuDayBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDayBook.Click
        GetCompany = "N"
        GetItem = "N"
        GetParty = "N"
        ReportName = "DAYBK"
        Dim frm As New frmGetDates
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    ''' <summary>
    ''' BillLedger is cleared here, but the kachhi purchase handler below never writes it. A
    ''' purchase window opened after this sees False; otherwise it sees whatever another handler
    ''' last set.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ReportName = "KACHHI SALE"
        ProcedureName = "KACHHI SALE"
        BillLedger = False
        Dim Frm As New trnSaleKachhiWS
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        ReportName = "KACHHI PURCHASE"
        ProcedureName = "KACHHI PURCHASE"
        Dim Frm As New trnKachhiPurchaseWS
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    ''' <summary>
    ''' The cash receipt and cash payment handlers each write the same text into both ReportName and
    ''' VchrType before opening their own entry form.
    ''' </summary>
    Private Sub mnuCashDepositKachhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCashDepositKachhi.Click
        ReportName = "CASH RECD KACHHI"
        VchrType = "CASH RECD KACHHI"
        Dim Frm As New trnCashRecdKachhi
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    Private Sub mnuCashPaymentKachhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCashPaymentKachhi.Click
        ReportName = "CASH PAY KACHHI"
        VchrType = "CASH PAY KACHHI"
        Dim Frm As New trnCashPayKachhi
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    Private Sub mnuOpeningStockEntryKachhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpeningStockEntryKachhi.Click
        Dim Frm As New trnOpeningStockKachhi
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    ''' <summary>
    ''' For the two sample handlers, VchrType is the only shared value set. Issue opens
    ''' trnSampleKachhi and receive opens trnSampleIssue, each with its own VchrType text.
    ''' </summary>
    Private Sub mnuSampleIssueK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSampleIssueK.Click
        VchrType = "SAMPLE ISSUE KK"
        Dim Frm As New trnSampleKachhi
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    Private Sub mnuSampleRecdK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSampleRecdK.Click
        VchrType = "SAMPLE RECEIVE KK"
        Dim Frm As New trnSampleIssue
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()
    End Sub

    Private Sub mnuInterestCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInterestCalculator.Click
        Dim Frm As New frmInterestCalculator
        If ScreenResOK Then
            Frm.MdiParent = Me
        End If
        Frm.Show()

    End Sub

    ''' <summary>
    ''' Reloads the background from the current values of myImage and myImageType and changes
    ''' nothing else.
    ''' </summary>
    Private Sub RefreshWallpaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshWallpaper.Click
        GetImage()
    End Sub

    ''' <summary>
    ''' Loads the picture named by myImage into this form's background, with myImageType choosing
    ''' the layout.
    ''' </summary>
    Private Sub GetImage()
        ' A type of 0 is written back as 1, so an unset type is stored permanently as Tile instead
        ' of staying 0. Example: myImageType 0 becomes 1, which then selects ImageLayout.Tile.
        If myImageType = 0 Then
            myImageType = 1

        End If
        Try
            ' Only the copy made here last time is disposed: the wallpaper changer shows its own
            ' picture as this background too, and still paints it.
            Static oldImage As Image
            ' Image.FromFile keeps the file locked while the loaded image lives. Copying it into a
            ' new Bitmap and disposing the original at End Using releases the file while the form
            ' keeps its own copy. If the file is missing or unreadable, control goes to the Catch,
            ' and both the background and oldImage stay as they were.
            Using img As Image = Image.FromFile(myImage)
                BackgroundImage = New Bitmap(img)
            End Using
            ' The previous copy is disposed only after the new one is assigned, so the form never
            ' points at a disposed image. On the first call oldImage is Nothing and nothing is
            ' disposed.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            oldImage = BackgroundImage
            ' Only 1, 2 and 3 change the layout, to Tile, Center and Stretch. Any other value
            ' keeps the layout the form already had; for example, myImageType 4 loads the new
            ' picture but keeps the previous layout.
            If myImageType = 1 Then
                BackgroundImageLayout = ImageLayout.Tile
            End If
            If myImageType = 2 Then
                BackgroundImageLayout = ImageLayout.Center
            End If
            If myImageType = 3 Then
                BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        My.Forms.utlWallpaperChanger.Show()
    End Sub

    ''' <summary>
    ''' Only ProcedureName is set here, so ReportName keeps the value from the last handler that
    ''' wrote it.
    ''' </summary>
    Private Sub mnuRecallOpeiningLedgerBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecallOpeiningLedgerBal.Click
        ProcedureName = "LEDGERBAL"
        Dim frm As New frmRecallBalances
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    Private Sub mnuJournalDayBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJournalDayBook.Click
        Dim frm As New rptJVBook
        If ScreenResOK Then
            frm.MdiParent = Me
        End If
        frm.Show()
    End Sub

    ''' <summary>
    ''' The settings and SMS handlers show My.Forms default instances. A second click reuses the
    ''' open window instead of creating another, and a default instance that was closed is created
    ''' again on next access.
    ''' </summary>
    Private Sub SMSSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSSettingToolStripMenuItem.Click
        My.Forms.frmSMSSetting.Show()
    End Sub

    Private Sub EmailSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailSettingToolStripMenuItem.Click

        My.Forms.frmEmailSetting.Show()
    End Sub

    Private Sub mnuSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSMS.Click
        My.Forms.frmSendSMS.Show()
    End Sub


    Private Sub mnuBarCodePrinting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBarCodePrinting.Click
        My.Forms.frmBarCodePrinting.Show()
    End Sub

    Private Sub mnuBarTender_Click(sender As Object, e As EventArgs)
        ' The path is built from the application's startup folder. Process.Start runs it as a
        ' separate process and throws if the file is not there, and nothing in this method catches
        ' that.
        Dim bartend As String = System.Windows.Forms.Application.StartupPath + "\BarTender\BarTend.exe"
        System.Diagnostics.Process.Start(bartend)
    End Sub
End Class
