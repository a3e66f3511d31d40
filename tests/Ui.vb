Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test's steps on one user-interface thread, as the program runs, and answers the message
''' boxes and modal forms the program shows there, keeping their texts for the test to check.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private WithEvents Watcher As System.Windows.Forms.Timer

    ''' <summary>The texts of the message boxes shown so far.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers given, in turn, to the message boxes that follow; Yes (or OK) when none is left.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>A test's own handling of a modal form; other modal forms are closed with Cancel.</summary>
    Public OnModal As Action(Of Form)
    ''' <summary>The titles of the modal forms closed so far.</summary>
    Public ReadOnly ModalForms As New List(Of String)
    Private ModalFailure As Exception
    Private ReadOnly Handled As New HashSet(Of Form)

    Public Sub Run(ByVal steps As Action, Optional ByVal seconds As Integer = 60)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      Session.UseCulture()
                                      For Each a In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Finish
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         If Watcher Is Nothing Then
                             Watcher = New System.Windows.Forms.Timer With {.Interval = 40}
                             Watcher.Start()
                         End If
                         Messages.Clear()
                         Answers.Clear()
                         ModalForms.Clear()
                         OnModal = Nothing
                         ModalFailure = Nothing
                         steps()
                         Application.DoEvents()
                         If ModalFailure IsNot Nothing Then Throw ModalFailure
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(seconds)) Then Throw New TimeoutException("the user-interface steps did not end; messages: " & String.Join(" | ", Messages) & "; modal forms: " & String.Join(", ", ModalForms))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Disposes the forms left open on the user-interface thread before the tests' domain goes, so Mono
    ''' does not finalize their controls after that thread has stopped.
    ''' </summary>
    Private Sub Finish(ByVal sender As Object, ByVal e As EventArgs)
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                         Try
                             f.Dispose()
                         Catch
                         End Try
                     Next
                     done.Set()
                 End Sub)
        done.Wait(TimeSpan.FromSeconds(20))
    End Sub

    Private Sub Watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not (f.Modal AndAlso f.Visible) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), f.Text))
                Dim buttons As FieldInfo = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim kind As String = If(buttons IsNot Nothing, buttons.GetValue(f).ToString(), "")
                Dim answer As DialogResult = If(kind.StartsWith("YesNo"), DialogResult.Yes, DialogResult.OK)
                If Answers.Count > 0 Then answer = Answers.Dequeue()
                f.DialogResult = answer
            Else
                If Handled.Contains(f) Then Continue For
                Handled.Add(f)
                ModalForms.Add(f.Name)
                If OnModal IsNot Nothing Then
                    ' Driven after this tick has ended, so that the message boxes it leads to are
                    ' answered by the ticks that follow.
                    Dim drive As Action(Of Form) = OnModal
                    f.BeginInvoke(New MethodInvoker(Sub()
                                                        Try
                                                            drive(f)
                                                        Catch ex As Exception
                                                            ModalFailure = ex
                                                        End Try
                                                        If f.Visible Then f.DialogResult = DialogResult.OK
                                                        Handled.Remove(f)
                                                    End Sub))
                Else
                    f.DialogResult = DialogResult.Cancel
                    Handled.Remove(f)
                End If
            End If
        Next
    End Sub

    ''' <summary>Lets the forms shown so far handle their pending events.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Private Main As MainForm

    ''' <summary>
    ''' Runs a MainForm menu (or tool-strip) item as the user clicks it, and gives back the newest open form
    ''' of the type it opens. MainForm is the program's own (default) instance, shown as LoginForm shows it:
    ''' its licence checks run and hide its menus, and the test goes on behind them.
    ''' </summary>
    Public Function Menu(Of T As Form)(ByVal item As Func(Of MainForm, ToolStripItem)) As T
        If Main Is Nothing OrElse Main.IsDisposed Then Main = JalriVia.My.MyProject.Forms.MainForm
        If Not Main.Visible Then
            Main.Show()
            Pump()
        End If
        item(Main).PerformClick()
        Pump()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Closes every open form, so the next test starts with none.</summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is Main Then Continue For
            Try
                f.Dispose()
            Catch
            End Try
        Next
    End Sub
End Module
