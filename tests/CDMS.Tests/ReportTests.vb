Imports System.IO

' The Report tab's PREPARE (and VIEW, PRINT, CANCEL) and the prescription print,
' each read back from the workbook the Excel stand-in saved under C:\Reports.
' The visits, masters and appointments are seeded with plain SQL in the form the program's own
' saves write them (frm_new.VisitSave.vb visit save, frm_medicine, frm_codemaster, the appointment
' grid): those saves have their own tests (PatientTests, MasterTests, AppointmentTests).
<Collection("forms")>
Public Class ReportTests

    ' Two doctors (ADMIN 1, Dr asha 2), two patients, three visits over two days.
    Private Const Seed As String =
        "insert into Code_m(code_srno,code_name,code_id,code_dc) values(1,'Vitals','G',''),(2,'BP','G','1'),(3,'Pulse','G','1'),(4,'CBC','T','City Lab'),(5,'X-Ray','T','City Lab'),(6,'Tablet','MT',''),(7,'1-0-1','D',''),(8,'One','DQ',''),(9,'After food','P','');" &
        "insert into Medicine_m(medicine_srno,medicine_name,medicine_type,medicine_company) values(1,'Paracetamol',6,'Cipla'),(2,'Amoxicillin',6,'Cipla'),(3,'Cetirizine',6,'Sun');" &
        "insert into Registration(reg_no,reg_name,reg_address,reg_contactno,reg_date,reg_examdate,reg_emailid,reg_initial,reg_sex,reg_age) values" &
        "(1,'Ravi Kumar','12 Hill Rd','9800000001','20260301','20260303','ravi@x.in','Mr.','Male',40),(2,'Meena Shah','4 Lake St','9800000002','20260302','20260302','meena@x.in','Mrs.','Female',35);" &
        "insert into Registration_d(dsrno,reg_no,examination_date,fees,check_by,shift,rec_amt,follow_up,recommended) values" &
        "(1,1,'20260302',200,1,'M',50,'20260310','Dr Rao'),(2,2,'20260302',300,2,'E',0,'20260312',''),(3,1,'20260303',150,2,'M',0,'','Dr Rao');" &
        "insert into regd1(regd_srno,symptoms,diagnose,remark) values(1,'Fever','Flu','Rest'),(2,'Rash','Allergy',''),(3,'Cough','Bronchitis','');" &
        "insert into Registration_gt(reg_no,pg_code,pg_value,pg_id,pg_examdate,pg_regdc,pg_shift,pg_checkby) values" &
        "(1,2,'120/80','G','20260302','1','M',1),(1,3,'72','G','20260302','1','M',1),(1,4,'','T','20260302','City Lab','M',1),(2,4,'','T','20260302','Metro Lab','E',2),(1,2,'130/85','G','20260303','1','M',3),(1,5,'','T','20260303','City Lab','M',3);" &
        "insert into Registration_medicine(pm_regno,pm_medicine,pm_type,pm_does,pm_doseqty,pm_precaution,pm_examdate,pm_days,pm_remark,pm_checkby,pm_shift) values" &
        "(1,1,6,7,8,9,'20260302',5,'',1,'M'),(1,3,6,7,8,9,'20260302',3,'',1,'M'),(2,1,6,7,8,9,'20260302',3,'',2,'E'),(1,2,6,7,8,9,'20260303',7,'',3,'M');" &
        "insert into Appointment(appmt_id,appmt_time,appmt_with,appmt_contact,appmt_email,appmt_date,appmt_type,appmt_shift,appmt_regno,appmt_drname) values" &
        "(1,'0930','RAVI KUMAR','9800000001','ravi@x.in','20260302','New','M',1,1),(2,'1800','MEENA SHAH','9800000002','meena@x.in','20260302','Old-New','E',2,2)"

    ' Logs Dr asha in with the data above and opens the Report tab.
    Private Shared Function Open() As frm_new
        ' The seed goes in after the user exists and before LogIn, so the forms opened at login
        ' see it.
        Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Staff")
        TestApp.RunSql(Module1.tdbpath, Seed)
        LoginTests.LogIn(frm, "asha", "pw1", "Staff")
        Dim f As frm_new = Forms.frm_new
        f.TabControl1.SelectedTab = f.TabPage14
        ' Pump lets the queued UI events from the tab change run before the dates are typed.
        TestApp.Pump()
        ' All seeded visits and appointments fall inside March 2026, and Rows checks this same
        ' range on the date line.
        f.txt_rptfrom.Text = "01/03/2026"
        f.txt_rpto.Text = "31/03/2026"
        Return f
    End Function

    ''' <summary>
    ''' Holds the name of the last workbook Prepare found. Shared across tests, it changes only when
    ''' a file was saved.
    ''' </summary>
    Private Shared Saved As String

    ' Checks the choice, clicks PREPARE and returns the rows of the workbook it saved, a tab
    ' shown as "|" (Nothing when none was saved). Saved keeps the file's name.
    Private Shared Function Prepare(ByVal f As frm_new, ByVal choice As RadioButton) As String()
        ' The program's C:\Reports resolves to a "C:" folder under the startup directory here.
        Dim dir As String = Path.Combine(TestApp.StartupDir, "C:", "Reports")
        For Each old As String In Directory.GetFiles(dir)
            File.Delete(old)
        Next
        choice.Checked = True
        f.btn_prepare.PerformClick()
        TestApp.Pump()
        Dim files As String() = Directory.GetFiles(dir)
        ' Returning Nothing lets the failure tests assert that no report was made.
        If files.Length = 0 Then Return Nothing
        Assert.Single(files)
        Saved = Path.GetFileName(files(0))
        ' Trailing tabs are trimmed before tabs become "|", so empty trailing cells vanish. For
        ' example, "Total\t\t\t200\t50\t250" becomes "Total|||200|50|250".
        Return File.ReadAllLines(files(0)).Select(Function(l) l.TrimEnd(ControlChars.Tab).Replace(ControlChars.Tab, "|")).ToArray()
    End Function

    ' Asserts the rows from the fourth on (after the title, the date line and the headings).
    Private Shared Sub Rows(ByVal got As String(), ByVal ParamArray expected As String())
        ' Only the last expected.Length rows are compared, so the heading rows above them are
        ' never compared.
        Assert.Equal(expected, got.Skip(got.Length - expected.Length).ToArray())
        Assert.Equal("From Date : 01/03/2026 To Date : 31/03/2026", got(1))
    End Sub

    <Fact>
    Public Sub DateWiseExaminationDataForAGroup()
        Try
            Dim f As frm_new = Open()
            f.txt_ptno.Text = "1"
            ' txt_ptno picks patient 1, whose name appears in the first data row.
            Dim got = Prepare(f, f.rdb_dwedfg)
            Assert.StartsWith("Date Wise Examine Data For a Group ", Saved)
            ' The second visit has no pulse, so its trailing empty cell is trimmed and the row
            ' ends at 130/85.
            Rows(got, "Pt. Name RAVI KUMAR", "VITALS", "Date|BP|PULSE", "02/03/2026|120/80|72", "03/03/2026|130/85")
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub FollowUpReport()
        Try
            Dim f As frm_new = Open()
            ' Visits are grouped by the visit's check_by doctor. Visit 3 has an empty follow_up
            ' and is not listed.
            Rows(Prepare(f, f.rdb_FUP), "Doctor Name: ADMIN", "10/03/2026|1|Ravi Kumar|9800000001|ravi@x.in", "Doctor Name: Dr asha", "12/03/2026|2|Meena Shah|9800000002|meena@x.in")
            Assert.StartsWith("Follow Up Report ", Saved)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub RecommendedByReport()
        Try
            Dim f As frm_new = Open()
            Dim got = Prepare(f, f.rdb_recby)
            ' Visit 2 has an empty recommended field, so only visits 1 and 3 (Dr Rao) appear.
            ' got(0) is the title row.
            Rows(got, "Doctor Name: ADMIN", "Dr Rao|02/03/2026|1|Ravi Kumar", "Doctor Name: Dr asha", "Dr Rao|03/03/2026|1|Ravi Kumar")
            Assert.Equal("Recommended By Report", got(0))
            Assert.StartsWith("Recommended By Report ", Saved)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Total Days is the sum of the prescribed days, per drug and per company.
    <Fact>
    Public Sub DrugWiseConsumption()
        Try
            Dim f As frm_new = Open()
            ' Columns are company, drug, number of drugs and days, with a "||" subtotal after each
            ' company. Amoxicillin (pm_checkby 3) falls under Dr asha, the doctor of visit 3.
            ' Cipla's subtotal there is 2 drugs and 3+7=10 days.
            Rows(Prepare(f, f.rdb_drug), "ADMIN", "Cipla|Paracetamol|1|5", "||1|5", "Sun|Cetirizine|1|3", "||1|3",
                 "Dr asha", "Cipla|Paracetamol|1|3", "Cipla|Amoxicillin|1|7", "||2|10")
            ' Unlike the other reports, this file name carries nothing after the title.
            Assert.Equal("Drug Wise Total Consumption.xls", Saved)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyWiseConsumption()
        Try
            Dim f As frm_new = Open()
            ' The same figures as the drug report, summed per company only.
            Rows(Prepare(f, f.rdb_company), "ADMIN", "Cipla||1|5", "Sun||1|3", "Dr asha", "Cipla||2|10")
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub PatientDetail()
        Try
            Dim f As frm_new = Open()
            ' Vitals are joined as name:value with commas, and Meena has none. Each medicine reads
            ' as type prefix, name, quantity, dose and days.
            Rows(Prepare(f, f.rb_pres), "ADMIN",
                 "1|Mr. Ravi Kumar|01/03/2026|03/03/2026|40yr.|Fever|Flu|BP:120/80,Pulse:72|CBC|Tab.Paracetamol One   1-0-1  5 Day,Tab.Cetirizine One   1-0-1  3 Day|Rest|M",
                 "Dr asha",
                 "2|Mrs. Meena Shah|02/03/2026|02/03/2026|35yr.|Rash|Allergy||CBC|Tab.Paracetamol One   1-0-1  3 Day||E",
                 "1|Mr. Ravi Kumar|01/03/2026|03/03/2026|40yr.|Cough|Bronchitis|BP:130/85|X-Ray|Tab.Amoxicillin One   1-0-1  7 Day||M")
            Assert.StartsWith("Patient Prescription ", Saved)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AppointmentDetail()
        Try
            Dim f As frm_new = Open()
            ' '0930' is shown as 09:30, and shift M or E is shown as Morning or Evening.
            Rows(Prepare(f, f.rb_appmt), "ADMIN", "02/03/2026|09:30|Morning|New|RAVI KUMAR|ravi@x.in|9800000001",
                 "Dr asha", "02/03/2026|18:00|Evening|Old-New|MEENA SHAH|meena@x.in|9800000002")
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DailyPatientSummary()
        Try
            Dim f As frm_new = Open()
            Rows(Prepare(f, f.rb_dpr), "ADMIN", "1|Mr. Ravi Kumar|12 Hill Rd|9800000001|02/03/2026|200",
                 "Dr asha", "2|Mrs. Meena Shah|4 Lake St|9800000002|02/03/2026|300", "1|Mr. Ravi Kumar|12 Hill Rd|9800000001|03/03/2026|150")
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' Detail by investigation, then the summary's count per investigation.
    <Fact>
    Public Sub PeriodicalInvestigation()
        Try
            Dim f As frm_new = Open()
            ' rb_diag is checked before the detail and test options are set; Prepare checks it
            ' again.
            f.rb_diag.Checked = True
            f.chk_detail.Checked = True
            f.rdb_test.Checked = True
            ' Each investigation is placed under the doctor of its pg_checkby visit, so Ravi's
            ' X-Ray (visit 3) falls under Dr asha.
            Rows(Prepare(f, f.rb_diag), "ADMIN", "Diagnosis :CBC", "02/03/2026|1|Ravi Kumar|12 Hill Rd|9800000001",
                 "Dr asha", "Diagnosis :CBC", "02/03/2026|2|Meena Shah|4 Lake St|9800000002", "Diagnosis :X-Ray", "03/03/2026|1|Ravi Kumar|12 Hill Rd|9800000001")
            Assert.StartsWith("Periodical Investigation ", Saved)
            f.btn_cancel.PerformClick()
            f.txt_rptfrom.Text = "01/03/2026"
            f.txt_rpto.Text = "31/03/2026"
            f.chk_summary.Checked = True
            Rows(Prepare(f, f.rb_diag), "ADMIN", "CBC|1", "Dr asha", "CBC|1", "X-Ray|1")
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub InvestigationCentreWise()
        Try
            Dim f As frm_new = Open()
            f.rb_dcenter.Checked = True
            f.chk_detail.Checked = True
            ' The centre comes from each investigation row's pg_regdc, not from Code_m, which is
            ' why Meena's CBC is under Metro Lab.
            Rows(Prepare(f, f.rb_dcenter), "ADMIN", "Investigation Center :City Lab", "1|Ravi Kumar|40|02/03/2026|CBC",
                 "Dr asha", "Investigation Center :City Lab", "1|Ravi Kumar|40|03/03/2026|X-Ray", "Investigation Center :Metro Lab", "2|Meena Shah|35|02/03/2026|CBC")
            Assert.StartsWith("Investigation Center Wise Detail ", Saved)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub FeesWithTotals()
        Try
            Dim f As frm_new = Open()
            ' Columns are fees, received amount and their sum. For Dr asha that is 300+150=450 and
            ' 0, giving 450; the grand total is 650, 50, 700.
            Rows(Prepare(f, f.rdb_fees), "Doctor Name: ADMIN", "02/03/2026|1|Ravi Kumar|200|50|250", "Total|||200|50|250",
                 "Doctor Name: Dr asha", "02/03/2026|2|Meena Shah|300|0|300", "03/03/2026|1|Ravi Kumar|150|0|150", "Total|||450|0|450",
                 "Grand Total|||650|50|700")
            Assert.Contains("Report Prepare", TestApp.Messages)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' The visit in the Registration tab (reg no and visit srno as browsing a visit sets them).
    <Fact>
    Public Sub PrescriptionPrint()
        Try
            Dim f As frm_new = Open()
            f.TabControl1.SelectedTab = f.TabPage3
            f.txt_regno.Text = "1"
            f.txt_srno.Text = "3"
            Dim dir As String = Path.Combine(TestApp.StartupDir, "C:", "Reports")
            For Each old As String In Directory.GetFiles(dir)
                File.Delete(old)
            Next
            f.btn_pris_prnt.PerformClick()
            ' Single fails unless exactly one prescription workbook was saved.
            Dim got As String() = File.ReadAllLines(Directory.GetFiles(dir, "Patient Prescription *.xls").Single())
            Dim text As String = String.Join(vbLf, got)
            Assert.Contains("Pt.Reg.No." & vbTab & "1" & vbTab & vbTab & "Reg.Date" & vbTab & "01/03/2026", text)
            Assert.Contains("Pt.Name" & vbTab & "Mr. Ravi Kumar" & vbTab & vbTab & "Age" & vbTab & "40yr.", text)
            Assert.Contains("BP:130/85", text)
            Assert.Contains("Symptoms :  Cough", text)
            Assert.Contains("Tab.Amoxicillin One   1-0-1  7 Day  After food", text)
            Assert.DoesNotContain("Paracetamol", text)
            ' A visit with no record: no file and no Excel, and the Report tab is not left failed.
            Dim excel = GetType(frm_new).GetField("App_Excel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            excel.SetValue(f, New Microsoft.Office.Interop.Excel.Application)
            f.txt_srno.Text = "99"
            f.btn_pris_prnt.PerformClick()
            Assert.Contains("No Record For Printing", TestApp.Messages)
            Assert.False(CType(excel.GetValue(f), Microsoft.Office.Interop.Excel.Application).Visible)
            f.TabControl1.SelectedTab = f.TabPage14
            ' After the failed print, a fees report on the Report tab still saves a workbook.
            Assert.NotNull(Prepare(f, f.rdb_fees))
            Assert.DoesNotContain("Report Not Prepare", TestApp.Messages)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' The date checks, "No Record For Printing" and "Enter patient Name" leave the report
    ' unprepared and save nothing; CANCEL puts today's date back.
    <Fact>
    Public Sub DateChecksAndNoRecordPrepareNothing()
        Try
            Dim f As frm_new = Open()
            f.txt_rpto.Text = ""
            Assert.Null(Prepare(f, f.rb_dpr))
            Assert.Null(Prepare(f, f.rdb_fees))
            f.txt_rptfrom.Text = ""
            Assert.Null(Prepare(f, f.rb_appmt))
            Assert.Equal({"Fill Date", "Report Not Prepare", "fill from Date and To Date", "Report Not Prepare", "Invalid From Date", "Report Not Prepare"}, TestApp.Messages.Skip(TestApp.Messages.Count - 6))
            ' No visits fall in April, which gives "No Record For Printing".
            f.txt_rptfrom.Text = "01/04/2026"
            f.txt_rpto.Text = "30/04/2026"
            Assert.Null(Prepare(f, f.rdb_FUP))
            ' An empty patient number blocks the group report with "Enter patient Name".
            f.txt_ptno.Text = ""
            Assert.Null(Prepare(f, f.rdb_dwedfg))
            Assert.Equal({"No Record For Printing", "Report Not Prepare", "Enter patient Name", "Report Not Prepare"}, TestApp.Messages.Skip(TestApp.Messages.Count - 4))
            f.btn_cancel.PerformClick()
            ' CANCEL resets the from date to today in dd/MM/yyyy and leaves PREPARE enabled.
            Assert.Equal(Format(Now, "dd/MM/yyyy"), f.txt_rptfrom.Text)
            Assert.True(f.btn_prepare.Enabled)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' A doctor and a shift narrow the fees report and its totals; VIEW and PRINT then act once.
    <Fact>
    Public Sub DoctorAndShiftFilterTheTotals()
        Try
            Dim f As frm_new = Open()
            f.cmb_doctor4.Text = "Dr asha"
            f.cmb_rp_shift.Text = "Morning"
            ' Only visit 3 is Dr asha's and in the morning, so every total equals its 150 and 0.
            Rows(Prepare(f, f.rdb_fees), "Doctor Name: Dr asha", "03/03/2026|1|Ravi Kumar|150|0|150", "Total|||150|0|150", "Grand Total|||150|0|150")
            ' The shift is cleared, but the doctor choice survives CANCEL. So the daily summary
            ' shows only Dr asha's two visits, across both shifts.
            f.cmb_rp_shift.Text = ""
            f.btn_cancel.PerformClick()
            f.txt_rptfrom.Text = "01/03/2026"
            f.txt_rpto.Text = "31/03/2026"
            Rows(Prepare(f, f.rb_dpr), "Dr asha", "2|Mrs. Meena Shah|4 Lake St|9800000002|02/03/2026|300", "1|Mr. Ravi Kumar|12 Hill Rd|9800000001|03/03/2026|150")
            Assert.True(f.btn_view.Enabled)
            ' Each of VIEW and PRINT disables itself after one click.
            f.btn_view.PerformClick()
            Assert.False(f.btn_view.Enabled)
            f.btn_print.PerformClick()
            Assert.False(f.btn_print.Enabled)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
