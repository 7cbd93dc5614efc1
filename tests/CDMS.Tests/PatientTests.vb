' The patient/visit tab (TabPage3) of frm_new with frm_helpwindow for look-ups.
<Collection("forms")>
Public Class PatientTests

    ' Logs a doctor in, seeds the code lists the tab reads and opens the Registration tab.
    Private Shared Function OpenTab() As frm_new
        Dim login As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        ' The review window (rec_days) is the Set Up's days, read when the main window opens.
        TestApp.RunSql(Module1.tdbpath, "update setup set days=10")
        LoginTests.LogIn(login, "asha", "pw1", "Doctor")
        TestApp.RunSql(Module1.tdbpath, "insert into Code_m(code_name,code_id) values('TAB','MT'),('1-0-1','D'),('ONE','DQ'),('AFTER FOOD','P');" &
                       "insert into Code_m(code_name,code_id,code_dc,code_arrangeno) values('CBC','T','CITY LAB',1),('VITALS','G','',1);" &
                       "insert into Code_m(code_name,code_id,code_dc) select 'BP','G',code_srno from Code_m where code_name='VITALS';" &
                       "insert into Medicine_m(medicine_name,medicine_type,medicine_dosetype,medicine_doseqty,medicine_precaution,medicine_arrangeno,medicine_days) values('PARACETAMOL',1,2,3,4,1,5);" &
                       "insert into Code_m(code_name,code_id) values('1-1-1','D'),('SYRUP','MT')")
        Dim f As frm_new = Forms.frm_new
        f.TabControl1.SelectedIndex = 2
        f.btn_add_reg.PerformClick()
        TestApp.Pump()
        Return f
    End Function

    ' Types text as a user does: each key goes through the control's KeyPress first.
    Private Shared Sub Type(ByVal c As Control, ByVal text As String)
        Dim raise = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each ch As Char In text
            raise.Invoke(c, New Object() {New KeyPressEventArgs(ch)})
        Next
        c.Text = text
    End Sub

    Private Shared Sub Patient(ByVal f As frm_new, ByVal name As String, ByVal gender As String)
        Type(f.txt_name, name)
        f.cmb_gender.Text = gender
        Type(f.txt_symptoms, "fever")
    End Sub

    Private Shared Function Visit(ByVal regno As Integer, ByVal daysAgo As Integer, ByVal doctor As Object) As Integer
        TestApp.RunSql(Module1.tdbpath, "insert into Registration_d(reg_no,examination_date,fees,check_by,shift) values(" & regno & ",'" & Module1.dat1.AddDays(-daysAgo).ToString("yyyyMMdd") & "'," & daysAgo & "," & doctor & ",'M')")
        Return CInt(TestApp.Scalar("select max(dsrno) from Registration_d"))
    End Function

    Private Shared Sub Registered(ByVal regno As Integer, ByVal name As String)
        TestApp.RunSql(Module1.tdbpath, "insert into Registration(reg_no,reg_name,reg_sex,reg_date,reg_receipt) values(" & regno & ",'" & name & "','Female','20260101',0)")
    End Sub

    Private Sub Prescribed(ByVal dsrno As Integer, ByVal medicine As Integer)
        TestApp.RunSql(Module1.tdbpath, "insert into Registration_medicine(pm_regno,pm_medicine,pm_type,pm_does,pm_doseqty,pm_precaution,pm_examdate,pm_days,pm_remark,pm_checkby) select reg_no," & medicine & ",1,2,3,4,examination_date,5,'after meals',dsrno from Registration_d where dsrno=" & dsrno)
    End Sub

    ' Finds a patient by name through the SEARCH button and the help window.
    Private Shared Sub Search(ByVal f As frm_new, ByVal name As String)
        f.txt_ptname.Text = name
        f.btn_search.PerformClick()
        TestApp.Pump()
    End Sub

    <Fact>
    Public Sub NewPatientVisitIsSavedAndReopened()
        Try
            Dim f As frm_new = OpenTab()
            Patient(f, "Mr. ravi kumar", "Male")
            Type(f.txt_address, "12 main road")
            Type(f.txt_city, "Pune")
            Type(f.txt_diagnosis, "viral fever")
            Type(f.txt_remark, "rest, it's fine")
            Type(f.txt_pasthistory, "asthma")
            f.txt_fees.Text = "200"
            f.txt_followup.Text = Module1.dat1.AddDays(7).ToString("dd/MM/yyyy")
            f.txt_recommended.Text = "Dr Rao"
            f.dgv_new_test.Rows(0).Cells(0).Value = True
            ' The examination grid lists the groups' parameters only, not every code.
            Assert.Equal({"BP"}, f.dgv_other.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).Where(Function(v) v <> ""))
            Dim bp = f.dgv_other.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "BP")
            bp.Cells(1).Value = "120/80"
            ' Each line typed into the new row, its lists picked; the current cell stays in the line.
            For Each m In {"AMOXYCILLIN", "CETIRIZINE", "PARACETAMOL"}
                Dim i As Integer = f.dgv_medicine.NewRowIndex
                TypeCell(f.dgv_medicine, i, 1, m)
                For Each c In {({2, "ONE"}), ({4, "1-0-1"}), ({5, "AFTER FOOD"}), ({8, "5"}), ({3, "after meals"})}
                    TypeCell(f.dgv_medicine, i, c(0), c(1))
                Next
            Next
            f.btn_save_reg.PerformClick()
            Assert.Equal("Ravi Kumar|12 Main Road|Pune|Male|Mr.|asthma", TestApp.Scalar("select reg_name||'|'||reg_address||'|'||reg_city||'|'||reg_sex||'|'||reg_initial||'|'||reg_past_history from Registration"))
            Dim dsrno As Object = TestApp.Scalar("select dsrno from Registration_d where reg_no=1")
            Assert.Equal("200|Dr Rao|" & Module1.dat1.AddDays(7).ToString("yyyyMMdd"), TestApp.Scalar("select cast(fees as int)||'|'||recommended||'|'||follow_up from Registration_d where dsrno=" & dsrno))
            Assert.Equal("fever|viral fever|rest, it's fine", TestApp.Scalar("select symptoms||'|'||diagnose||'|'||remark from regd1 where regd_srno=" & dsrno))
            Assert.Equal("G:120/80|T:CITY LAB", TestApp.Scalar("select group_concat(pg_id||':'||case pg_id when 'G' then pg_value else pg_regdc end,'|') from (select * from Registration_gt where pg_checkby=" & dsrno & " order by pg_id)"))
            Assert.Equal(3L, TestApp.Scalar("select count(*) from Registration_medicine where pm_checkby=" & dsrno & " and pm_days=5 and pm_remark='after meals' and pm_doseqty=3 and pm_does=2 and pm_precaution=4"))
            ' NEW clears the visit; reopened by the search (one match picks it), the visit shows again.
            f.btn_add_reg.PerformClick()
            Assert.Equal({"", "", 1}, {f.txt_recommended.Text, f.txt_followup.Text.Trim("/"c, " "c), f.dgv_medicine.Rows.Count})
            f.btn_search.PerformClick()
            Assert.Equal("Ravi Kumar", f.txt_name.Text)
            Assert.Equal("viral fever", f.txt_diagnosis.Text)
            Assert.Equal(3, f.dgv_medicine.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(1).Value) <> ""))
            Assert.Equal("TAB|ONE|1-0-1", String.Join("|", {0, 2, 4}.Select(Function(c) f.dgv_medicine.Rows(2).Cells(c).FormattedValue)))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SaveNeedsNameAndGenderAndTheDoctorsOwnVisitOfToday()
        Try
            Dim f As frm_new = OpenTab()
            Type(f.txt_symptoms, "cough")
            f.btn_save_reg.PerformClick()
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("1.Patient Name") AndAlso m.Contains("2.Patient Gender"))
            Assert.Equal(0L, TestApp.Scalar("select count(*) from Registration"))
            ' An earlier date's visit is refused: nothing is written.
            Registered(1, "Anil")
            Dim old As Integer = Visit(1, 3, Module1.drsrno)
            ' After NEW the search brings the patient for a new visit of today; the next one, the latest visit.
            Search(f, "Anil")
            Assert.Equal("0", f.txt_srno.Text)
            Search(f, "Anil")
            Assert.Equal(old.ToString(), f.txt_srno.Text)
            Type(f.txt_symptoms, "cough")
            f.btn_save_reg.PerformClick()
            Assert.Equal(0L, TestApp.Scalar("select count(*) from regd1"))
            ' Another doctor's visit of today is refused as well.
            Dim other As Integer = Visit(1, 0, 99)
            Search(f, "Anil")
            Assert.Equal(other.ToString(), f.txt_srno.Text)
            Type(f.txt_symptoms, "cough")
            f.btn_save_reg.PerformClick()
            Assert.Equal(0L, TestApp.Scalar("select count(*) from regd1"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SearchPicksOneMatchAndLeavesTheFormOnNone()
        Try
            Dim f As frm_new = OpenTab()
            Registered(1, "Anil") : Registered(2, "Bala")
            Visit(1, 1, Module1.drsrno)
            Search(f, "Anil")
            Assert.Equal("Anil", f.txt_name.Text)
            ' No match: the help window closes and the earlier pick is not taken again.
            f.btn_add_reg.PerformClick()
            Search(f, "Zed")
            Assert.Equal("", f.txt_name.Text)
            ' A patient with no visit shows nobody else's visit.
            Search(f, "Bala")
            Assert.Equal("", f.txt_name.Text)
            ' Two matches: the window stays for a pick; a day that does not exist in its date filter is refused.
            Registered(3, "Kiran") : Registered(4, "Kiran")
            Dim failure As Exception = Nothing
            TestApp.OnModal = Function(w As Form)
                                  Dim h = CType(w, frm_helpwindow)
                                  Try
                                      h.txt_fld6.Focus() : h.txt_fld6.Text = "31/04/2026" : h.txt_fld7.Focus()
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                                  h.txt_fld6.Text = ""
                                  h.Close()
                                  Return True
                              End Function
            Search(f, "Kiran")
            Assert.Null(failure)
            Assert.Contains("Invalid Date", TestApp.Messages)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AttachmentIsSavedAndOpened()
        Dim log As String = IO.Path.GetTempFileName()
        Try
            Environment.SetEnvironmentVariable("EXPLORER_LOG", log)
            Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(TestApp.RepoRoot, "stubs/explorer") & ":" & Environment.GetEnvironmentVariable("PATH"))
            Dim f As frm_new = OpenTab()
            Patient(f, "Anil", "Male")
            f.dgv_attachment.Rows.Add("scan.txt", "/tmp/scan.txt", False)
            f.btn_okattach.PerformClick()
            Search(f, "Anil")
            Assert.Equal("/tmp/scan.txt", f.dgv_attachment.Rows(0).Cells(1).Value)
            f.dgv_attachment.CurrentCell = f.dgv_attachment.Rows(0).Cells(1)
            Dim dbl = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            dbl.Invoke(f.dgv_attachment, New Object() {New DataGridViewCellEventArgs(1, 0)})
            For i As Integer = 1 To 50
                If IO.File.ReadAllText(log) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("/tmp/scan.txt", IO.File.ReadAllText(log).Trim())
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub VisitNavigationAtBothEnds()
        Try
            Dim f As frm_new = OpenTab()
            Registered(1, "Anil") : Registered(2, "Bala")
            Dim a1 As Integer = Visit(1, 10, Module1.drsrno), b1 As Integer = Visit(2, 8, Module1.drsrno)
            Dim a2 As Integer = Visit(1, 5, Module1.drsrno), b2 As Integer = Visit(2, 3, Module1.drsrno)
            Search(f, "Anil") : Search(f, "Anil")
            ' The buttons step from patient to patient, each shown at its latest visit; at either end they stay.
            f.btn_first.PerformClick() : f.btn_previous.PerformClick()
            Assert.Equal({"Anil", a2.ToString(), "5"}, {f.txt_name.Text, f.txt_srno.Text, f.txt_fees.Text})
            f.btn_Last.PerformClick() : f.btn_next1.PerformClick()
            Assert.Equal({"Bala", b2.ToString(), "3"}, {f.txt_name.Text, f.txt_srno.Text, f.txt_fees.Text})
            ' The exam-date list browses one patient's visits: today's entry first, then the newest.
            f.btn_first.PerformClick()
            Assert.Equal({Module1.global_date, Module1.dat1.AddDays(-5).ToString("dd/MM/yyyy") & "             " & a2, Module1.dat1.AddDays(-10).ToString("dd/MM/yyyy") & "             " & a1}, f.cmb_exam_date.Items.Cast(Of String).ToArray())
            f.cmb_exam_date.SelectedIndex = 2
            Assert.Equal({a1.ToString(), "10"}, {f.txt_srno.Text, f.txt_fees.Text})
            ' A visit saved today takes the place of today's entry and stays shown.
            f.cmb_exam_date.SelectedIndex = 0
            Type(f.txt_symptoms, "cough")
            f.btn_save_reg.PerformClick()
            Dim today As Object = TestApp.Scalar("select max(dsrno) from Registration_d")
            Assert.Equal({today.ToString(), "cough"}, {f.txt_srno.Text, f.txt_symptoms.Text})
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AppointmentTypeFollowsTheReviewDays()
        Try
            Dim f As frm_new = OpenTab()
            Registered(1, "Anil") : Registered(2, "Bala") : Registered(3, "Chitra") : Registered(4, "Dev")
            Visit(1, 11, Module1.drsrno) : Visit(2, 3, Module1.drsrno) : Visit(3, 3, 99) : Visit(4, 10, Module1.drsrno)
            f.TabControl1.SelectedIndex = 0
            f.btn_todays_new_appmt.PerformClick()
            Dim seen As New List(Of String)
            For Each name In {"Anil", "Bala", "Chitra", "Dev"}
                f.txt_ptname.Text = name
                f.btn_search_regno.PerformClick()
                seen.Add(f.cmb_pttype.Text & ":" & f.txt_appmt_regno.Text)
            Next
            ' More than rec_days (10) since this doctor's last visit: Old-New; up to it: Old-Review;
            ' seen only by another doctor: New, which takes no registration number.
            Assert.Equal({"Old-New:1", "Old-Review:2", "New:", "Old-Review:4"}, seen.ToArray())
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub PrescriptionLineLooksUpTheMedicine()
        Try
            Dim f As frm_new = OpenTab()
            Patient(f, "Anil", "Male")
            ' Typed into the grid's new row as a user does: the edit ends, then the lookup fills the line.
            For Each typed In {"PARA", "NEW SYRUP"}
                TypeCell(f.dgv_medicine, f.dgv_medicine.NewRowIndex, 1, typed)
                TestApp.Pump()
            Next
            Dim r = f.dgv_medicine.Rows(0)
            ' Type 1 TAB, qty 3 ONE, dose 2 1-0-1, precaution 4 AFTER FOOD, medicine 1, days 5; the
            ' lists show the names.
            Assert.Equal("1|PARACETAMOL|3|2|4|1|5", String.Join("|", {0, 1, 2, 4, 5, 6, 8}.Select(Function(c) CStr(r.Cells(c).Value))))
            Assert.Equal("TAB|ONE|1-0-1|AFTER FOOD", String.Join("|", {0, 2, 4, 5}.Select(Function(c) r.Cells(c).FormattedValue)))
            Assert.True(r.Cells(0).ReadOnly)
            ' No match keeps what was typed; the save adds it to the medicine master. Its lists
            ' are picked from the masters.
            Assert.Equal("NEW SYRUP", f.dgv_medicine.Rows(1).Cells(1).Value)
            For Each c In {({0, "TAB"}), ({2, "ONE"}), ({4, "1-0-1"}), ({5, "AFTER FOOD"})}
                TypeCell(f.dgv_medicine, 1, c(0), c(1))
            Next
            TypeCell(f.dgv_medicine, 0, 4, "")
            ' The same new name once more, as another type: a medicine of its own.
            TypeCell(f.dgv_medicine, f.dgv_medicine.NewRowIndex, 1, "NEW SYRUP")
            TestApp.Pump()
            For Each c In {({0, "SYRUP"}), ({2, "ONE"}), ({4, "1-0-1"}), ({5, "AFTER FOOD"})}
                TypeCell(f.dgv_medicine, 2, c(0), c(1))
            Next
            f.btn_save_reg.PerformClick()
            Assert.Equal("NEW SYRUP:1|NEW SYRUP:9", TestApp.Scalar("select group_concat(n,'|') from (select medicine_name||':'||medicine_type n from Medicine_m where medicine_name='NEW SYRUP' order by medicine_type)"))
            Assert.Equal("NEW SYRUP:1,3,2,4|NEW SYRUP:9,3,2,4|PARACETAMOL:1,3,0,4", TestApp.Scalar("select group_concat(n,'|') from (select medicine_name||':'||pm_type||','||pm_doseqty||','||pm_does||','||pm_precaution n from Registration_medicine join Medicine_m on pm_medicine=medicine_srno order by n)"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub LastPrescriptionIsCopiedIntoTodaysVisit()
        Try
            Dim f As frm_new = OpenTab()
            Registered(1, "Anil")
            TestApp.RunSql(Module1.tdbpath, "insert into Medicine_m(medicine_name,medicine_type,medicine_days) values('CETIRIZINE',1,3)")
            Dim old As Integer = Visit(1, 4, Module1.drsrno)
            Prescribed(old, 1) : Prescribed(old, 2)
            ' After NEW the search brings the patient for today's visit; LAST PRESCRIPTION shows the latest one.
            Search(f, "Anil")
            f.Button2.PerformClick()
            Assert.True(f.gp_repeat.Visible)
            Assert.Equal(Module1.dat1.AddDays(-4).ToString("dd/MM/yyyy"), f.txt_rep_date.Text)
            Assert.Equal(2, f.dgv_repeat.Rows.Cast(Of DataGridViewRow).Count(Function(x) CStr(x.Cells(1).Value) <> ""))
            Assert.Equal("TAB|1-0-1", f.dgv_repeat.Rows(0).Cells(0).FormattedValue & "|" & f.dgv_repeat.Rows(0).Cells(4).FormattedValue)
            f.btn_ok_rpt.PerformClick()
            ' Today's copy of the first line gets another dose.
            TypeCell(f.dgv_medicine, 0, 4, "1-1-1")
            Type(f.txt_symptoms, "cough")
            f.btn_save_reg.PerformClick()
            Assert.Equal("CETIRIZINE:3:2|PARACETAMOL:5:8", TestApp.Scalar("select group_concat(n,'|') from (select medicine_name||':'||cast(pm_days as int)||':'||pm_does n from Registration_medicine join Medicine_m on pm_medicine=medicine_srno where pm_checkby<>" & old & " order by 1)"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub BrowseCopiesTheFileIntoUploads()
        Dim src As String = IO.Path.Combine(IO.Path.GetTempPath(), "scan-" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".txt")
        Try
            IO.File.WriteAllText(src, "x-ray")
            Dim f As frm_new = OpenTab()
            ' The file dialog: the path typed into its File name box (after Files of type), then Open.
            TestApp.OnModal = Function(d As Form)
                                  Dim all = d.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)))
                                  all.Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = src
                                  all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                  Return True
                              End Function
            Patient(f, "Anil", "Male")
            f.rb_attach.Checked = True
            f.btn_browse.PerformClick()
            Assert.Equal(IO.Path.GetFileName(src), f.dgv_attachment.Rows(0).Cells(0).Value)
            f.btn_okattach.PerformClick()
            Dim saved As String = CStr(TestApp.Scalar("select path from Attachment where title='" & IO.Path.GetFileName(src) & "'"))
            Assert.StartsWith(TestApp.StartupDir & "\Uploads\scan-", saved)
            Assert.Equal("x-ray", IO.File.ReadAllText(saved))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class