Imports System.IO
Imports Mono.Data.Sqlite

' What every test shares: a fresh copy of the shipped schema, the test's own registered setup
' store, the login that joins the program, and the answers to the message boxes it shows.
Friend Module TestApp

    Public ReadOnly Messages As New List(Of String)
    ' Answers given, in order, to the message boxes shown; when empty every box is answered Yes/OK.
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ' Called for a modal form other than a message box; returns True when it dealt with it.
    Public OnModal As Func(Of Form, Boolean)
    Private WithEvents Watcher As Timer
    Private ReadOnly Handled As New HashSet(Of Form)

    ' The program's default form instances (My.Forms of CDMS).
    Public ReadOnly Property Forms() As Global.CDMS.My.MyProject.MyForms
        Get
            Return Global.CDMS.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property RepoRoot() As String
        Get
            Dim dir As String = Path.GetDirectoryName(GetType(TestApp).Assembly.Location)
            While Not Directory.Exists(Path.Combine(dir, "001_CDMS"))
                dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
            End While
            Return dir
        End Get
    End Property

    Public ReadOnly Property StartupDir() As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Sub RunSql(ByVal file As String, ByVal sql As String)
        Using c As New SqliteConnection("Data Source=" & file)
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & Module1.tdbpath)
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' A new main database from the shipped schema in a temp folder, opened as the program opens it.
    Public Function NewDatabase() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cdms-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "medical.mdb")
        RunSql(file, IO.File.ReadAllText(Path.Combine(RepoRoot, "001_CDMS/src/data/medical.sql")))
        Module1.Flag_Data = "ACC"
        Module1.tdbpath = file
        Module1.connection()
        Return file
    End Function

    ' The test's own copy of the setup store, with a registered row pointing at the database.
    Public Sub RegisterStore(ByVal dbFile As String)
        Dim store As String = Path.Combine(StartupDir, "interpara.dll")
        IO.File.Delete(store)
        RunSql(store, IO.File.ReadAllText(Path.Combine(RepoRoot, "001_CDMS/src/data/setup.sql")) &
               ";insert into db_setup(prj_activate,prj_type,db_host,db_flag,db_licno_check) values('A','R','" & dbFile & "','ACC','Y')")
    End Sub

    Public Sub AddUser(ByVal name As String, ByVal pwd As String, ByVal workAs As String)
        RunSql(Module1.tdbpath, "insert into Login(user_name,pass_word,work_as,doctor_name,login_mode,days) values('" & name & "','" & pwd & "','" & workAs & "','" & name & "','Y',7)")
    End Sub

    ' Starts answering message boxes and modal forms.
    Public Sub Watch()
        Messages.Clear()
        Answers.Clear()
        OnModal = Nothing
        If Watcher Is Nothing Then
            Watcher = New Timer With {.Interval = 40}
            Watcher.Start()
        End If
    End Sub

    Private Sub Watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(CStr(field.GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
            ElseIf OnModal IsNot Nothing AndAlso Not Handled.Contains(f) Then
                ' Run after this tick, so that the boxes the handler shows are answered too.
                Handled.Add(f)
                Dim act As Func(Of Form, Boolean) = OnModal
                f.BeginInvoke(New Action(Sub() act(f)))
            End If
        Next
    End Sub

    ' Lets the watcher answer a form again when the program shows the same instance once more.
    Public Sub Forget(ByVal f As Form)
        Handled.Remove(f)
    End Sub

    ' Lets the forms handle their pending events.
    Public Sub Pump(Optional ByVal times As Integer = 5)
        For i As Integer = 1 To times
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ' Closes every form a test opened and drops the default instances.
    ' frm_new ends the program (End) when it closes or is disposed; the tests drop those two
    ' handlers first, so that the next test starts with new forms in the same process.
    Public Sub CloseAll()
        Dim events = GetType(System.ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim list = CType(events.GetValue(f), System.ComponentModel.EventHandlerList)
            For Each key In {GetType(System.ComponentModel.Component).GetField("EventDisposed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static),
                             GetType(Form).GetField("FormClosingEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)}
                If key Is Nothing Then Continue For
                Dim d As [Delegate] = list(key.GetValue(Nothing))
                If d Is Nothing Then Continue For
                For Each h As [Delegate] In d.GetInvocationList()
                    If h.Method.DeclaringType Is GetType(frm_new) Then list.RemoveHandler(key.GetValue(Nothing), h)
                Next
            Next
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Handled.Clear()
        Pump()
    End Sub

End Module
