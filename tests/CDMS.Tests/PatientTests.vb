' C1-C7: the patient/visit tab (TabPage3) of frm_new with frm_helpwindow for look-ups.
<Collection("forms")>
Public Class PatientTests

    ' Logs a doctor in, seeds the code lists the tab reads and opens the Registration tab.
    Private Shared Function OpenTab() As frm_new
        Dim login As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        LoginTests.LogIn(login, "asha", "pw1", "Doctor")
        TestApp.RunSql(Module1.tdbpath, "insert into Code_m(code_name,code_id) values('TAB','MT'),('1-0-1','D'),('ONE','DQ'),('AFTER FOOD','P');" &
                       "insert into Code_m(code_name,code_id,code_dc,code_arrangeno) values('CBC','T','CITY LAB',1),('VITALS','G','',1);" &
                       "insert into Code_m(code_name,code_id,code_dc) select 'BP','G',code_srno from Code_m where code_name='VITALS';" &
                       "insert into Medicine_m(medicine_name,medicine_type,medicine_dosetype,medicine_doseqty,medicine_precaution,medicine_arrangeno,medicine_days) values('PARACETAMOL',1,2,3,4,1,5)")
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
            Dim bp = f.dgv_other.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "BP")
            bp.Cells(1).Value = "120/80"
            For Each m In {"AMOXYCILLIN", "CETIRIZINE", "PARACETAMOL"}
                f.dgv_medicine.Rows.Add()
                Dim r = f.dgv_medicine.Rows(f.dgv_medicine.Rows.Count - 2)
                r.Cells(0).Value = 1 : r.Cells(1).Value = m : r.Cells(2).Value = 3 : r.Cells(4).Value = 2 : r.Cells(5).Value = 4
                r.Cells(8).Value = "5" : r.Cells(3).Value = "after meals" : r.Cells(9).Value = False
            Next
            f.btn_save_reg.PerformClick()
            Assert.Equal("Ravi Kumar|12 Main Road|Pune|Male|Mr.|asthma", TestApp.Scalar("select reg_name||'|'||reg_address||'|'||reg_city||'|'||reg_sex||'|'||reg_initial||'|'||reg_past_history from Registration"))
            Dim dsrno As Object = TestApp.Scalar("select dsrno from Registration_d where reg_no=1")
            Assert.Equal("200|Dr Rao|" & Module1.dat1.AddDays(7).ToString("yyyyMMdd"), TestApp.Scalar("select cast(fees as int)||'|'||recommended||'|'||follow_up from Registration_d where dsrno=" & dsrno))
            Assert.Equal("fever|viral fever|rest, it's fine", TestApp.Scalar("select symptoms||'|'||diagnose||'|'||remark from regd1 where regd_srno=" & dsrno))
            Assert.Equal("G:120/80|T:CITY LAB", TestApp.Scalar("select group_concat(pg_id||':'||case pg_id when 'G' then pg_value else pg_regdc end,'|') from (select * from Registration_gt where pg_checkby=" & dsrno & " order by pg_id)"))
            Assert.Equal(3L, TestApp.Scalar("select count(*) from Registration_medicine where pm_checkby=" & dsrno & " and pm_days=5 and pm_remark='after meals'"))
            ' Reopened by the search (one match picks it): the visit shows again.
            f.btn_add_reg.PerformClick()
            f.btn_search.PerformClick()
            Assert.Equal("Ravi Kumar", f.txt_name.Text)
            Assert.Equal("viral fever", f.txt_diagnosis.Text)
            Assert.Equal(3, f.dgv_medicine.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(1).Value) <> ""))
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

End Class
