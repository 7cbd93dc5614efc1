Imports System.IO
Imports Mono.Data.Sqlite

' Uninstall against the licence server stand-in (stubs/licence/refuse.py
' on 127.0.0.1:1433), which refuses every login: it refuses at once and nothing changes.
<Collection("forms")>
Public Class LicenceTests

    ' Starts the stand-in on port 1433 and kills it at the end.
    Private Class Refuser
        Implements IDisposable
        Private ReadOnly proc As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", """" & Path.Combine(TestApp.RepoRoot, "stubs/licence/refuse.py") & """ 1433") With {.UseShellExecute = False, .RedirectStandardOutput = True})

        Public Sub New()
            Assert.Equal("ready 1433", proc.StandardOutput.ReadLine())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not proc.HasExited Then proc.Kill()
            proc.WaitForExit()
        End Sub
    End Class

    Private Shared Function StoreValue(ByVal col As String) As String
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(TestApp.StartupDir, "interpara.dll"))
            cn.Open()
            Return CStr(New SqliteCommand("select ifnull(" & col & ",'') from db_setup", cn).ExecuteScalar())
        End Using
    End Function

    ' On an empty store the licence dialog asks for a key; the licence server refuses it:
    ' "Server Not Found", nothing registered, and the program is told to end.
    <Fact>
    Public Sub RegistrationIsRefused()
        Try
            TestApp.Watch()
            TestApp.NewDatabase()
            Dim store As String = Path.Combine(TestApp.StartupDir, "interpara.dll")
            File.Delete(store)
            TestApp.RunSql(store, File.ReadAllText(Path.Combine(TestApp.RepoRoot, "001_CDMS/src/data/setup.sql")))
            Dim dlg As New interops.frm_SetupInstall
            dlg.Show()
            TestApp.Pump()
            dlg.Controls.Find("txt_licno", True)(0).Text = "KEY-1"
            dlg.Controls.Find("txt_cname", True)(0).Text = "Sun Clinic"
            dlg.Controls.Find("txt_cadd", True)(0).Text = "1 Main Rd"
            Using New Refuser()
                CType(dlg.Controls.Find("btn_next", True)(0), Button).PerformClick()
            End Using
            TestApp.Pump()
            Assert.Equal("Server Not Found", TestApp.Messages(0))
            Assert.NotEqual("Y", StoreValue("db_licno_check"))
            Assert.Equal("", StoreValue("db_licence_no"))
            Assert.False(dlg.Visible)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Uninstall goes to the licence server first; refused, the installation stays as it was.
    <Fact>
    Public Sub UninstallIsRefused()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            TestApp.RunSql(Path.Combine(TestApp.StartupDir, "interpara.dll"), "update db_setup set db_licence_no='KEY-1'")
            frm.btn_help.PerformClick()
            TestApp.Messages.Clear()
            Dim took As New Stopwatch
            TestApp.OnModal = Function(f As Form)
                                  Dim un = TryCast(f, frm_uninstall)
                                  If un Is Nothing Then Return False
                                  took.Start()
                                  un.btn_uninstall.PerformClick()
                                  took.Stop()
                                  Return True
                              End Function
            Using New Refuser()
                frm.btn_uninstall.PerformClick()
            End Using
            Assert.InRange(took.ElapsedMilliseconds, 1, 10000)
            Assert.Equal(New String() {"Server Not Found"}, TestApp.Messages.ToArray())
            Assert.Equal("YKEY-1A", StoreValue("db_licno_check||db_licence_no||prj_activate"))
            Assert.False(Forms.frm_uninstall.Visible)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
