Imports System.Threading
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, and answers the
''' message boxes and dialogs that a step opens: a message box is noted (its text) and answered with
''' Reply; any other modal form is handed to OnDialog, which acts on it as a user would, or, where
''' none is set, closed with Reply.
''' </summary>
Friend Module UiHost
    Private host As Control
    Public Messages As New List(Of String)
    Public Reply As DialogResult = DialogResult.OK
    Public OnDialog As Action(Of Form)
    Private ReadOnly acting As New HashSet(Of Form)

    Public Sub Run(action As Action)
        If host Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    host = New Control
                                    host.CreateControl()
                                    Dim tm As New System.Windows.Forms.Timer With {.Interval = 200}
                                    AddHandler tm.Tick, AddressOf AnswerModals
                                    tm.Start()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            ' Forms are disposed on their own thread before the tests' domain unloads; left to the
            ' finalizers, Mono's controls fail there and the unload never ends.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() host.Invoke(New Action(AddressOf DisposeForms))
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        host.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            err = ex
                        End Try
                    End Sub)
        If err IsNot Nothing Then Throw New Exception(err.ToString(), err)
    End Sub

    Private Sub DisposeForms()
        Dim forms = BitMailPRO9.My.MyProject.Forms
        For Each fi In forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            Dim f = TryCast(fi.GetValue(forms), Form)
            If f IsNot Nothing Then f.Dispose()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Application.ExitThread()
    End Sub

    Private Sub AnswerModals(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))))
                f.DialogResult = Reply
            ElseIf TypeOf f Is BitMailPRO9.DialogTrial Then
                ' The trial notice that the first send shows.
                f.DialogResult = DialogResult.OK
            ElseIf OnDialog IsNot Nothing Then
                ' Run from the message loop, not inside this tick, so that the timer still answers
                ' the message boxes and dialogs that the dialog's buttons open.
                If acting.Add(f) Then
                    Dim act = OnDialog
                    host.BeginInvoke(New Action(Sub()
                                                    Try
                                                        act(f)
                                                    Catch ex As Exception
                                                        ' Noted, so that the message loop goes on and the test sees it.
                                                        Messages.Add(ex.ToString())
                                                    Finally
                                                        acting.Remove(f)
                                                    End Try
                                                End Sub))
                End If
            Else
                f.DialogResult = Reply
            End If
        Next
    End Sub

    ''' <summary>Whether a message box has shown the given words.</summary>
    Public Function Said(words As String) As Boolean
        Return Messages.Any(Function(m) m.Contains(words))
    End Function
    ''' <summary>
    ''' The main window as the program shows it: its default instance, started behind the licence terms,
    ''' which are accepted as the terms dialog does.
    ''' </summary>
    Public Function MainWindow() As BitMailPRO9.FBase
        Dim f As BitMailPRO9.FBase = Nothing
        Run(Sub()
                BitMailPRO9.ClassRegistry.setLicensingValue()
                f = BitMailPRO9.My.MyProject.Forms.FBase
                If Not f.Visible Then f.Show()
            End Sub)
        Return f
    End Function

    ''' <summary>Drops the main window, so that the next MainWindow starts the program again.</summary>
    Public Sub CloseMainWindow()
        Run(Sub() BitMailPRO9.My.MyProject.Forms.FBase = Nothing)
    End Sub
End Module
