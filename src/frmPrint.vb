' Lets the user pick a printer, paper size, source, resolution, copies, page range, margins and
' orientation, then closes and leaves the choices in shared variables. Load resets the outcome
' flags and fills the defaults. The three closing buttons each set a different flag mix: cmdPrint
' sets PrintYN and DirectPrint, cmdScreen sets PrintYN only, and cmdPExit sets FormClose. Button1
' and Button4 fill the printer and paper-size lists on demand. Button2 and Button3 read whichever
' printer PrintDoc was last pointed at.
Imports System.Drawing
Imports System.Drawing.Printing
Public Class frmPrint
    Inherits System.Windows.Forms.Form
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''  Paper size for printing
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Dim PrintDoc As New PrintDocument()
    'Create a new custom paper size with the constructor 
    'using Hundredths of inches
    Dim pkCustomSize As PaperSize = _
        New PaperSize("Custom Paper Size", 200, 100)
    'refer to PageSettings constructor
    'New Default Page Settings
    Dim pkPageSize As New PageSettings()
    Private Sub frmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The outcome flags start False and PapOrient starts at "P" on every load, so a previous
        ' choice never carries over to the next opening.
        DirectPrint = False
        PrintYN = False
        Dim myDupCopy As String = "1"
        PapOrient = "P"
        Dim MyDefPrinter As String = ""
        myPrinter = "Dot Matrix"
        comboInstalledPrinters.Text = DefaultPrinterName
        If ReportName = "SALE INVOICE" Then
            lblBillFormat.Visible = True
            cmbBillformat.Visible = True
        Else
            lblBillFormat.Visible = False
            cmbBillformat.Visible = False
        End If
        RadioButton1.Checked = True
        ' myPrinter was just set to a non-empty value, so an empty cpSize always yields "A4" here.
        If cpSize = "" Then
            If myPrinter = "" Then
                comboPaperSize.Text = "German Std Fanfold"
            Else
                comboPaperSize.Text = "A4"
            End If
        Else
            comboPaperSize.Text = cpSize
        End If
        CollateChkBox.Checked = True
        ' myDupCopy is fixed at "1", so cmdPrint is the button that gets first focus.
        If myDupCopy = "" Or myDupCopy = "1" Then
            cmdPrint.TabIndex = 0
            cmdPrint.Focus()
        ElseIf myDupCopy = "2" Then
            cmdScreen.TabIndex = 0
            cmdScreen.Focus()
        ElseIf myDupCopy = "3" Then
            cmdPExit.TabIndex = 0
            cmdPExit.Focus()
        End If
        ' MyDefPrinter is empty, so the system default printer set above stays in the combo.
        If MyDefPrinter <> "" Then
            comboInstalledPrinters.Text = MyDefPrinter
        End If
        FormClose = False
    End Sub
    Private ReadOnly Property DefaultPrinterName() As String
        Get
            ' A new PrinterSettings starts on the system default printer, so its name is that
            ' printer's name.
            Dim oPS As New System.Drawing.Printing.PrinterSettings
            Return oPS.PrinterName
        End Get
    End Property
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        comboPaperSize.DisplayMember = "PaperName"
        Dim pkCustomSize As New PaperSize()
        ' PrintDoc is pointed at the printer named in the combo, so these are that printer's
        ' sizes. Each click replaces the whole list.
        If comboInstalledPrinters.Text <> "" Then
            PrintDoc.PrinterSettings.PrinterName = comboInstalledPrinters.Text
        End If
        comboPaperSize.Items.Clear()
        For i = 0 To PrintDoc.PrinterSettings.PaperSizes.Count - 1
            pkCustomSize = PrintDoc.PrinterSettings.PaperSizes(i)
            comboPaperSize.Items.Add(pkCustomSize)
        Next
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' PrintDoc's printer changes only in Button1, so this lists the sources of the printer
        ' last applied there, or of the default printer. The new entries are added after whatever
        ' the list already holds.
        comboPaperSource.DisplayMember = "SourceName"
        Dim pkPaperSource As New PaperSource()
        For i = 0 To PrintDoc.PrinterSettings.PaperSources.Count - 1
            pkPaperSource = PrintDoc.PrinterSettings.PaperSources(i)
            comboPaperSource.Items.Add(pkPaperSource)
        Next
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' No DisplayMember is set, so each resolution is shown by its ToString text. Entries are
        ' appended to the existing list.
        Dim pkPrinterRes As New PrinterResolution()
        For i = 0 To PrintDoc.PrinterSettings.PrinterResolutions.Count - 1
            pkPrinterRes = PrintDoc.PrinterSettings.PrinterResolutions(i)
            comboPrintResolution.Items.Add(pkPrinterRes)
        Next
    End Sub
    Dim pd As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sPrinters As String
        ' Entries are appended to whatever the combo already holds.
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            sPrinters = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i)
            comboInstalledPrinters.Items.Add(sPrinters)
        Next
    End Sub
    ''' <summary>
    ''' The For loops in the handlers above use this field as their counter, since they declare no
    ''' counter of their own.
    ''' </summary>
    Dim i As Integer
    Private Sub ComboNCopies_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboNCopies.KeyPress
        ' Chr(13) is Enter, which moves focus to the Print button.
        If e.KeyChar = Chr(13) Then
            cmdPrint.Focus()
        End If
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Convert.ToInt32 rounds a decimal to the nearest even whole number, so 2.5 becomes 2.
        iNCopy = Convert.ToInt32(ComboNCopies.Value)
        sPgSize = comboPaperSize.Text
        sPrinterName = comboInstalledPrinters.Text
        sPgResloution = comboPrintResolution.Text
        sPgSource = comboPaperSource.Text
        DirectPrint = True
        If CollateChkBox.Checked = False Then
            bCollate = False
        Else
            bCollate = True
        End If
        PrintYN = True
        ' Val reads leading digits and ignores the rest, so "12abc" gives 12 and an empty box
        ' gives 0.
        nPgFrom = CInt(Val(txtPgFrom.Text))
        nPgTo = CInt(Val(txtPgTo.Text))
        CrLm = Val(txtLeft.Text)
        CrRm = Val(txtRigjht.Text)
        CrTm = Val(txtTop.Text)
        CrBm = Val(txtBottom.Text)
        ' Orientation only ever switches to "L" here. Otherwise the "P" set in Load stands.
        If RadioButton2.Checked = True Then
            PapOrient = "L"
        End If
        Me.Close()
    End Sub
    Private Sub cmdScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScreen.Click
        ' The preview path forces a single copy and leaves DirectPrint False. That is how it
        ' differs from cmdPrint.
        iNCopy = 1
        sPgSize = comboPaperSize.Text
        sPrinterName = comboInstalledPrinters.Text
        sPgResloution = comboPrintResolution.Text
        ' SelectedText is only the highlighted part of the combo's text, so this can be empty even
        ' when a source is shown.
        sPgSource = comboPaperSource.SelectedText
        DirectPrint = False
        If CollateChkBox.Checked = False Then
            bCollate = False
        Else
            bCollate = True
        End If
        PrintYN = True
        nPgFrom = CInt(Val(txtPgFrom.Text))
        nPgTo = CInt(Val(txtPgTo.Text))
        CrLm = Val(txtLeft.Text)
        CrRm = Val(txtRigjht.Text)
        CrTm = Val(txtTop.Text)
        CrBm = Val(txtBottom.Text)
        If RadioButton2.Checked = True Then
            PapOrient = "L"
        End If
        Me.Close()
    End Sub
    Private Sub cmdPExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPExit.Click
        ' PrintYN stays False from Load, so FormClose is the only flag this path sets.
        FormClose = True
        Me.Close()
    End Sub
End Class
