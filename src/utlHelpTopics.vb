' A help window that shows usage notes for the application's screens. Picking an entry in the
' HelpTree tree fills a header box, a sub-header box and a multi-line text box with instructions
' chosen by the entry's exact caption. When the form loads, it is either maximized with its panel
' placed near the left edge, or made scrollable and auto-sized, depending on the shared
' ScreenResOK flag. The help text is built in the msg fields, which every selection rebuilds. The
' Exit button closes the form.
Imports System.Collections
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System
''' <summary>
''' Nothing here reads a database or report; the form's output is only the text written into
''' txtHeader, txtHeader1 and txtText from the strings in HelpTree_AfterSelect.
''' </summary>
Public Class utlHelpTopics
    ''' <summary>
    ''' msg holds the finished help text for the selected topic, and msg1 onward hold its numbered
    ''' lines. They are fields, so they keep their values between selections. The selection handler
    ''' writes only msg and msg1 through msg9. Every branch that joins a field assigns that field
    ''' first, so an earlier topic's lines never appear under another topic.
    ''' </summary>
    Dim msg As String
    Dim msg1 As String
    Dim msg2 As String
    Dim msg3 As String
    Dim msg4 As String
    Dim msg5 As String
    Dim msg6 As String
    Dim msg7 As String
    Dim msg8 As String
    Dim msg9 As String
    Dim msg10 As String
    Dim msg11 As String
    Dim msg12 As String
    Dim msg13 As String
    Dim msg14 As String
    Dim msg15 As String
    Dim msg16 As String
    Dim msg17 As String
    Dim msg18 As String
    Dim msg19 As String
    Dim msg20 As String
    ''' <summary>
    ''' ScreenResOK is a flag kept outside this form. When it is True the fixed layout in
    ''' Center_Form is used.
    ''' </summary>
    Private Sub frmHelpTopics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            ' On the other path the form is not laid out by hand. AutoScroll adds scroll bars when
            ' the controls extend past the client area. GrowAndShrink makes the form resize to fit
            ' its controls, so it can become smaller as well as larger than its designed size.
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
    End Sub

    ''' <summary>
    ''' Maximizes the form and then places Panel1. w, h and the MainForm width are read into locals,
    ''' but the placement uses only the primary screen's working-area width and MainForm's height.
    ''' </summary>
    Sub Center_Form()
        Dim w As Integer = MainForm.Width
        Dim h As Integer = MainForm.Height

        Dim x As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim y As Integer = MainForm.Height

        ' Setting WindowState to Maximized fills the working area of the monitor that holds the
        ' form. The panel position below is measured against that client area, not against the
        ' screen values read above.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        ' In Windows Forms, Dock and Anchor cannot both be set. Assigning Anchor on the next line
        ' sets Dock back to None, so the panel is not docked and stays anchored to the left edge.
        ' Because of that, the Left and Top values assigned below actually decide where it sits.
        ' Changing the order of these two lines would leave the panel docked and make Left and Top
        ' have no effect.
        Me.Panel1.Dock = DockStyle.Left
        Me.Panel1.Anchor = AnchorStyles.Left
        ' The "/" operator gives a Double, which is rounded to the nearest Integer when stored.
        ' Example: a working area 1366 wide and a panel 400 wide give (1366 - 400) / 180 = 5.37,
        ' so Left becomes 5. If the panel is wider than the screen, the result is negative and the
        ' panel starts slightly off the left edge.
        Me.Panel1.Left = (x - Panel1.Width) / 180
        ' Same rounding as above, using MainForm's height. Example: MainForm 768 high and a panel
        ' 600 high give 168 / 100 = 1.68, so Top becomes 2.
        Me.Panel1.Top = (y - Panel1.Height) / 100
    End Sub

    ''' <summary>
    ''' Runs after a tree node is selected, whether by mouse or keyboard. The node's caption is
    ''' compared with each literal in turn, and the first match decides what is shown. Renaming a
    ''' node in the designer without changing the literal here makes that node show nothing new. A
    ''' caption that matches no branch leaves all three boxes showing the previous topic.
    ''' </summary>
    Private Sub HelpTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles HelpTree.AfterSelect
        Dim selectedNode As TreeNode
        selectedNode = HelpTree.SelectedNode
        ' SelectedNode is read instead of e.Node. After AfterSelect, both refer to the node just
        ' chosen.
        Dim nodeText As String = selectedNode.Text
        ' The master-data topics from here to Area, State and City use one five-step template. The
        ' steps are add (ALT+A), save (ALT+S), update, delete (ALT+D) and exit (ALT+X). Only the
        ' master's name in txtHeader1 and in msg1 changes between them.
        If nodeText = "Division" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Division Master"
            ' The "(n)" numbering is part of each string and is not generated. Adding a step means
            ' writing the next msgN with its own number and adding it to the join below.
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select Division Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboard"
            ' Environment.NewLine separates the steps. They appear on separate lines only if
            ' txtText is a multi-line text box. Otherwise the line breaks do not show.
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "Category" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Category Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select Category Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "Company/Manufacturer" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Manufacturer Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select Manufacturer Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "Generic" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Generic Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select Generic Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "Items" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Item Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select Item Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg6 = "(6)Show Batch of Item:-Search Item than Press (f6) for Show Batch of Searched Item"
            msg7 = "(7)Show Ledger of Item:-Search Item than Press (f10) for Show Item Ledger of Searched Item"
            ' This join is extended to msg7. Without it, the two Items-only steps would be set but
            ' never displayed.
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5 + Environment.NewLine + msg6 + Environment.NewLine + msg7
            txtText.Text = msg
        ElseIf nodeText = "Area" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Area Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select Area Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "State" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "State Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select State Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "City" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "City Master"
            msg1 = "(1)Add New Record:- Open the Form through Master Menu then select City Master And Click to Add Button or Press (ALT+A) button through Keyboard"
            msg2 = "(2)Save New Record:- Click To Add Button And Fill All information And Then Click to Save Button or Press (ALT+S) button through Keyboard"
            msg3 = "(3)Update Record:- Select the Data which you want to update then change the fields according to need And then click top Save Button or press (ALT+S) button through keyboaard"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "Customer" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Customer Master"
            msg1 = "(1)Hot Key of Customer (Ctrl+F11)"
            msg2 = "(2)Search Party if Not Found then Press F9 and Feed New Party! Save Record in Any Step Press (Alt+S)"
            msg3 = "(3)Update Record:- Search the Party Then Press (F8) And Change Fields According Need And then Press (ALT+S) For Save Data"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg6 = "(6)Show Pending Bill List of Party:-Search Party than Press (F6) for Show Pending Bill List"
            msg7 = "(7)Show Ledger of Party:-Search Party than Press (F10) for Show Party Ledger of Searched Party"
            msg8 = "(8)Search the Party And Feed Information (A)Information - Press F7  (B) Prescription - Press(F12) (C) Memory Remarks(ALT+R) (D) Printing Remark(ALT+T)(E) Bill List (ALT+B)"
            msg9 = "(9)Searching Methods :- (A) By Name(F1) (B) By Address(F2) (C)By Telephone(F3) (D)By Global Name Search(F4) (E) By DLNO(F5)"
            ' Nine lines joined with eight separators. msg8 and msg9 are assigned only in the
            ' party branches, so only these joins read them.
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5 + Environment.NewLine + msg6 + Environment.NewLine + msg7 + Environment.NewLine + msg8 + Environment.NewLine + msg9
            txtText.Text = msg
        ElseIf nodeText = "Supplier" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Supplier Master"
            msg1 = "(1)Hot Key of  Supplier (Ctrl+F9)"
            msg2 = "(2)Search Party if Not Found then Press F9 and Feed New Party! Save Record in Any Step Press (Alt+S)"
            msg3 = "(3)Update Record:- Search the Party Then Press (F8) And Change Fields According Need And then Press (ALT+S) For Save Data"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg6 = "(6)Show Pending Bill List of Party:-Search Party than Press (F6) for Show Pending Bill List"
            msg7 = "(7)Show Ledger of Party:-Search Party than Press (F10) for Show Party Ledger of Searched Party"
            msg8 = "(8)Search the Party And Feed Information (A)Information - Press F7  (B) Prescription - Press(F12) (C) Memory Remarks(ALT+R) (D) Printing Remark(ALT+T)(E) Bill List (ALT+B)"
            msg9 = "(9)Searching Methods :- (A) By Name(F1) (B) By Address(F2) (C)By Telephone(F3) (D)By Global Name Search(F4) (E) By DLNO(F5)"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5 + Environment.NewLine + msg6 + Environment.NewLine + msg7 + Environment.NewLine + msg8 + Environment.NewLine + msg9
            txtText.Text = msg
        ElseIf nodeText = "Others" Then
            txtHeader.Text = "About The Master Tool"
            txtHeader1.Text = "Other Master"
            msg1 = "(1)Hot Key of  Others(Ctrl+F10)"
            msg2 = "(2)Search Party if Not Found then Press F9 and Feed New Party! Save Record in Any Step Press (Alt+S)"
            msg3 = "(3)Update Record:- Search the Party Then Press (F8) And Change Fields According Need And then Press (ALT+S) For Save Data"
            msg4 = "(4)Delete Record:- Select the Data which you want to delete then  click to Delete Button or press (ALT+D) button through keyboaard"
            msg5 = "(5)Exit From Current Window:-click to Exit Button or press (ALT+X) button through keyboaard"
            msg6 = "(6)Show Pending Bill List of Party:-Search Party than Press (F6) for Show Pending Bill List"
            msg7 = "(7)Show Ledger of Party:-Search Party than Press (F10) for Show Party Ledger of Searched Party"
            msg8 = "(8)Search the Party And Feed Information (A)Information - Press F7  (B) Prescription - Press(F12) (C) Memory Remarks(ALT+R) (D) Printing Remark(ALT+T)(E) Bill List (ALT+B)"
            msg9 = "(9)Searching Methods :- (A) By Name(F1) (B) By Address(F2) (C)By Telephone(F3) (D)By Global Name Search(F4) (E) By DLNO(F5)"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5 + Environment.NewLine + msg6 + Environment.NewLine + msg7 + Environment.NewLine + msg8 + Environment.NewLine + msg9
            txtText.Text = msg
        ElseIf nodeText = "Taxes" Then
            Exit Sub
        ElseIf nodeText = "BillSeries" Then
            Exit Sub
        ElseIf nodeText = "Doctor" Then
            Exit Sub
        ElseIf nodeText = "SalesMan" Then
            Exit Sub
        ElseIf nodeText = "PersonalDirectory" Then
            Exit Sub
        ElseIf nodeText = "SALE INVOICE" Then
            txtHeader.Text = "About The Transaction Tool"
            txtHeader1.Text = "Sale Invoice"
            msg1 = "(1)Hot Key of  SaleInvoice(Ctrl+F1)"
            msg2 = "(2)If  Want to change bill series then delete current series and then press enter and select a series"
            ' This string ends with an open bracket. It is shown exactly as written, because the
            ' text is copied unchanged into the box.
            msg3 = "(3)If  want to save bill press(Alt+S) or modify the Old bill first give the reason for changing the bill then save bill("
            msg4 = "(4)If  want to delete the bill give the reason why you delete bill and then press (ALT+D) button through keyboard and open a window and type (DELETE) and ok"
            msg5 = "(5)If  want to search the bill then go to billseries text box and then press (F3) then old bill date option is show type the date and then press enter button from keyboard a bill list is shown and select the bill which you want to see and then enter in this bill or if you know which bill want to see you can type the bill no in billno options"
            msg6 = "(6)When modify the bill and user is not authorised to this is correct or not you can't do any work against this billno . modified bill only authorised to these person whose given the authority to modify bill authorised "
            msg7 = "(7)If want to delete the particular item in grid then select the item from grid header and click the (RemoveItem) Button"
            ' Seven lines, so this join reaches msg7. Those values were assigned just above and
            ' are not left over from the Items topic.
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5 + Environment.NewLine + msg6 + Environment.NewLine + msg7
            txtText.Text = msg
        ElseIf nodeText = "PURCHASE INVOICE" Then
            txtHeader.Text = "About The Transaction Tool"
            txtHeader1.Text = "Purchase Invoice"
            msg1 = "(1)Hot Key of  Purchase Invoice(Ctrl+F2)"
            msg2 = "(2)If  want to save bill press(Alt+S) or modify the Old bill first give the reason for changing the bill then save bill("
            msg3 = "(3)If  want to delete the bill give the reason why you delete bill and then press (ALT+D) button through keyboard and open a window and type (DELETE) and ok"
            msg4 = "(4)If  want to search the bill then go to ReferenceNo text box and then press (F3) then old bill date option is show type the date and then press enter button from keyboard a bill list is shown and select the bill which you want to see and then enter in this bill or if you know which bill want to see you can type the bill no in billno options"
            msg5 = "(5)If want to delete the particular item in grid then Press Delete button through keyboard"
            msg = msg1 + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4 + Environment.NewLine + msg5
            txtText.Text = msg
        ElseIf nodeText = "Sale Print Format" Then
            txtHeader.Text = "About The Administration Tool"
            txtHeader1.Text = "Change the Sale Bill Printout Format"
            ' The three lines pair each print layout with a local code and a central code, in the
            ' forms LSn and CSn. Printed stationery is 1, A4 plain paper is 2 and half-size plain
            ' paper is 3.
            txtText.Text = "(1)If You Want To Take Local Sale Bill Printout in Printed Bill then type Local Sale Invoice(LS1) And Central Sale Invoice for (CS1) " + Environment.NewLine + "(2)If you want to take Printout in plain paper for A4 Size in local Sale Invoice(LS2) And Central Sale Invoice for (CS2) " + Environment.NewLine + "(3)If you want to take Printout in plain paper for Half Size Size in local Sale Invoice(LS3) And Central Sale Invoice for (CS3)"
        ElseIf nodeText = ("Modify Company") Then
            txtHeader.Text = "About The Administration Tool"
            txtHeader1.Text = "Change the Company Parameters"
            ' The second line explains that the amount field applies only to counter-sale retail
            ' bills. The third explains the remark that is printed on every sale bill.
            txtText.Text = "(1)You Can Change any fields for company like e.g.CompanyName,Company Address,PinNo,TinNo,CstNo,DlNo,PhoneNo,FaxNo " + Environment.NewLine + "(2)Amount Filed is Related to the Retail Bill Amount for only Counter Sale Bill Only " + Environment.NewLine + "(3) if You Want to take Some Remarks in every Sale Bill Prinout type the text for Printing Remarks Text Options"
        ElseIf nodeText = ("Registration") Then
            ' Here txtHeader1 is set before txtHeader. The order does not matter, because each box
            ' is written independently.
            txtHeader1.Text = "How To Registered Software"
            txtHeader.Text = "About The Administration Tool"
            msg1 = "For Software Registration"
            msg2 = "Contact Us:"
            msg3 = "Ravi Kumar       Contact No:-05550100001"
            msg4 = "Amit Verma       Contact No:-05550100002"
            ' The three NewLines after msg1 add two blank lines before the contact heading. The
            ' single separators after that keep the two contact lines directly under it.
            msg = msg1 + Environment.NewLine + Environment.NewLine + Environment.NewLine + msg2 + Environment.NewLine + msg3 + Environment.NewLine + msg4
            txtText.Text = msg
        End If
    End Sub

    ''' <summary>
    ''' Close ends this help window. If the form was opened with Show it is also disposed, so
    ''' reopening it needs a new instance. If it was opened with ShowDialog it is only hidden, and
    ''' the caller's ShowDialog returns.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

End Class
