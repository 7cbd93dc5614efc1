Imports System.IO
Imports Mono.Data.Sqlite

' Users, password, set-up, the login screen's panels, and the installation dialog
' (interops frm_SetupInstall) with the licence server that is never there.
<Collection("forms")>
Public Class UserTests

    ' A control of an interops form (its controls are Friend to interops), late-bound.
    Private Shared Function C(ByVal f As Form, ByVal name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Function StoreValue(ByVal col As String) As String
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(TestApp.StartupDir, "interpara.dll"))
            cn.Open()
            Return CStr(New SqliteCommand("select ifnull(" & col & ",'') from db_setup", cn).ExecuteScalar())
        End Using
    End Function

    ' The test's own setup store with the given db_setup row, a fresh installation dialog, and the
    ' login screen shown as the program starts it; onSetup answers the dialog.
    Private Shared Function Start(ByVal row As String, ByVal onSetup As Action(Of Form)) As frm_login
        Dim store As String = Path.Combine(TestApp.StartupDir, "interpara.dll")
        If row IsNot Nothing Then
            File.Delete(store)
            TestApp.RunSql(store, File.ReadAllText(Path.Combine(TestApp.RepoRoot, "001_CDMS/src/data/setup.sql")) & ";" & row)
        End If
        Module1.frm_SetupInstall = New interops.frm_SetupInstall
        Module1.Flag_Data = "ACC"
        TestApp.OnModal = Function(f As Form)
                              If TypeOf f IsNot interops.frm_SetupInstall Then Return False
                              Try
                                  onSetup(f)
                              Catch ex As Exception
                                  TestApp.Messages.Add(ex.ToString())
                                  f.Close()
                              End Try
                              Return True
                          End Function
        Forms.frm_login.Show()
        TestApp.OnModal = Nothing
        Return Forms.frm_login
    End Function

    Private Shared Sub Finish()
        TestApp.CloseAll()
        Module1.frm_SetupInstall = New interops.frm_SetupInstall
        Module1.Flag_Data = "ACC"
    End Sub

    ' Runs the login screen's button and answers the modal form it opens (a new instance: the
    ' watcher answers each form once).
    Private Shared Sub OnForm(Of T As Form)(ByVal btn As Button, ByVal act As Action(Of T))
        If GetType(T) Is GetType(frm_newuser) Then Forms.frm_newuser = Nothing
        If GetType(T) Is GetType(frm_SetUp) Then Forms.frm_SetUp = Nothing
        TestApp.OnModal = Function(f As Form)
                              If TypeOf f IsNot T Then Return False
                              act(CType(f, T))
                              Return True
                          End Function
        btn.PerformClick()
        TestApp.OnModal = Nothing
    End Sub

    ' Edit User, opened after a New User in the same session of the login screen (the same form),
    ' loads the user typed on the login screen and saves the change; only a name typed in Add mode
    ' is checked as taken.
    <Fact>
    Public Sub EditUserLoadsTheLoggedUser()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            frm.txt_uname.Text = "asha" : frm.txt_pwd.Text = "pw1"
            frm.btn_help.PerformClick()
            Dim loaded As String = ""
            TestApp.Forget(Forms.frm_newuser)
            TestApp.OnModal = Function(f As Form)
                                  Dim nu = CType(f, frm_newuser)
                                  loaded = nu.txt_drname.Text & "/" & nu.txtdays.Text & "/" & nu.txt_user_name.Enabled
                                  nu.txtqualification.Focus() : nu.txtqualification.Text = "MBBS"
                                  nu.btn_login.PerformClick()
                                  If nu.Visible Then nu.btn_cancel_user.PerformClick()
                                  Return True
                              End Function
            frm.btn_change_user.PerformClick()
            Assert.Equal("Dr asha/10/False", loaded)
            Assert.DoesNotContain("This user already exits", TestApp.Messages)
            Assert.Equal("MBBS", TestApp.Scalar("select qualification from Login where user_name='asha'"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' New User rules: required fields, a name already taken, and the shift times.
    <Fact>
    Public Sub NewUserRules()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            frm.btn_help.PerformClick()
            TestApp.Messages.Clear()
            Dim kept As New List(Of String)
            OnForm(Of frm_newuser)(frm.Button1, Sub(nu)
                                                    nu.btn_login.PerformClick()
                                                    nu.txt_user_name.Focus() : nu.txt_user_name.Text = "ASHA"
                                                    nu.txt_user_pwd.Focus()
                                                    kept.Add(nu.txt_user_name.Text)
                                                    nu.txt_shift1_from.Focus() : nu.txt_shift1_from.Text = "06:00"
                                                    nu.txt_shift1_to.Focus()
                                                    kept.Add(nu.txt_shift1_from.Text)
                                                    nu.txt_shift1_from.Focus() : nu.txt_shift1_from.Text = "09:00"
                                                    nu.txt_shift1_to.Focus() : nu.txt_shift1_to.Text = "08:45"
                                                    nu.txt_shift2_from.Focus()
                                                    kept.Add(nu.txt_shift1_to.Text)
                                                    nu.txt_shift1_to.Focus() : nu.txt_shift1_to.Text = "09:30"
                                                    nu.txt_shift2_from.Focus()
                                                    kept.Add(nu.txt_shift1_to.Text)
                                                    nu.txt_shift1_to.Focus() : nu.txt_shift1_to.Text = "12:00"
                                                    nu.txt_shift2_from.Focus() : nu.txt_shift2_from.Text = "11:00"
                                                    nu.txt_shift2_to.Focus()
                                                    kept.Add(nu.txt_shift1_to.Text & "," & nu.txt_shift2_from.Text)
                                                    nu.btn_cancel_user.PerformClick()
                                                End Sub)
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("Please Enter Following Data") AndAlso m.Contains(".Doctor Name") AndAlso m.Contains(".Work As"))
            Assert.Contains("This user already exits", TestApp.Messages)
            Assert.Contains("Invalid Time", TestApp.Messages)
            Assert.Contains(" To Time Must be Greater Than From Time ", TestApp.Messages)
            Assert.Contains("Second shift from time must be greater than first shift to time", TestApp.Messages)
            Assert.Equal(New String() {"", "", "", "09:30", "12:00,"}, kept.Select(Function(s) s.Replace(" ", "").Trim(":"c)).ToArray())
            Assert.Equal(1L, TestApp.Scalar("select count(*) from Login where user_name='asha'"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Change Password; a wrong old password is "Invalid User" and changes nothing.
    <Fact>
    Public Sub ChangePassword()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            frm.btn_help.PerformClick()
            TestApp.Messages.Clear()
            OnForm(Of frm_change_pwd)(frm.btn_chg_pwd, Sub(cp)
                                                           cp.txt_uname.Text = "asha" : cp.txt_old_pwd.Text = "nope" : cp.txt_new_pwd.Text = "x"
                                                           cp.btn_chng_pwd.PerformClick()
                                                           cp.txt_uname.Text = "asha" : cp.txt_old_pwd.Text = "pw1" : cp.txt_new_pwd.Text = "pw9"
                                                           cp.btn_chng_pwd.PerformClick()
                                                           cp.Button1.PerformClick()
                                                       End Sub)
            Assert.Equal(New String() {"Invalid User", "Password change Successfully"}, TestApp.Messages.Where(Function(m) m.Contains("User") OrElse m.Contains("Password")).ToArray())
            frm.Button4.PerformClick()
            LoginTests.LogIn(frm, "asha", "pw9", "Doctor")
            Assert.True(Forms.MDI.Visible)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' ADMIN's Set Up saves twice (insert or update) and reloads; what its hidden boxes hold
    ' (doctor, fees, shifts) survives the saves.
    <Fact>
    Public Sub SetUpSavesAndReloads()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            TestApp.RunSql(Module1.tdbpath, "update setup set doctor_name='Dr Rao',fees=200,shift1_from='0900',shift1_to='1200',sms_id='SUNCLN',bday_sms='T',bd_auto=NULL")
            frm.txt_uname.Text = "ADMIN" : frm.txt_pwd.Text = "admin"
            frm.btn_help.PerformClick()
            Assert.True(frm.Button2.Enabled)
            TestApp.Messages.Clear()
            Dim auto As Boolean, back As String = ""
            OnForm(Of frm_SetUp)(frm.Button2, Sub(su)
                                                  auto = su.rb_bd_auto.Checked
                                                  su.txtcname.Text = "Sun Clinic" : su.txtcadd1.Text = "1 Main Rd" : su.txt_sms_uid.Text = "sunuser"
                                                  su.btn_Save.PerformClick()
                                                  su.btn_Save.PerformClick()
                                                  su.btn_exit.PerformClick()
                                              End Sub)
            OnForm(Of frm_SetUp)(frm.Button2, Sub(su)
                                                  back = su.txtcname.Text & "/" & su.txt_sms_uid.Text & "/" & su.txt_sms_sendid.Text
                                                  su.btn_exit.PerformClick()
                                              End Sub)
            Assert.True(auto)
            Assert.Equal(New String() {"Save Record", "Save Record"}, TestApp.Messages.ToArray())
            Assert.Equal("Sun Clinic/sunuser/SUNCLN", back)
            Assert.Equal("Dr Rao|200|0900|1200|SUNCLN", TestApp.Scalar("select doctor_name||'|'||cast(fees as int)||'|'||shift1_from||'|'||shift1_to||'|'||sms_id from setup"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Set Up rule: the second shift starts after the first one ends, whatever its own end. (Set Up's
    ' designer hides its shift boxes; they are shown here to reach the form's own checks.)
    <Fact>
    Public Sub SetUpSecondShiftAfterFirst()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            frm.txt_uname.Text = "ADMIN" : frm.txt_pwd.Text = "admin"
            frm.btn_help.PerformClick()
            TestApp.Messages.Clear()
            Dim kept As New List(Of String)
            OnForm(Of frm_SetUp)(frm.Button2, Sub(su)
                                                  For Each t In {su.txt_shift1_from, su.txt_shift1_to, su.txt_shift2_from, su.txt_shift2_to}
                                                      t.Visible = True
                                                  Next
                                                  su.txt_shift1_from.Focus() : su.txt_shift1_from.Text = "09:00"
                                                  su.txt_shift1_to.Focus() : su.txt_shift1_to.Text = "12:00"
                                                  su.txt_shift2_from.Focus() : su.txt_shift2_from.Text = "14:00"
                                                  su.txt_shift2_to.Focus() : su.txt_shift2_to.Text = "18:00"
                                                  su.txt_shift2_from.Focus() : su.txt_shift2_to.Focus()
                                                  kept.Add(su.txt_shift2_from.Text)
                                                  su.txt_shift2_from.Focus() : su.txt_shift2_from.Text = "11:30"
                                                  su.txt_shift2_to.Focus()
                                                  kept.Add(su.txt_shift2_from.Text.Replace(" ", "").Trim(":"c))
                                                  su.btn_exit.PerformClick()
                                              End Sub)
            Assert.Equal(New String() {"14:00", ""}, kept.ToArray())
            Assert.Equal(New String() {"after noon from time must be greater than morning to time"}, TestApp.Messages.ToArray())
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Help panel (Set Up only for ADMIN), About panel and back.
    <Fact>
    Public Sub AboutAndHelpPanels()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            frm.txt_uname.Text = "asha" : frm.txt_pwd.Text = "pw1"
            frm.btn_help.PerformClick()
            Assert.False(frm.Button2.Enabled)
            Assert.True(frm.GroupBox3.Visible AndAlso Not frm.GroupBox2.Visible)
            frm.Button3.PerformClick()
            Assert.True(frm.gp_cdms.Visible AndAlso Not frm.GroupBox3.Visible)
            frm.btn_ok.PerformClick()
            Assert.True(frm.GroupBox3.Visible AndAlso Not frm.gp_cdms.Visible)
            frm.Button4.PerformClick()
            Assert.True(frm.GroupBox2.Visible AndAlso Not frm.GroupBox3.Visible)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Not Yet, offered when the store says prj_activate = 'A', stamps the demo and goes on.
    ' Installed 40 days ago (the store's stamp and the database's install_date, which LOGIN counts
    ' from), the demo has expired: LOGIN is refused and the program ends.
    <Fact>
    Public Sub NotYetInstallsTheDemo()
        Try
            TestApp.Watch()
            Dim db As String = TestApp.NewDatabase()
            Dim frm As frm_login = Start("insert into db_setup(prj_activate,db_host) values('A','" & db & "')",
                                         Sub(f) C(f, "btn_ny").PerformClick())
            Assert.Contains("Installation of Demoverson Complete", TestApp.Messages)
            Assert.Equal("D" & Now.ToString("yyyyMMdd"), StoreValue("prj_type||prj_instdate"))
            TestApp.AddUser("asha", "pw1", "Doctor")
            LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
            Assert.True(Forms.MDI.Visible)
            Finish()
            TestApp.Watch()
            Dim back As String = Now.AddDays(-40).ToString("yyyyMMdd")
            TestApp.RunSql(Path.Combine(TestApp.StartupDir, "interpara.dll"), "update db_setup set prj_instdate='" & back & "'")
            TestApp.RunSql(db, "update setup set install_date='" & back & "'")
            frm = Start(Nothing, Sub(f) C(f, "btn_ny").PerformClick())
            LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
            Assert.Contains(TestApp.Messages, Function(m) m.StartsWith("Your demo version is expired"))
            Assert.True(frm.IsDisposed)
            Assert.False(Forms.MDI.Visible)
        Finally
            Finish()
        End Try
    End Sub

    ' The installation dialog closed by its close box, nothing registered, ends the program as
    ' Cancel does, within the login screen's Load (showing it then fails, as at the start): no
    ' login screen is left for LOGIN, nor any other window.
    <Fact>
    Public Sub ClosingTheInstallationDialogEnds()
        Try
            TestApp.Watch()
            Dim db As String = TestApp.NewDatabase()
            Dim frm As frm_login = Forms.frm_login
            Record.Exception(Function() Start("insert into db_setup(db_host) values('" & db & "')", Sub(f) f.Close()))
            Assert.True(frm.IsDisposed)
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) f.Visible)
        Finally
            Finish()
        End Try
    End Sub

    ' The DSN choice opens the DSN (an unknown one is refused), is saved, and after a restart
    ' the login screen reads its user through ODBC (the wrong password, then the right one filling
    ' Work As), and so do the screens of the main window.
    <Fact>
    Public Sub DsnChoiceIsUsedAfterRestart()
        Try
            TestApp.Watch()
            Dim db As String = TestApp.NewDatabase()
            TestApp.AddUser("asha", "pw1", "Doctor")
            Dim ini As String = Path.Combine(Path.GetDirectoryName(db), "odbc.ini")
            File.WriteAllText(ini, "[cdms_dsn]" & vbLf & "Driver=Microsoft Access Driver (*.mdb)" & vbLf & "Database=" & db & vbLf)
            Environment.SetEnvironmentVariable("ODBCINI", ini)
            ' A store that is not registered yet: the dialog stays; its database part is shown as
            ' Registration would show it (and mark the form registered).
            Dim row As String = "insert into db_setup(prj_activate,prj_instdate,db_host) values('A','20240101','" & db & "')"
            Start(row, Sub(f)
                           C(f, "GroupBox_dbinstalation").Visible = True
                           f.GetType().GetField("status", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, "Y")
                           C(f, "opt_dsnacc").Checked = True
                           C(f, "txt_server").Focus()
                           C(f, "txt_server").Text = "no_dsn"
                           C(f, "btn_savedb").Focus()
                           C(f, "txt_server").Focus()
                           C(f, "txt_server").Text = "cdms_dsn"
                           C(f, "btn_savedb").Focus()
                           C(f, "btn_savedb").PerformClick()
                       End Sub)
            Assert.Equal({"Invalid Server", "Installation Complete Please Restart Application"}, TestApp.Messages)
            Assert.Equal("ACCODBC|cdms_dsn", StoreValue("db_flag||'|'||db_host"))
            Finish()
            TestApp.Watch()
            Dim frm As frm_login = Start(Nothing, Sub(f) C(f, "btn_ny").PerformClick())
            Assert.Equal("ACCODBC", Module1.Flag_Data)
            LoginTests.LogIn(frm, "asha", "wrong", "Doctor")
            Assert.Contains("Invalid Login", TestApp.Messages)
            frm.cmb_work_as.Text = ""
            frm.txt_uname.Focus() : frm.txt_uname.Text = "asha"
            frm.txt_pwd.Focus() : frm.txt_pwd.Text = "pw1"
            frm.cmb_work_as.Focus()
            Assert.Equal("Doctor", frm.cmb_work_as.Text)
            Assert.True(frm.btn_help.Enabled)
            ' Past the login, frm_new's doctor list (Ucase) and the patient search (Left, TOP).
            TestApp.RunSql(db, "insert into Registration(reg_no,reg_name) values(1,'Anil');insert into Registration_d(reg_no,examination_date,check_by) values(1,'20240101',2)")
            frm.btn_login.PerformClick() : TestApp.Pump()
            Assert.Equal("2 - asha", Forms.frm_new.TextBox2.Text)
            Forms.frm_new.TabControl1.SelectedIndex = 2 : Forms.frm_new.btn_add_reg.PerformClick()
            Forms.frm_new.txt_ptname.Text = "Anil" : Forms.frm_new.btn_search.PerformClick() : TestApp.Pump()
            Assert.Equal("Anil", Forms.frm_new.txt_name.Text)
            Assert.Equal(ConnectionState.Open, Module1.odbccon.State)
        Finally
            Finish()
            Environment.SetEnvironmentVariable("ODBCINI", Nothing)
        End Try
    End Sub

End Class
