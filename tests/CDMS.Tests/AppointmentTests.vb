Imports System.Reflection

' Planning, booking, blocking, cancelling and reopening days and today's list on frm_new's "Appointment" and
' "Today's Appointment" tabs, then the rules they rest on.
<Collection("forms")>
Public Class AppointmentTests

    ''' <summary>
    ''' Three days ahead keeps Day in the future, since a past date is refused with "Appointment of
    ''' this Date is Closed" (see SlotChecksRefuseBadInput); the dd/MM/yyyy text is the form the
    ''' date boxes take.
    ''' </summary>
    Private Shared ReadOnly Day As String = Date.Today.AddDays(3).ToString("dd/MM/yyyy")

    ' A doctor (asha) logged in to frm_new; a second doctor (ravi) is on the lists.
    Private Shared Function Doctor() As frm_new
        Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        ' ravi is added before LogIn, so he is already in the database when frm_new is shown and
        ' can be found in cmb_doctor1 as "Dr ravi".
        TestApp.AddUser("ravi", "pw2", "Doctor")
        LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
        Return Forms.frm_new
    End Function

    ' Types into a box and leaves it, so that its Validating/Validated handlers run.
    Private Shared Sub Enter(ByVal box As Control, ByVal text As String)
        box.Focus()
        box.Text = text
        ' Moving focus on to the next control in tab order is what raises Validating and Validated
        ' on box; setting Text alone would raise neither.
        box.Parent.SelectNextControl(box, True, True, True, True)
        ' Pumping lets the queued focus events and any message they show run before the caller
        ' checks the outcome.
        TestApp.Pump(2)
    End Sub

    Private Shared Function Count(ByVal where As String) As Long
        ' where is pasted into the SQL as it stands, so callers quote text values themselves; the
        ' result is a Long, which is why the asserts compare against 5L, 2L and so on.
        Return CLng(TestApp.Scalar("select count(*) from Appointment where " & where))
    End Function

    ' The new-slots panel for the doctor shown in cmb_doctor1, a morning and an evening.
    Private Shared Sub PlanDay(ByVal frm As frm_new, ByVal d As String, ByVal from1 As String, ByVal to1 As String, ByVal from3 As String, ByVal to3 As String)
        frm.TabControl1.SelectedIndex = 1
        frm.btn_add.PerformClick()
        ' The noon and night boxes are emptied so times left from an earlier plan add no slots;
        ' only the morning and evening pairs are filled below.
        For Each t As MaskedTextBox In {frm.txt_fromnoon, frm.txt_tonoon, frm.txt_fromnight, frm.txt_tonight}
            t.Text = ""
        Next
        ' The date goes through Enter so that its checks run; a blocked or past day is refused
        ' there, before OK is pressed.
        Enter(frm.txt_date, d)
        ' With 30 minutes the to-time itself is a slot: 09:00–10:00 gives 09:00, 09:30 and 10:00,
        ' and 17:00–17:30 gives 17:00 and 17:30.
        frm.txt_interval.Text = "30"
        ' The times are set on Text without leaving the box, so their own range checks do not run
        ' here.
        frm.txt_fromtime.Text = from1
        frm.txt_totime.Text = to1
        frm.txt_fromeve.Text = from3
        frm.txt_toeve.Text = to3
        frm.btn_ok.PerformClick()
    End Sub

    <Fact>
    Public Sub PlanADayForEachDoctorAndSeeIt()
        Try
            Dim frm As frm_new = Doctor()
            PlanDay(frm, Day, "09:00", "10:00", "17:00", "17:30")
            ' 3 morning plus 2 evening slots gives 5 rows; appmt_drname is compared unquoted
            ' against Module1.drsrno, the logged-in doctor.
            Assert.Equal(5L, Count("appmt_drname=" & Module1.drsrno))
            Assert.Equal(Day, frm.dgv_date.Rows(0).Cells(0).Value)
            ' The grid carries blank rows (its new row among them), so empty times are dropped;
            ' times show as hh:mm although they are stored as hhmm.
            Assert.Equal({"09:00", "09:30", "10:00", "17:00", "17:30"}, frm.dgv_appmt.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).Where(Function(v) v <> ""))
            ' Choosing ravi reloads the grid with his slots for the day, and he has none yet.
            frm.cmb_doctor1.SelectedIndex = frm.cmb_doctor1.FindStringExact("Dr ravi")
            Assert.Equal(0, frm.dgv_appmt.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) <> ""))
            ' The same day can be planned again for another doctor: 11:00–11:30 gives 2 slots.
            PlanDay(frm, Day, "11:00", "11:30", "", "")
            Assert.Equal(2L, Count("appmt_drname=" & frm.cmb_doctor1.SelectedValue))
            Assert.Equal("11:00", frm.dgv_appmt.Rows(0).Cells(0).Value)
        Finally
            ' Closing every form in Finally keeps a failed assert from leaving windows open for
            ' the next test in the "forms" collection.
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub BooksPatientsAndSavesTheGrid()
        Try
            Dim frm As frm_new = Doctor()
            ' Two slots, 09:00 and 09:30; row 1 is the 09:30 slot.
            PlanDay(frm, Day, "09:00", "09:30", "", "")
            ' The apostrophe checks that the save quotes the name; it comes back upper-cased as
            ' O'NEIL.
            frm.dgv_appmt.Rows(1).Cells(1).Value = "o'neil"
            frm.dgv_appmt.Rows(1).Cells(2).Value = "98765"
            ' A slot typed into the grid's new row.
            Dim r As Integer = frm.dgv_appmt.Rows.Add()
            ' Zip pairs each column index with its value, so column 0 gets 10:00, column 4 Day,
            ' column 5 "99", column 6 "New", column 9 "0" and column 11 "M".
            For Each c In {0, 4, 5, 6, 9, 11}.Zip({"10:00", Day, "99", "New", "0", "M"}, Function(i, v) Tuple.Create(i, v))
                frm.dgv_appmt.Rows(r).Cells(c.Item1).Value = c.Item2
            Next
            frm.dgv_appmt.Rows(r).Cells(1).Value = "Meena"
            frm.btn_save.PerformClick()
            Assert.Contains("Successfully Saved", TestApp.Messages)
            Assert.Equal("O'NEIL", TestApp.Scalar("select appmt_with from Appointment where appmt_time='0930' and appmt_contact='98765'"))
            ' The typed row is saved under the logged-in doctor, with its hh:mm time stored as
            ' 1000 and its name upper-cased.
            Assert.Equal(1L, Count("appmt_time='1000' and appmt_with='MEENA' and appmt_drname=" & Module1.drsrno))
            ' After the save the grid is reloaded in time order, and the typed row sits after the
            ' two planned ones.
            Assert.Equal({"09:00", "09:30", "10:00"}, frm.dgv_appmt.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(0).Value)).Where(Function(v) v <> ""))
            ' CANCEL drops what was typed and shows the saved slots again.
            frm.dgv_appmt.Rows(0).Cells(1).Value = "typo"
            frm.btn_cancel1.PerformClick()
            ' The reloaded cell holds "", not Nothing, for an unbooked slot.
            Assert.Equal("", frm.dgv_appmt.Rows(0).Cells(1).Value)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub BlocksAndUnblocksDays()
        Try
            Dim frm As frm_new = Doctor()
            ' d1 is five days ahead and d2 six; only d2 gets slots.
            Dim d1 As String = Date.Today.AddDays(5).ToString("dd/MM/yyyy"), d2 As String = Date.Today.AddDays(6).ToString("dd/MM/yyyy")
            PlanDay(frm, d2, "09:00", "09:30", "", "")
            frm.btn_block.PerformClick()
            frm.txt_from_blokday.Text = Date.Today.AddDays(4).ToString("dd/MM/yyyy")
            frm.txt_to_blockday.Text = d2
            ' The range runs from four to six days ahead.
            frm.btn_blkday.PerformClick()
            Assert.Contains("Saved Successfully", TestApp.Messages)
            ' A day that has appointments is not blocked.
            Assert.Equal({Date.Today.AddDays(4).ToString("dd/MM/yyyy"), d1}, frm.dgv_days.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).Where(Function(v) v <> ""))
            ' Ticking column 2 of the first row (+4 days) and pressing the button again changes
            ' what is stored.
            frm.dgv_days.Rows(0).Cells(2).Value = True
            frm.btn_blkday.PerformClick()
            ' After that second press there is one BLockday row for asha.
            Assert.Equal(1L, TestApp.Scalar("select count(*) from BLockday where drname=" & Module1.drsrno))
            frm.btn_exitblk.PerformClick()
            PlanDay(frm, d1, "09:00", "09:30", "", "")
            ' d1 stayed blocked, so planning it is refused at the date check and no slots are
            ' written.
            Assert.Contains("Appointments of this day is blocked", TestApp.Messages)
            ' Insert_Date turns d1 into yyyyMMdd, the form appmt_date holds.
            Assert.Equal(0L, Count("appmt_date='" & Module1.Insert_Date(d1) & "'"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SlotChecksRefuseBadInput()
        Try
            Dim frm As frm_new = Doctor()
            PlanDay(frm, Day, "", "", "", "")
            ' With every time empty, one message lists the missing data, a from-time among it.
            Assert.Contains(TestApp.Messages, Function(m) m.Contains("Please Enter Following Data") AndAlso m.Contains("Atleast One From Time"))
            ' An interval of 0 minutes would never reach the to-time.
            frm.txt_interval.Text = "0"
            frm.btn_ok.PerformClick()
            Assert.Contains(TestApp.Messages, Function(m) m.Contains(".Interval Time."))
            ' Yesterday is refused as soon as the date box is left.
            Enter(frm.txt_date, Date.Today.AddDays(-1).ToString("dd/MM/yyyy"))
            Assert.Contains("Appointment of this Date is Closed", TestApp.Messages)
            ' The morning starts between 07 and 12.
            For Each t In {"06:30", "13:00"}
                Enter(frm.txt_fromtime, t)
                Assert.Equal("  :", frm.txt_fromtime.Text.TrimEnd())
            Next
            Enter(frm.txt_fromtime, "09:00")
            ' 08:30 is earlier than the 09:00 from-time.
            Enter(frm.txt_totime, "08:30")
            Assert.Contains(" To Time Must be Greater Than From Time ", TestApp.Messages)
            ' A to-time later in the same hour is kept.
            Enter(frm.txt_totime, "09:30")
            Assert.Equal("09:30", frm.txt_totime.Text)
            ' 10:00 is the morning's end for the shift checks below.
            Enter(frm.txt_totime, "10:00")
            ' Each shift starts after the earlier shifts end.
            Enter(frm.txt_fromnoon, "09:30")
            Enter(frm.txt_fromeve, "10:00")
            Enter(frm.txt_fromnight, "08:00")
            Assert.Equal(3, TestApp.Messages.Where(Function(m) m.Contains("from time must be greater than")).Count())
            Assert.Equal("10:00", frm.txt_totime.Text)
            ' Leaving the panel lets the next PlanDay open it afresh with btn_add.
            frm.btn_exit_appmt.PerformClick()
            ' A second doctor's slots that day: the shift shows only that doctor's times.
            PlanDay(frm, Day, "09:00", "10:00", "", "")
            frm.cmb_doctor1.SelectedIndex = frm.cmb_doctor1.FindStringExact("Dr ravi")
            PlanDay(frm, Day, "11:00", "11:30", "", "")
            frm.btn_add.PerformClick()
            Enter(frm.txt_date, Day)
            ' Reopened for ravi, the panel shows only his times and locks the from-time; Enabled
            ' is compared as text so all three fit one array.
            Assert.Equal({"11:00", "11:30", "False"}, {frm.txt_fromtime.Text, frm.txt_totime.Text, frm.txt_fromtime.Enabled.ToString()})
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' The cancel or reopen panel for Day, for the chosen shifts, without mail (ReminderTests
    ' sends it).
    Private Shared Sub CancelOrReopen(ByVal frm As frm_new, ByVal open As Button, ByVal go As Button, ByVal allShifts As Boolean)
        open.PerformClick()
        ' The date goes through Enter so that its checks run before go is pressed.
        Enter(frm.txt_cancel_appmt, Day)
        frm.chl_all.Checked = allShifts
        frm.chk_m.Checked = True
        frm.rb_true.Checked = False
        go.PerformClick()
    End Sub

    <Fact>
    Public Sub CancelAndReopenADay()
        Try
            Dim frm As frm_new = Doctor()
            ' asha gets 09:00 and 09:30 in the morning plus a single 17:00 slot, since a from-time
            ' equal to its to-time gives one slot: 3 in all.
            PlanDay(frm, Day, "09:00", "09:30", "17:00", "17:00")
            frm.cmb_doctor1.SelectedIndex = frm.cmb_doctor1.FindStringExact("Dr ravi")
            ' ravi gets a single 09:00 slot on the same day.
            PlanDay(frm, Day, "09:00", "09:00", "", "")
            frm.cmb_doctor1.SelectedIndex = frm.cmb_doctor1.FindStringExact("Dr asha")
            ' The morning only, then every shift; the other doctor's day stays open.
            CancelOrReopen(frm, frm.btn_cancellation, frm.btn_appmt_cancelation, False)
            ' Cancelling the morning only marks asha's 2 morning slots; the count spans every
            ' doctor, so ravi's 09:00 is untouched.
            Assert.Equal(2L, Count("appmt_status='C'"))
            CancelOrReopen(frm, frm.btn_cancellation, frm.btn_appmt_cancelation, True)
            Assert.Contains("Appointments Cancelled", TestApp.Messages)
            ' All shifts adds the 17:00 slot, making 3.
            Assert.Equal(3L, Count("appmt_status='C' and appmt_drname=" & Module1.drsrno))
            ' With every slot cancelled the day drops out of the date list.
            Assert.Equal(0, frm.dgv_date.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) <> ""))
            CancelOrReopen(frm, frm.Button3, frm.BTN_REOPEN, True)
            Assert.Contains("Reopen Cancelled Appointment", TestApp.Messages)
            ' Reopening clears every 'C' status and the day is listed again.
            Assert.Equal(0L, Count("appmt_status='C'"))
            Assert.Equal(Day, frm.dgv_date.Rows(0).Cells(0).Value)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    ' A same-day appointment through the Today's Appointment panel.
    Private Shared Sub Book(ByVal frm As frm_new, ByVal name As String, ByVal type As String, ByVal regno As String)
        ' Tab 0 is Today's Appointment.
        frm.TabControl1.SelectedIndex = 0
        frm.btn_todays_new_appmt.PerformClick()
        frm.txt_ptname.Text = name
        frm.cmb_sex.Text = "Female"
        frm.cmb_pttype.Text = type
        frm.txt_appmt_regno.Text = regno
        frm.btn_todays_new_appmt_save.PerformClick()
        frm.btn_exit_todays_new_appmt.PerformClick()
    End Sub

    <Fact>
    Public Sub TodaysListBookJoinAndOpen()
        Try
            Dim frm As frm_new = Doctor()
            ' Kiran is written straight into the database as reg no 7, so the Old-Review booking
            ' can find her.
            TestApp.RunSql(Module1.tdbpath, "insert into Registration(reg_no,reg_name,reg_sex) values(7,'Kiran','Female')")
            Book(frm, "meena", "New", "")
            Book(frm, "Kiran", "Old-Review", "7")
            Assert.Equal(2, TestApp.Messages.Where(Function(m) m = "Successfully Saved").Count())
            ' The names show capitalised, "meena" as Meena, in booking order.
            Assert.Equal({"Meena", "Kiran"}, frm.dgv_today.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).Where(Function(v) v <> ""))
            ' Both bookings are in shift M, on global_date, for asha.
            Assert.Equal(2L, Count("appmt_shift='M' and appmt_drname=" & Module1.drsrno & " and appmt_date='" & Module1.Insert_Date(Module1.global_date) & "'"))
            ' The afternoon list is empty, ALL lists both.
            frm.cmb_shift.SelectedIndex = 2
            Assert.Equal(0, frm.dgv_today.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(1).Value) <> ""))
            frm.cmb_shift.SelectedIndex = 1
            ' Kiran arrives.
            frm.dgv_today.CurrentCell = frm.dgv_today.Rows(1).Cells(8)
            frm.dgv_today.CurrentCell.Value = True
            frm.dgv_today.BeginEdit(False)
            frm.dgv_today.EndEdit()
            Assert.Equal("T", TestApp.Scalar("select appmt_join from Appointment where appmt_regno=7"))
            ' A double-click on the reg no opens the patient tab.
            frm.dgv_today.CurrentCell = frm.dgv_today.Rows(1).Cells(9)
            ' OnCellDoubleClick is protected, so it is called through reflection to raise
            ' CellDoubleClick on column 9, row 1, as a real double-click would.
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.dgv_today, {New DataGridViewCellEventArgs(9, 1)})
            Assert.Equal(2, frm.TabControl1.SelectedIndex)
            ' The patient tab (index 2) opens on reg no 7.
            Assert.Equal("7", frm.global_reg)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SameDayBookingChecks()
        Try
            Dim frm As frm_new = Doctor()
            TestApp.RunSql(Module1.tdbpath, "insert into Registration(reg_no,reg_name,reg_sex) values(7,'Kiran','Female')")
            ' Each booking is tried in turn: no name; Old-Review without a reg no; reg no 8, which
            ' is not registered; a valid booking for 7; then 7 again as Report.
            Book(frm, "", "New", "")
            Book(frm, "Kiran", "Old-Review", "")
            Book(frm, "Kiran", "Report", "8")
            Book(frm, "Kiran", "Old-Review", "7")
            Book(frm, "Kiran", "Report", "7")
            ' The first recorded message is left out; the rest give one message per booking, in
            ' order.
            Assert.Equal({"Fill Name,Gender and Type", "Reg no. is required", "No Record Found of this Regno & Name", "Successfully Saved", "Record Already Exist"}, TestApp.Messages.Skip(1))
            ' The second booking for 7 on the same day is refused even though its type differs.
            Assert.Equal(1L, Count("appmt_regno=7"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
