Imports System.IO

' The voice note (winmm stand-in), the profile photo (Form1 over the avicap32/user32 stand-ins),
' the doctor availability board.
<Collection("forms")>
Public Class DeviceTests

    ' Logs asha in and opens patient 1 (Meena) on the Registration tab.
    Private Shared Function OpenPatient() As frm_new
        Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
        ' Patient 1 is written straight into the database, so the registration tab can open on
        ' her.
        TestApp.RunSql(Module1.tdbpath, "insert into Registration(reg_no,reg_name,reg_contactno) values (1,'Meena','9800000001')")
        Dim f As frm_new = Forms.frm_new
        ' Tab 2 is the registration tab.
        f.TabControl1.SelectTab(2)
        f.txt_regno.Text = "1"
        f.txt_name.Text = "Meena"
        Return f
    End Function

    Private Shared Sub Raise(ByVal c As Object, ByVal name As String)
        ' The protected On<Event> method is called through reflection with EventArgs.Empty, so the
        ' control raises its event as if a user had acted; this suits only methods taking a single
        ' EventArgs.
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ProfilePhotoIsSavedAndRecorded()
        Try
            Dim f As frm_new = OpenPatient()
            ' Today's appointment for reg no 1 starts with prof_pic 'N', so the change to 'Y' can
            ' be seen.
            TestApp.RunSql(Module1.tdbpath, "insert into Appointment(appmt_id,appmt_with,appmt_date,appmt_regno,appmt_drname,prof_pic) values (1,'Meena','" & Module1.Insert_Date(Module1.global_date) & "',1,2,'N')")
            Assert.Equal("F", Module1.Video_Device)
            ' Form1 is shown modally; OnModal presses its capture button and returns True.
            TestApp.OnModal = Function(m As Form)
                                  DirectCast(m, Form1).btn_capture.PerformClick()
                                  Return True
                              End Function
            Raise(f.prof_img, "OnDoubleClick")
            Dim pic As String = CStr(TestApp.Scalar("select prof_pic from Registration where reg_no=1"))
            ' The path is stored with backslashes, under StartupDir's Uploads folder and named
            ' after the reg no.
            Assert.Equal(TestApp.StartupDir & "\Uploads\prof_1.bmp", pic)
            ' The backslashes are turned into slashes before the file is opened on this file
            ' system.
            Assert.True(File.Exists(pic.Replace("\", "/")))
            ' A bitmap file begins with the bytes "BM".
            Assert.Equal("BM", Text.Encoding.ASCII.GetString(File.ReadAllBytes(pic.Replace("\", "/")), 0, 2))
            Assert.Equal("Y", TestApp.Scalar("select prof_pic from Appointment where appmt_id=1"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub VoiceNoteIsSavedAndAttached()
        Try
            Dim f As frm_new = OpenPatient()
            f.btn_record.PerformClick()
            f.btn_stop.PerformClick()
            ' The recording is stored against reg no 1 with at_flag 's'.
            Dim saved As String = CStr(TestApp.Scalar("select path from Attachment where regno=1 and at_flag='s'"))
            Assert.StartsWith(Module1.app_path & "\Recording\1-", saved)
            ' The stored path has no extension; the file on disk adds .wav and begins with the
            ' RIFF header.
            Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(saved.Replace("\", "/") & ".wav"), 0, 4))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub VoiceNoteWithoutRegNoIsKeptUnderTheTypedName()
        Try
            Dim f As frm_new = OpenPatient()
            f.txt_regno.Text = ""
            f.txt_name.Text = "Ravi Kumar"
            f.btn_record.PerformClick()
            f.btn_stop.PerformClick()
            ' With no reg no the file is named after the typed name, and no Attachment row is
            ' written.
            Assert.NotEmpty(Directory.GetFiles(Path.Combine(Module1.app_path, "Recording"), "Ravi Kumar-*.wav"))
            Assert.Equal(0L, TestApp.Scalar("select count(*) from Attachment"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DoctorBoardColoursFollowLoginMode()
        Try
            Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
            TestApp.AddUser("ravi", "pw2", "Doctor")
            LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
            Dim f As frm_new = Forms.frm_new
            ' Each box shows a doctor's number and name, with "Dr" only before the logged-in
            ' doctor's name.
            Assert.Equal({"1 - ADMIN", "2 - Dr asha", "3 - ravi"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
            ' asha is with a patient, ravi is free.
            TestApp.RunSql(Module1.tdbpath, "update Login set login_mode='N' where login_srno=2")
            Raise(f.timer_dr, "OnTick")
            ' After a timer tick only asha's box turns red.
            Assert.Equal({Drawing.Color.Green, Drawing.Color.Red, Drawing.Color.Green}, {f.TextBox1.BackColor, f.TextBox2.BackColor, f.TextBox3.BackColor})
            f.TabControl1.SelectTab(2)
            f.btn_pt_next.PerformClick()
            ' After btn_pt_next, the next tick shows asha's box green again.
            Raise(f.timer_dr, "OnTick")
            Assert.Equal(Drawing.Color.Green, f.TextBox2.BackColor)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
