' The start, a user made by New User, the login that reaches the MDI with frm_new.
<Collection("forms")>
Public Class LoginTests

    ' Shows frm_login as the program starts it and makes a user through frm_newuser's own Save.
    Friend Shared Function StartWithUser(ByVal name As String, ByVal pwd As String, ByVal workAs As String) As frm_login
        ' The database is made and registered, and TestApp.Watch runs, all before frm_login is
        ' shown, so the form's first load already reads this test's store.
        Dim db As String = TestApp.NewDatabase()
        TestApp.RegisterStore(db)
        TestApp.Watch()
        Dim frm As frm_login = Forms.frm_login
        frm.Show()
        ' The handler acts only on a frm_newuser. For any other modal form it returns False and
        ' leaves that form untouched.
        TestApp.OnModal = Function(f As Form)
                              Dim nu = TryCast(f, frm_newuser)
                              If nu Is Nothing Then Return False
                              nu.txt_user_name.Text = name
                              nu.txt_user_pwd.Text = pwd
                              nu.txt_drname.Text = "Dr " & name
                              nu.cmb_work_as.Text = workAs
                              nu.txtdays.Text = "10"
                              ' Focus moves to the button before the click, so the last text box
                              ' loses focus as it would under a real mouse click.
                              nu.btn_login.Focus()
                              nu.btn_login.PerformClick()
                              Return True
                          End Function
        ' The Help panel opens for a doctor whose name and password check out: the shipped ADMIN.
        frm.Activate()
        ' Each box gets focus before its text is set, so the fields are entered in the order a
        ' user would tab through them.
        frm.txt_uname.Focus()
        frm.txt_uname.Text = "ADMIN"
        frm.txt_pwd.Focus()
        frm.txt_pwd.Text = "admin"
        frm.cmb_work_as.Focus()
        frm.btn_help.PerformClick()
        frm.Button1.PerformClick()
        ' The handler is cleared as soon as the new user is saved, so later modal forms are not
        ' filled in as new users.
        TestApp.OnModal = Nothing
        frm.Button4.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' LogIn sets the fields without moving focus, then pumps so any message or window opened by
    ''' the login is handled before the caller asserts.
    ''' </summary>
    Friend Shared Sub LogIn(ByVal frm As frm_login, ByVal name As String, ByVal pwd As String, ByVal workAs As String)
        frm.txt_uname.Text = name
        frm.txt_pwd.Text = pwd
        frm.cmb_work_as.Text = workAs
        frm.btn_login.PerformClick()
        TestApp.Pump()
    End Sub

    <Fact>
    Public Sub NewUserLogsInToTheMainWindow()
        Try
            Dim frm As frm_login = StartWithUser("asha", "pw1", "Doctor")
            Assert.Contains("User Created", TestApp.Messages)
            ' A wrong password for an existing name must be refused.
            LogIn(frm, "asha", "wrong", "Doctor")
            Assert.Contains("Invalid Login", TestApp.Messages)
            ' The name typed in upper case still logs in, so the name match does not depend on
            ' case. The doctor name given at creation ("Dr " plus the name) becomes
            ' Module1.drname.
            LogIn(frm, "ASHA", "pw1", "Doctor")
            Assert.True(Forms.MDI.Visible)
            Assert.Same(Forms.MDI, Forms.frm_new.MdiParent)
            Assert.Equal("Dr asha", Module1.drname)
        Finally
            ' CloseAll runs even when an assert fails, so the next test in the "forms" collection
            ' starts with no forms left open.
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EmptyFieldsAreNamed()
        Try
            ' Blank name and password are refused. The message names each missing field, including
            ' User Name.
            Dim frm As frm_login = StartWithUser("ravi", "pw2", "Staff")
            LogIn(frm, "", "", "Staff")
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("Please Enter Following Data") AndAlso m.Contains("User Name"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
