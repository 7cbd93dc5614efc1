Imports System.IO
Imports System.Net

' The SMS reminders (gateway stand-in) and the mails of cancel, reopen and the E-mail form (SMTP stand-in).
<Collection("forms")>
Public Class ReminderTests

    ' A stand-in server of stubs/ on a free port, its records in its own temp folder.
    Friend Class StandIn
        Implements IDisposable
        ''' <summary>
        ''' A fresh folder per instance, named with a GUID in the "N" form (32 hex digits, no
        ''' hyphens), so two instances never share records. The script is given this path and writes
        ''' into it, and Sms and MailTo read their results back from it.
        ''' </summary>
        Public ReadOnly Store As String = Path.Combine(Path.GetTempPath(), "cdms-standin-" & Guid.NewGuid().ToString("N"))
        Public ReadOnly Port As Integer
        Private ReadOnly proc As Process

        ''' <summary>
        ''' Starts the given script on a free loopback port and blocks until it reports ready. For
        ''' an SMS script it also routes every WebRequest to that port. For a mail script it also
        ''' trusts the certificate the script wrote.
        ''' </summary>
        Public Sub New(ByVal script As String)
            ' Binding to port 0 makes the OS pick an unused port, which is read back from
            ' LocalEndpoint. The listener is then stopped so the script can bind the same port.
            Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
            l.Start()
            Port = CType(l.LocalEndpoint, IPEndPoint).Port
            l.Stop()
            ' The script path and the store path are each wrapped in quotes so spaces survive.
            ' UseShellExecute must be False for RedirectStandardOutput to work.
            proc = Process.Start(New ProcessStartInfo("/usr/bin/python3", """" & Path.Combine(TestApp.RepoRoot, script) & """ """ & Store & """ " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' ReadLine waits for the script's first output line. The assertion fails if the script
            ' exits or prints anything but "ready", so no test sends before the server listens.
            Assert.StartsWith("ready", proc.StandardOutput.ReadLine())
            ' The proxy sends every WebRequest to the script, whatever host the program dials.
            ' Dispose sets it back to Nothing.
            If script.Contains("sms") Then WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Port)
            ' The README's trust step for the mail stand-in's certificate.
            If script.Contains("mail") Then Process.Start(New ProcessStartInfo("cert-sync", "--quiet --user " & Path.Combine(Store, "cert.pem")) With {.UseShellExecute = False}).WaitForExit()
        End Sub

        ' sms.txt: to, tab, message, tab, query; one line per request.
        Public Function Sms() As String()()
            ' Each request is one line of sms.txt. After splitting, field 0 is the number, field 1
            ' the message and field 2 the query string.
            Dim f As String = Path.Combine(Store, "sms.txt")
            ' When no request has arrived the file does not exist; an empty array is returned so
            ' callers see a Length of 0 instead of an exception.
            If Not File.Exists(f) Then Return New String()() {}
            Return File.ReadAllLines(f).Select(Function(x) x.Split(ControlChars.Tab)).ToArray()
        End Function

        ' The envelope recipients of each kept message, in order.
        Public Function MailTo() As String()
            ' Files are taken in order of file name. The second line (index 1) of each .eml is
            ' read and its "X-Envelope-To: " prefix is cut off, so this relies on that header
            ' being on line two.
            Return Directory.GetFiles(Store, "*.eml").OrderBy(Function(x) x).Select(Function(x) File.ReadAllLines(x)(1).Substring("X-Envelope-To: ".Length)).ToArray()
        End Function

        ''' <summary>
        ''' Clears the process-wide proxy first so later tests' web requests are not redirected. It
        ''' then kills the script if it is still running and waits for it to exit.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            WebRequest.DefaultWebProxy = Nothing
            If Not proc.HasExited Then proc.Kill()
            proc.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' Creates user asha with the Doctor role, logs in, and returns the main form that the login
    ''' opened.
    ''' </summary>
    Private Shared Function Doctor() As frm_new
        Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
        Return Forms.frm_new
    End Function

    ' A day after today, dd/MM/yyyy.
    Private Shared ReadOnly Tomorrow As String = Now.AddDays(1).ToString("dd/MM/yyyy")

    ''' <summary>
    ''' rows is a raw VALUES list appended after the column list, so each tuple must follow that
    ''' order. In the tests, a status of NULL or '' marks an open appointment and 'C' a cancelled
    ''' one.
    ''' </summary>
    Private Shared Sub Appointments(ByVal rows As String)
        TestApp.RunSql(Module1.tdbpath, "insert into Appointment(appmt_id,appmt_with,appmt_contact,appmt_email,appmt_date,appmt_time,appmt_shift,appmt_drname,appmt_status) values " & rows)
    End Sub

    <Fact>
    Public Sub BirthdaySmsGoesToEachNumberOnceADay()
        Using gw As New StandIn("stubs/sms/pushsms.py")
            Try
                ' The gateway password as typed in Set Up, with characters that a URL reserves.
                Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
                TestApp.RunSql(Module1.tdbpath, "update setup set sms_upwd='pw#1&2'")
                LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
                Dim f As frm_new = Forms.frm_new
                ' Keeps the last four characters of the Insert_Date output, the month and day,
                ' after the year 1980. For example, 20260315 gives 19800315, so the birthday
                ' always falls on the program's current date.
                Dim dob As String = "1980" & Strings.Right(Module1.Insert_Date(Module1.global_date), 4)
                ' Patients 1 and 2 have today's birthday and a number. Patient 3 has the birthday
                ' but an empty number. Patient 4 has a number but a 1 January birthday.
                TestApp.RunSql(Module1.tdbpath, "insert into Registration(reg_no,reg_name,reg_contactno,reg_dob) values (1,'Meena','9800000001','" & dob & "'),(2,'Ravi','9800000002','" & dob & "'),(3,'Nandu','','" & dob & "'),(4,'Uma','9800000004','19800101')")
                ' A gateway that can't be reached is told, and nothing is logged as sent.
                WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:1")
                TestApp.Messages.Clear()
                f.btn_alert.PerformClick()
                f.btn_bday_send.PerformClick()
                ' The unreachable port yields exactly one message. An empty Sms table means the
                ' later real send is not refused as a repeat.
                Assert.Equal(1, TestApp.Messages.Count)
                Assert.Equal(0L, TestApp.Scalar("select count(*) from Sms"))
                WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & gw.Port)
                f.btn_alert.PerformClick()
                f.btn_bday_send.PerformClick()
                Dim sent = gw.Sms()
                ' Only the two patients with both a matching birthday and a number are sent to, in
                ' reg_no order.
                Assert.Equal({"9800000001", "9800000002"}, sent.Select(Function(x) x(0)))
                Assert.All(sent, Sub(x) Assert.Contains("&password=pw%231%262&", x(2)))
                ' The message must match exactly, including its trailing space.
                Assert.All(sent, Sub(x) Assert.Equal("Many Many Happy Returns of the day ", x(1)))
                ' A second send the same day is refused.
                f.btn_alert.PerformClick()
                f.btn_bday_send.PerformClick()
                Assert.Contains("SMS Already Send", TestApp.Messages)
                Assert.Equal(2, gw.Sms().Length)
            Finally
                ' Closing the forms inside Finally runs even when an assertion fails, and before
                ' Using disposes the server.
                TestApp.CloseAll()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentReminderGoesToEachOpenAppointment()
        Using gw As New StandIn("stubs/sms/pushsms.py")
            Try
                Dim f As frm_new = Doctor()
                ' d is tomorrow in the format the database stores, used both in the seeded rows
                ' and in the Sms check.
                Dim d As String = Module1.Insert_Date(Tomorrow)
                ' Three numbers on one host: each response must be closed for the third to go.
                Appointments("(1,'Meena','9800000001','','" & d & "','1030','M',2,NULL),(2,'Ravi','9800000002','','" & d & "','1100','M',2,''),(3,'Uma','9800000003','','" & d & "','1130','M',2,NULL),(4,'Gone','9800000009','','" & d & "','1200','M',2,'C')")
                ' Opens the reminder panel, types the date as a user would (dd/MM/yyyy), then
                ' confirms.
                f.btn_appmt_alert.PerformClick()
                f.txt_app_alert.Text = Tomorrow
                f.btn_ok_app.PerformClick()
                Dim sent = gw.Sms()
                Assert.Equal({"9800000001", "9800000002", "9800000003"}, sent.Select(Function(x) x(0)))
                ' The stored time '1030' is shown as "10:30", after three spaces and followed by
                ' one space.
                Assert.Equal("We are pleased to inform you that appointment of Meena are having at " & Tomorrow & "   10:30 ", sent(0)(1))
                Assert.Equal(1L, TestApp.Scalar("select count(*) from Sms where sms_id='AP' and sms_date='" & d & "'"))
                f.btn_appmt_alert.PerformClick()
                f.btn_ok_app.PerformClick()
                Assert.Contains("SMS Already Send", TestApp.Messages)
            Finally
                TestApp.CloseAll()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FollowupReminderGoesToThePatientsDue()
        Using gw As New StandIn("stubs/sms/pushsms.py")
            Try
                Dim f As frm_new = Doctor()
                Dim d As String = Module1.Insert_Date(Tomorrow)
                ' Patient 1's follow_up is tomorrow and patient 2's is far off, so only patient 1
                ' is due.
                TestApp.RunSql(Module1.tdbpath, "insert into Registration(reg_no,reg_name,reg_contactno) values (1,'Meena','9800000001'),(2,'Ravi','9800000002');" &
                               "insert into Registration_d(reg_no,examination_date,follow_up) values (1,'20200101','" & d & "'),(2,'20200101','20990101')")
                f.btn_followup_alert.PerformClick()
                f.txt_folo_alert.Text = Tomorrow
                f.btn_folo_alert.PerformClick()
                Dim sent = gw.Sms()
                Assert.Equal({"9800000001"}, sent.Select(Function(x) x(0)))
                ' The message has two spaces before the date.
                Assert.Contains("your re-examine date is  " & Tomorrow & " .So you may plan", sent(0)(1))
            Finally
                TestApp.CloseAll()
            End Try
        End Using
    End Sub

    ' The cancellation panel's mail settings, as typed.
    Private Shared Sub MailPanel(ByVal f As frm_new, ByVal smtp As StandIn)
        ' Selects the doctor whose appointments (appmt_drname 2) are acted on; the filling of
        ' every field is shared by cancel and reopen.
        f.cmb_doctor2.Text = "Dr asha"
        f.chl_all.Checked = True
        f.rb_true.Checked = True
        f.txt_hostname.Text = "localhost"
        f.txt_portno.Text = CStr(smtp.Port)
        f.txt_senderid.Text = "clinic@gmail.com"
        f.txt_senderpwd.Text = "pw"
        f.txt_mssg.Text = "The doctor is away."
        ' Focusing the date box, setting it, then moving focus away raises its enter and leave
        ' events, as typing in the form would.
        f.txt_cancel_appmt.Focus()
        f.txt_cancel_appmt.Text = Tomorrow
        f.txt_mssg.Focus()
    End Sub

    <Fact>
    Public Sub CancelAndReopenMailThePatients()
        Using smtp As New StandIn("stubs/mail/smtpd.py")
            Try
                Dim f As frm_new = Doctor()
                Dim d As String = Module1.Insert_Date(Tomorrow)
                ' Another doctor's appointments that day, one cancelled before, are not this doctor's.
                Appointments("(1,'Meena','','meena@example.com','" & d & "','1030','M',2,NULL),(2,'Ravi','','','" & d & "','1100','M',2,NULL),(3,'Uma','','uma@example.com','" & d & "','1130','E',2,NULL)," &
                             "(4,'Kiran','','kiran@example.com','" & d & "','1030','M',1,'C'),(5,'Anil','','anil@example.com','" & d & "','1100','M',1,'')")
                ' Tab index 1 holds the cancellation controls.
                f.TabControl1.SelectedIndex = 1
                f.btn_cancellation.PerformClick()
                MailPanel(f, smtp)
                f.btn_appmt_cancelation.PerformClick()
                Assert.Contains("Appointments Cancelled", TestApp.Messages)
                ' A single message goes to both recipients, comma-separated. Ravi has no e-mail,
                ' and Kiran and Anil belong to doctor 1, so they are left out.
                Assert.Equal({"meena@example.com, uma@example.com"}, smtp.MailTo())
                ' The reopened appointments get the reopen mail.
                f.Button3.PerformClick()
                MailPanel(f, smtp)
                f.BTN_REOPEN.PerformClick()
                Assert.Contains("Reopen Cancelled Appointment", TestApp.Messages)
                Assert.Equal(0L, TestApp.Scalar("select count(*) from Appointment where appmt_status='C' and appmt_drname=2"))
                ' A second message, with the same recipients, sorts after the first.
                Assert.Equal({"meena@example.com, uma@example.com", "meena@example.com, uma@example.com"}, smtp.MailTo())
            Finally
                TestApp.CloseAll()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EmailGoesToTheCheckedContacts()
        Using smtp As New StandIn("stubs/mail/smtpd.py")
            Try
                ' Logging in provides the MDI parent; the returned form is not used.
                Doctor()
                TestApp.RunSql(Module1.tdbpath, "insert into contact(cname,email) values ('A','a@example.com'),('B','b@example.com'),('C','c@example.com')")
                Dim m As frm_email = Forms.frm_email
                ' Sets the MDI parent before Show so the form opens inside the main window.
                m.MdiParent = Forms.MDI
                m.Show()
                m.lst_name.SetItemChecked(1, True)
                m.lst_name.SetItemChecked(3, True)
                m.txt_hostname.Text = "localhost"
                m.txt_portno.Text = CStr(smtp.Port)
                m.txt_from.Text = "clinic@gmail.com"
                m.txt_pwd.Text = "pw"
                m.txt_sub.Text = "Camp"
                m.txt_body.Text = "Free check-up on Sunday."
                m.btn_send.PerformClick()
                Assert.Contains("Message Send Successfully..", TestApp.Messages)
                Assert.Equal({"a@example.com, c@example.com"}, smtp.MailTo())
            Finally
                TestApp.CloseAll()
            End Try
        End Using
    End Sub

End Class
