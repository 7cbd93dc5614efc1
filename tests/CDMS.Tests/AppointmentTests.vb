Imports System.Reflection

' Issue 6: the appointment jobs A1-A6, B1-B3, B5 on frm_new's "Appointment" and
' "Today's Appointment" tabs, then the rules they rest on.
<Collection("forms")>
Public Class AppointmentTests

    Private Shared ReadOnly Day As String = Date.Today.AddDays(3).ToString("dd/MM/yyyy")

    ' A doctor (asha) logged in to frm_new; a second doctor (ravi) is on the lists.
    Private Shared Function Doctor() As frm_new
        Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        TestApp.AddUser("ravi", "pw2", "Doctor")
        LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
        Return Forms.frm_new
    End Function

    ' Types into a box and leaves it, so that its Validating/Validated handlers run.
    Private Shared Sub Enter(ByVal box As Control, ByVal text As String)
        box.Focus()
        box.Text = text
        box.Parent.SelectNextControl(box, True, True, True, True)
        TestApp.Pump(2)
    End Sub

    Private Shared Function Count(ByVal where As String) As Long
        Return CLng(TestApp.Scalar("select count(*) from Appointment where " & where))
    End Function

    ' A2: the new-slots panel for the doctor shown in cmb_doctor1, a morning and an evening.
    Private Shared Sub PlanDay(ByVal frm As frm_new, ByVal d As String, ByVal from1 As String, ByVal to1 As String, ByVal from3 As String, ByVal to3 As String)
        frm.TabControl1.SelectedIndex = 1
        frm.btn_add.PerformClick()
        For Each t As MaskedTextBox In {frm.txt_fromnoon, frm.txt_tonoon, frm.txt_fromnight, frm.txt_tonight}
            t.Text = ""
        Next
        frm.txt_date.Text = d
        frm.txt_interval.Text = "30"
        frm.txt_fromtime.Text = from1
        frm.txt_totime.Text = to1
        frm.txt_fromeve.Text = from3
        frm.txt_toeve.Text = to3
        frm.btn_ok.PerformClick()
    End Sub

    <Fact>
    Public Sub A1A2PlanADayForEachDoctorAndSeeIt()
        Try
            Dim frm As frm_new = Doctor()
            PlanDay(frm, Day, "09:00", "10:00", "17:00", "17:30")
            Assert.Equal(5L, Count("appmt_drname=" & Module1.drsrno))
            Assert.Equal(Day, frm.dgv_date.Rows(0).Cells(0).Value)
            Assert.Equal({"09:00", "09:30", "10:00", "17:00", "17:30"}, frm.dgv_appmt.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).Where(Function(v) v <> ""))
            frm.cmb_doctor1.SelectedIndex = frm.cmb_doctor1.FindStringExact("Dr ravi")
            Assert.Equal(0, frm.dgv_appmt.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) <> ""))
            PlanDay(frm, Day, "11:00", "11:30", "", "")
            Assert.Equal(2L, Count("appmt_drname=" & frm.cmb_doctor1.SelectedValue))
            Assert.Equal("11:00", frm.dgv_appmt.Rows(0).Cells(0).Value)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub A3BooksPatientsAndSavesTheGrid()
        Try
            Dim frm As frm_new = Doctor()
            PlanDay(frm, Day, "09:00", "09:30", "", "")
            frm.dgv_appmt.Rows(1).Cells(1).Value = "o'neil"
            frm.dgv_appmt.Rows(1).Cells(2).Value = "98765"
            ' A slot typed into the grid's new row.
            Dim r As Integer = frm.dgv_appmt.Rows.Add()
            For Each c In {0, 4, 5, 6, 9, 11}.Zip({"10:00", Day, "99", "New", "0", "M"}, Function(i, v) Tuple.Create(i, v))
                frm.dgv_appmt.Rows(r).Cells(c.Item1).Value = c.Item2
            Next
            frm.dgv_appmt.Rows(r).Cells(1).Value = "Meena"
            frm.btn_save.PerformClick()
            Assert.Contains("Successfully Saved", TestApp.Messages)
            Assert.Equal("O'NEIL", TestApp.Scalar("select appmt_with from Appointment where appmt_time='0930' and appmt_contact='98765'"))
            Assert.Equal(1L, Count("appmt_time='1000' and appmt_with='MEENA' and appmt_drname=" & Module1.drsrno))
            Assert.Equal({"09:00", "09:30", "10:00"}, frm.dgv_appmt.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(0).Value)).Where(Function(v) v <> ""))
            ' CANCEL drops what was typed and shows the saved slots again.
            frm.dgv_appmt.Rows(0).Cells(1).Value = "typo"
            frm.btn_cancel1.PerformClick()
            Assert.Equal("", frm.dgv_appmt.Rows(0).Cells(1).Value)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
