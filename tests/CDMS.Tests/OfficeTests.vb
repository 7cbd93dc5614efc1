Imports System.ComponentModel
Imports System.IO

' Address book, diary, e-mail with the contact search, address print.
<Collection("forms")>
Public Class OfficeTests

    ''' <summary>
    ''' Four contacts with fixed ids fill all 21 columns. The third has the h-prefixed columns
    ''' filled and country "Uk". The fourth has no e-mail and no mobile.
    ''' </summary>
    Private Const Contacts As String = "insert into contact(id1,cname,email,city,country,mobile,tel,address,pin,category,bgroup,dob,state,fax,business,hcname,haddress,hcity,hstate,hcontry,hbusiness) values" &
        "(1,'Ravi Kumar','ravi@mail.com','Mumbai','India','9800000001','','Link Road','400001','Doctor','','','','','','','','','','','')," &
        "(2,'Sita Rao','sita@clinic.org','Pune','India','9800000002','','Mall Road','411001','Patient','','','','','','','','','','','')," &
        "(3,'Raj Mehta','raj@x.com','London','Uk','9800000003','','High Street','','Patient','','','','','','Raj H','High St H','London H','','Uk H','')," &
        "(4,'No Mail','','Pune','India','','','','','Doctor','','','','','','','','','','','')"

    ''' <summary>
    ''' Every contact is added with ADD, then the fields, then SAVE. The country is always "india"
    ''' in lower case.
    ''' </summary>
    Private Shared Sub AddContact(ByVal c As frm_Contact, ByVal name As String, ByVal mail As String, ByVal city As String, ByVal mobile As String)
        c.btn_add.PerformClick()
        c.txt_name.Text = name
        c.txt_eid.Text = mail
        c.txt_city.Text = city
        c.txt_country.Text = "india"
        c.txt_mob.Text = mobile
        c.btn_save.PerformClick()
    End Sub

    <Fact>
    Public Sub AddressBookAddsEditsBrowsesAndCancels()
        Try
            OpenTab(3)
            Dim c As frm_Contact = TestApp.Forms.frm_Contact
            ' Names and cities are stored with each word capitalised: "mumbai" is read back as
            ' "Mumbai". Ids are given in save order, starting at 1.
            AddContact(c, "ravi kumar", "ravi@mail.com", "mumbai", "9800000001")
            AddContact(c, "sita rao", "sita@clinic.org", "pune", "9800000002")
            AddContact(c, "john smith", "john@x.com", "london", "9800000003")
            Assert.Equal(3, TestApp.Messages.FindAll(Function(m) m = "Record Saved Successfully").Count)
            Assert.Equal("Mumbai", TestApp.Scalar("select city from contact where id1=1"))
            ' Three rows for three records shows that this grid has no blank new row, unlike the
            ' code grids.
            Assert.Equal(3, c.dgv_contact.Rows.Count)
            c.btn_first.PerformClick()
            Assert.Equal("Ravi Kumar", c.txt_name.Text)
            c.btn_next.PerformClick()
            Assert.Equal("Sita Rao", c.txt_name.Text)
            ' EDIT followed by SAVE updates the contact now shown, id 2, instead of adding a new
            ' one.
            c.btn_edit.PerformClick()
            c.txt_mob.Text = "9811111111"
            c.btn_save.PerformClick()
            Assert.Contains("Record Updated Successfully", TestApp.Messages)
            Assert.Equal("9811111111", TestApp.Scalar("select mobile from contact where id1=2"))
            c.btn_add.PerformClick()
            c.txt_name.Text = "not kept"
            ' CANCEL after ADD writes nothing and shows the last saved contact again.
            c.btn_cancel.PerformClick()
            Assert.Equal(3L, CLng(TestApp.Scalar("select count(*) from contact")))
            Assert.Equal("John Smith", c.txt_name.Text)
            ' DELETE asks first, removes the shown contact and refills the list.
            c.btn_delete.PerformClick()
            Assert.Contains("Are You Sure", TestApp.Messages)
            Assert.Contains("record deleted", TestApp.Messages)
            ' group_concat joins the remaining ids with commas. Splitting the result checks both
            ' which ids are left and their order.
            Assert.Equal({"1", "2"}, TestApp.Scalar("select group_concat(id1) from contact").ToString().Split(","c))
            Assert.Equal(2, c.dgv_contact.Rows.Count)
            ' After the list is refilled, the form shows the first contact.
            Assert.Equal("Ravi Kumar", c.txt_name.Text)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DiaryAddsBrowsesEditsFindsAndDeletes()
        Try
            OpenTab(4)
            Dim d As frm_diary = TestApp.Forms.frm_diary
            ' Dates are typed as dd/MM/yyyy, and the assert below reads the second one back stored
            ' as yyyyMMdd text.
            For Each entry In {Tuple.Create("05/06/2024", "Order gloves"), Tuple.Create("07/06/2024", "Call lab")}
                d.btn_add.PerformClick()
                d.txt_date.Text = entry.Item1
                d.txt_sub.Text = entry.Item2
                d.txt_dtl.Text = "details"
                d.btn_save.PerformClick()
            Next
            Assert.Equal(2, TestApp.Messages.FindAll(Function(m) m = "Saved Successfully").Count)
            Assert.Equal("20240607", TestApp.Scalar("select diary_date from diary where id=2"))
            d.btn_first.PerformClick()
            Assert.Equal("Order gloves", d.txt_sub.Text)
            ' EDIT on the first entry and SAVE change its detail in place, at id 1.
            d.btn_edit.PerformClick()
            d.txt_dtl.Text = "two boxes"
            d.btn_save.PerformClick()
            Assert.Equal("two boxes", TestApp.Scalar("select detail from diary where id=1"))
            ' A new diary (the tab opened again) finds the entry whose id is typed.
            TestApp.Forms.frm_new.TabControl1.SelectedIndex = 3
            TestApp.Forms.frm_new.TabControl1.SelectedIndex = 4
            TestApp.Pump()
            d = TestApp.Forms.frm_diary
            Assert.Equal("Order gloves", d.txt_sub.Text)
            d.txt_id.Text = "2"
            ' The lookup by id runs on LostFocus. The found entry's date is shown again as
            ' dd/MM/yyyy.
            Raise(d.txt_id, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("Call lab", d.txt_sub.Text)
            Assert.Equal("07/06/2024", d.txt_date.Text)
            ' DELETE removes the entry now shown, id 2, leaving one row.
            d.btn_delete.PerformClick()
            Assert.Contains("record deleted", TestApp.Messages)
            Assert.Equal(1L, CLng(TestApp.Scalar("select count(*) from diary")))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ContactAndDiaryRules()
        Try
            OpenTab(3)
            Dim c As frm_Contact = TestApp.Forms.frm_Contact
            c.btn_add.PerformClick()
            ' SAVE right after ADD, with nothing filled in, is refused. The message lists ".Name"
            ' among the missing data.
            c.btn_save.PerformClick()
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("Please Enter Following Data") AndAlso m.Contains(".Name"))
            c.txt_eid.Text = "ravi@mail"
            ' The e-mail check runs on Validated. A domain with no dot is refused.
            Raise(c.txt_eid, "OnValidated", EventArgs.Empty)
            Assert.Contains("Invalid Email Id", TestApp.Messages)
            c.txt_dob.Text = "31/02/2020"
            ' The date checks run on Validating: a day the month does not have is refused.
            Raise(c.txt_dob, "OnValidating", New CancelEventArgs())
            Assert.Contains("Invalid Date", TestApp.Messages)
            ' Leaving the locked id box keeps what is typed; after a save an id typed there is looked up.
            c.txt_name.Text = "asha rao"
            Raise(c.txt_id, "OnValidated", EventArgs.Empty)
            ' The id box already holds 1 for an empty table. Validating it while no contact is
            ' saved keeps the name being typed.
            Assert.Equal({"1", "asha rao"}, {c.txt_id.Text, c.txt_name.Text})
            c.btn_cancel.PerformClick()
            Assert.Equal(0L, CLng(TestApp.Scalar("select count(*) from contact")))
            AddContact(c, "asha rao", "asha@mail.com", "pune", "9800000004")
            AddContact(c, "vijay nair", "vijay@mail.com", "pune", "9800000005")
            c.txt_id.Text = "1"
            ' After two saves, typing 1 into the id box and validating it loads that contact over
            ' the form.
            Raise(c.txt_id, "OnValidated", EventArgs.Empty)
            Assert.Equal("Asha Rao", c.txt_name.Text)
            TestApp.Messages.Clear()
            TestApp.Forms.frm_new.TabControl1.SelectedIndex = 4
            TestApp.Pump()
            Dim d As frm_diary = TestApp.Forms.frm_diary
            d.btn_add.PerformClick()
            d.txt_date.Text = "12/13/2024"
            ' A month of 13 is refused as a date.
            Raise(d.txt_date, "OnValidating", New CancelEventArgs())
            Assert.Contains("Invalid Date", TestApp.Messages)
            ' SAVE with no subject and no detail names both fields and writes no diary row.
            d.btn_save.PerformClick()
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("Please Enter Following Data") AndAlso m.Contains("Subject") AndAlso m.Contains("Detail"))
            Assert.Equal(0L, CLng(TestApp.Scalar("select count(*) from diary")))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' The recipients the form hands to SmtpClient (its MailMessage), read after the send.
    Private Shared Function Recipients(ByVal e As frm_email) As String
        ' The private field "mail" is read by reflection. If the field is absent, GetField returns
        ' Nothing and GetValue throws. A message with no To address gives an empty string.
        Dim mail = CType(GetType(frm_email).GetField("mail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(e), Net.Mail.MailMessage)
        Return String.Join(" ", mail.To.Select(Function(a) a.Address))
    End Function

    Private Shared Sub FillMail(ByVal e As frm_email, ByVal from As String)
        ' Port 0 makes the system pick a free loopback port. Its number is read from LocalEndpoint
        ' and put in txt_portno, and then the listener is stopped, so nothing listens on that port
        ' during the send.
        Dim port As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        port.Start()
        e.txt_portno.Text = CType(port.LocalEndpoint, Net.IPEndPoint).Port
        port.Stop()
        e.txt_hostname.Text = "127.0.0.1"
        e.txt_from.Text = from
        e.txt_pwd.Text = "secret"
        e.txt_sub.Text = "Health camp"
        e.txt_body.Text = "Free camp on Sunday"
    End Sub

    <Fact>
    Public Sub EmailRules()
        Try
            OpenTab(5, Contacts)
            Dim e As frm_email = TestApp.Forms.frm_email
            ' SEND with no contact checked is refused before any other check.
            e.btn_send.PerformClick()
            Assert.Contains("check at least 1 id to send an email", TestApp.Messages)
            ' Checking item 0 ("All") checks the other items as well, which the assert on item 2
            ' shows.
            e.lst_name.SetItemChecked(0, True)
            Assert.True(e.lst_name.GetItemChecked(2))
            e.btn_send.PerformClick()
            ' With recipients checked but the fields empty, the message lists ".From" and ".Body".
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("Please Enter Following Data") AndAlso m.Contains(".From") AndAlso m.Contains(".Body"))
            FillMail(e, "clinic@yahoo.com")
            e.btn_send.PerformClick()
            ' A sender outside gmail.com is refused before any recipient is added to the message,
            ' so Recipients reads back empty.
            Assert.Contains("from email id must be of gmail.com", TestApp.Messages)
            Assert.Equal("", Recipients(e))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SearchFiltersTheEmailList()
        Try
            OpenTab(5, Contacts)
            Dim e As frm_email = TestApp.Forms.frm_email
            Dim found As New List(Of String)
            ' Every modal form is cast to frm_search, so any other modal form here would throw.
            ' All three searches run in the one opening of the window.
            TestApp.OnModal = Function(f As Form)
                                  Dim s = CType(f, frm_search)
                                  ' Worked cases: name "ra" finds the two names starting with it,
                                  ' but not the contact whose second word starts with "Ra". E-mail
                                  ' "SI" in upper case still finds the lower-case address. "r"
                                  ' with category Patient leaves out the Doctor contact and keeps
                                  ' one.
                                  For Each q In {Tuple.Create("ra", "", ""), Tuple.Create("", "SI", ""), Tuple.Create("r", "", "Patient")}
                                      s.txt_name.Text = q.Item1
                                      s.txt_email.Text = q.Item2
                                      ' For the empty category, FindStringExact is given an empty
                                      ' string.
                                      s.cmb_cat.SelectedIndex = s.cmb_cat.FindStringExact(q.Item3)
                                      s.btn_search.PerformClick()
                                      found.Add(String.Join(" ", s.lst_record.Items.Cast(Of String)))
                                  Next
                                  s.btn_exit.PerformClick()
                                  Return True
                              End Function
            e.btn_search.PerformClick()
            Assert.Equal({"ravi@mail.com raj@x.com", "sita@clinic.org", "raj@x.com"}, found.ToArray())
            ' After the window closes, the e-mail list holds "All" plus the last search's result,
            ' and that result comes back checked.
            Assert.Equal({"All", "raj@x.com"}, e.lst_name.Items.Cast(Of String).ToArray())
            Assert.True(e.lst_name.GetItemChecked(1))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' The newest report the Excel stand-in saved under the stand-in drive C:.
    Private Shared Function NewestReport() As String()
        ' The reports are looked for in a folder named "C:" under StartupDir, including its
        ' subfolders. The file with the latest write time is the one just made.
        Dim files = Directory.GetFiles(Path.Combine(TestApp.StartupDir, "C:"), "ADDRESS-BOOK*.xls", SearchOption.AllDirectories)
        Return File.ReadAllLines(files.OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last())
    End Function

    ''' <summary>
    ''' The handler picks the options, then presses PREPARE and VIEW. Button1 on frm_Contact opens
    ''' frm_AddressPrint modally.
    ''' </summary>
    Private Shared Sub Prepare(ByVal labels As Boolean, ByVal hindi As Boolean, ByVal country As String)
        TestApp.OnModal = Function(f As Form)
                              Dim a = CType(f, frm_AddressPrint)
                              If labels Then a.opt_label.Checked = True
                              If hindi Then a.opt_hindi.Checked = True
                              a.txt_country.Text = country
                              a.btn_prepare.PerformClick()
                              a.btn_view.PerformClick()
                              Return True
                          End Function
        TestApp.Forms.frm_Contact.Button1.PerformClick()
        ' The slot is cleared so the next call does not get this form back with its options still
        ' set.
        TestApp.Forms.frm_AddressPrint = Nothing
    End Sub

    <Fact>
    Public Sub AddressPrintWritesPhoneBookAndLabels()
        Try
            OpenTab(3, Contacts)
            Dim reports As String = Path.Combine(TestApp.StartupDir, "C:", "Reports")
            ' Another report's temp file stays; this one's are removed.
            Array.ForEach(Directory.GetFiles(reports, "Details*.xls"), AddressOf File.Delete)
            File.WriteAllText(Path.Combine(reports, "Details.xls"), "another report")
            ' Country "uk" matches the third contact's "Uk", so the match ignores case. The phone
            ' book then holds one line after its first: the id, then the h-prefixed name, address
            ' and city, separated by tabs.
            Prepare(False, True, "uk")
            Assert.Contains("Report Prepare", TestApp.Messages)
            Dim book = NewestReport()
            Assert.Equal(2, book.Length)
            Assert.StartsWith("3" & vbTab & "Raj H" & vbTab & "High St H" & vbTab & "London H", book(1))
            ' Country "india" gives labels for the first two contacts, with a "Phone:" line from
            ' the mobile number. The contact from "Uk" is left out.
            Prepare(True, False, "india")
            Dim labels = String.Join(vbLf, NewestReport())
            Assert.Contains("Ravi Kumar", labels)
            Assert.Contains("Phone: 9800000002", labels)
            Assert.DoesNotContain("Raj Mehta", labels)
            Assert.True(File.Exists(Path.Combine(reports, "Details.xls")))
            ' No Details1.xls exists after the two reports, so their own temp files are deleted
            ' while the other report's Details.xls stays.
            Assert.False(File.Exists(Path.Combine(reports, "Details1.xls")))
        Finally
            ' The Details.xls written by this test is deleted even when an assert fails.
            File.Delete(Path.Combine(TestApp.StartupDir, "C:", "Reports", "Details.xls"))
            TestApp.CloseAll()
        End Try
    End Sub

End Class
