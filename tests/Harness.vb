Imports System.Collections.Concurrent
Imports System.Threading
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program once, through its own Sub main, on a thread of its own, and drives its forms from
''' the tests. Each message box is read into Messages and closed, as a user would.
''' </summary>
Module Harness
    Public ReadOnly Messages As New ConcurrentQueue(Of String)
    Private ReadOnly Started As New Lazy(Of Boolean)(AddressOf StartProgram)

    ''' <summary>
    ''' The program's forms are made on its own thread: this thread touches none of them until the Main
    ''' Menu is shown, as two threads that lay out text at once break Mono's shared font tables.
    ''' </summary>
    Private Function StartProgram() As Boolean
        Dim shown As New ManualResetEventSlim
        Dim program As New Thread(Sub()
                                      Dim watcher As New Windows.Forms.Timer With {.Interval = 50}
                                      AddHandler watcher.Tick, AddressOf CloseMessageBoxes
                                      watcher.Start()
                                      AddHandler frm_Main_Menu.Shown, Sub() shown.Set()
                                      AWS_Example.Main.main()
                                  End Sub) With {.IsBackground = True}
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        WaitFor(Function() shown.IsSet)
        Return True
    End Function

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Enqueue(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            box.Close()
        Next
    End Sub

    ''' <summary>The program at its Main Menu, logged out, with no other window and no message.</summary>
    Sub Restart()
        Dim unused As Boolean = Started.Value
        For Each other As Form In Ui(Function() Application.OpenForms.Cast(Of Form).Reverse().Where(Function(f) f IsNot frm_Main_Menu).ToList())
            Close(other)
        Next
        If Ui(Function() frm_Main_Menu.Logout.Enabled) Then
            Click(frm_Main_Menu.Logout)
            WaitFor(Function() Ui(Function() Not frm_Main_Menu.Logout.Enabled))
        End If
        Dim message As String = Nothing
        While Messages.TryDequeue(message)
        End While
    End Sub

    Function Ui(Of T)(ByVal read As Func(Of T)) As T
        Return CType(frm_Main_Menu.Invoke(read), T)
    End Function

    Sub Ui(ByVal work As Action)
        frm_Main_Menu.Invoke(work)
    End Sub

    ''' <summary>
    ''' Closes a window and waits until the program has left its dialog: a modal loop runs on after its
    ''' window is gone, and a click that it takes opens the next dialog inside it, which then ends at once.
    ''' </summary>
    Sub Close(ByVal form As Form)
        Ui(Sub() form.Close())
        WaitFor(Function() Ui(Function() Not form.Modal AndAlso Not Application.OpenForms.Cast(Of Form).Contains(form)))
    End Sub

    ''' <summary>Clicks without waiting, as the click may open a window that waits for the user.</summary>
    Sub Click(ByVal button As Object)
        frm_Main_Menu.BeginInvoke(New Action(Sub() CallByName(button, "PerformClick", CallType.Method)))
    End Sub

    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException("The program did not reach the state the test waits for.")
            Thread.Sleep(50)
        Loop
    End Sub

    Function NextMessage() As String
        Dim message As String = Nothing
        WaitFor(Function() Messages.TryDequeue(message))
        Return message
    End Function

    Function OpenForm(Of T As Form)() As T
        Dim found As T = Nothing
        WaitFor(Function() Ui(Function()
                                  found = Application.OpenForms.OfType(Of T).LastOrDefault()
                                  Return found IsNot Nothing AndAlso found.Visible
                              End Function))
        Return found
    End Function

    Function OpenForms(Of T As Form)() As List(Of T)
        Return Ui(Function() Application.OpenForms.OfType(Of T).ToList())
    End Function

    Sub LogIn(ByVal user As String, ByVal password As String)
        Ui(Sub()
               frm_Main_Menu.Txt_UserName.Text = user
               frm_Main_Menu.Txt_PassWord.Text = password
           End Sub)
        Click(frm_Main_Menu.Btn_Login)
    End Sub

    ''' <summary>Runs SQL on the program's database, apart from the program.</summary>
    Function Sql(ByVal text As String, ParamArray values() As Object) As DataTable
        Using connection As New NpgsqlConnection("Host=localhost;Username=" & DB_User & ";Password=" & DB_Password & ";Database=" & DB_User)
            connection.Open()
            Dim command As New NpgsqlCommand(text, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & i, values(i))
            Next
            Dim table As New DataTable
            table.Load(command.ExecuteReader())
            Return table
        End Using
    End Function

    ''' <summary>The rows made for the run: an approver, a requester, and nothing of theirs yet.</summary>
    Sub FreshData()
        Sql("delete from wish_list where username in ('approver', 'requester')")
        Sql("delete from purchasing_request where username in ('approver', 'requester')")
        Sql("delete from assets where asin like '49%' or asin like 'B0000%'")
        Sql("delete from users where username in ('approver', 'requester')")
        Sql("insert into users values ('approver', 'approve', 1), ('requester', 'request', 0)")
    End Sub
End Module
