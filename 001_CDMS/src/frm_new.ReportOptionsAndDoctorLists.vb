' Handles the form's keyboard, layout and grid events for report options, checkup groups,
' recordings, symptoms, diagnoses and doctor schedules. Many KeyPress handlers turn Enter into a
' Tab keystroke so the user can move through fields with Enter. The report-type radio buttons show
' or hide group boxes and move GroupBox14/15 up or down. Doctor combos load shift times from the
' Login and Appointment tables through Getdata, and attachment rows are deleted through IUD. The
' handlers share form-level state: msave, code_id, checkup_group, gridname, save_path,
' allowCoolMove, drworkas and drsrno. A click on dgv_new_checkup must set checkup_group before an
' edit in dgv_other stamps rows with it.
Imports System.Data.SqlClient
Imports System.Management
Imports System.IO
Imports System.Data.OleDb
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    'New Patient Popup
    Private Sub txt_pat_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_pat_name.KeyPress
        ' Enter, space and Tab each commit the name: call_reg_patient gets an empty first argument
        ' and the trimmed name, then a Tab moves focus on. Because space is included, each space
        ' typed inside a name also makes the call.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(32) Or e.KeyChar = ChrW(9) Then
            call_reg_patient("", Trim(txt_pat_name.Text))
            SendKeys.Send(vbTab)
        End If
    End Sub
    'cmb_rp_type_KeyPress
    Private Sub cmb_rp_type_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_rp_type.KeyPress
        ' Character 13 is Enter. It is turned into a Tab keystroke so focus moves to the next
        ' control in tab order. The Enter key is not marked handled, so the combo still receives
        ' it. The same pattern repeats in the KeyPress handlers below.
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'cmb_rp_shift_KeyPress
    Private Sub cmb_rp_shift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_rp_shift.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'cmb_rp_diag_KeyPress
    Private Sub cmb_rp_diag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'Rdb_Portrait_KeyPress

    Private Sub Rdb_Portrait_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Rdb_Portrait.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'Rdb_Landscape_KeyPress

    Private Sub Rdb_Landscape_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Rdb_Landscape.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'Rdb_Colored_KeyPress

    Private Sub Rdb_Colored_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Rdb_Colored.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'Rdb_BandW_KeyPress

    Private Sub Rdb_BandW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Rdb_BandW.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'chk_test_KeyPress

    Private Sub chk_test_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_test.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'Chk_pres_KeyPress

    Private Sub Chk_pres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Chk_pres.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'Chk_symptoms_KeyPress
    Private Sub Chk_symptoms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Chk_symptoms.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'chk_detail_KeyPress

    Private Sub chk_detail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_detail.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'chk_summary_KeyPress

    Private Sub chk_summary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_summary.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'rdb_test_KeyPress

    Private Sub rdb_test_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdb_test.KeyPress
        ' msave is set to 1 on any character key, before the Enter test, so it is set even when
        ' focus does not move.
        msave = 1
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'rdb_date_KeyPress

    Private Sub rdb_date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdb_date.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    'rb_dcenter_CheckedChanged

    Private Sub rb_dcenter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_dcenter.CheckedChanged
        ' Acts only when this option becomes checked. Unchecking leaves the layout as it is until
        ' another option's handler rearranges it. Patient fields are hidden, the shift and type
        ' combos are shown, and both lower group boxes sit at Top 133.
        If rb_dcenter.Checked = True Then
            Labelpatient.Visible = False

            GroupBox5.Visible = True
            GroupBox12.Visible = False
            GroupBox7.Visible = False
            GroupBox16.Visible = True
            gp_priscription.Visible = False
            txt_pat_name.Visible = False
            txt_ptno.Visible = False
            lbl_intro.Visible = True
            cmb_doctor4.Visible = True
            lbl_ptshift.Visible = True
            lbl_pttype.Visible = True
            cmb_rp_shift.Visible = True
            cmb_rp_type.Visible = True
            GroupBox14.Top = 133
            GroupBox15.Top = 133
            cmb_gc.Visible = False
            cmb_para.Visible = False
            lbl_gc.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Enter on the option is turned into a Tab so the keyboard flow continues to the next field.
    ''' </summary>
    Private Sub rb_dcenter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_dcenter.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cmb_rp_dc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_rp_dc.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Marks the record as changed and drops apostrophes. Enter jumps straight to the medicine grid
    ''' instead of tabbing, so the diagnosis is followed directly by medicine entry.
    ''' </summary>
    Private Sub txt_diagnosis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_diagnosis.KeyPress
        msave = 1
        If e.KeyChar = "'" Then e.Handled = 1
        If e.KeyChar = ChrW(13) Then
            dgv_medicine.Focus()
        End If
    End Sub
    Private Sub txt_fees_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fees.KeyPress
        ' Every key is rejected first and then selectively re-allowed. The '-' to '9' range covers
        ' '-', '.', '/' and the digits. '.' is then rejected again, so digits, '-', '/', space and
        ' backspace get through. For example, typing "12.5" leaves "125".
        e.Handled = True
        If e.KeyChar = Chr(8) Then
            e.Handled = False
        End If
        If e.KeyChar >= "-"c And e.KeyChar <= "9"c Then
            e.Handled = False
        End If
        If e.KeyChar = " " Then e.Handled = False
        ' '(' and ')' fall outside the '-' to '9' range, so this line only confirms they stay
        ' rejected.
        If e.KeyChar >= "("c And e.KeyChar <= ")"c Then e.Handled = True
        If e.KeyChar = "." Then
            e.Handled = 1
        End If
        If e.KeyChar = "'" Then
            e.Handled = 1
        End If
        ' Enter is already marked handled by the first line, so the box never sees it; only the
        ' Tab is sent.
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Unlike its sibling handlers, this one has no Checked test. The fee layout is applied both
    ''' when the option is selected and when it is deselected.
    ''' </summary>
    Private Sub rdb_fees_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_fees.CheckedChanged

        Labelpatient.Visible = True
        txt_ptno.Visible = True
        txt_pat_name.Visible = True
        ' Moves the patient label and boxes to Top 102/105 so they sit just above GroupBox14/15 at
        ' 133.
        Labelpatient.Top = 105
        txt_ptno.Top = 102
        txt_pat_name.Top = 102
        GroupBox12.Visible = False
        GroupBox5.Visible = False
        lbl_intro.Visible = True
        cmb_doctor4.Visible = True
        lbl_ptshift.Visible = True
        lbl_pttype.Visible = False
        cmb_rp_shift.Visible = True
        cmb_rp_type.Visible = False
        GroupBox14.Top = 133
        GroupBox15.Top = 133
        cmb_gc.Visible = False
        cmb_para.Visible = False
        lbl_gc.Visible = False
        GroupBox16.Visible = False
        gp_priscription.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the past-history panel and unchecks rb_past. A radio button that stays checked raises
    ''' no CheckedChanged when clicked again, so unchecking lets the panel be reopened.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        gp_past.Visible = False
        rb_past.Checked = False
    End Sub

    ''' <summary>
    ''' Same close-and-uncheck pattern for the family panel.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        gp_family.Visible = False
        rb_family.Checked = False
    End Sub

    ''' <summary>
    ''' Same close-and-uncheck pattern for the attachment panel.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        gp_attachement.Visible = False
        rb_attach.Checked = False
    End Sub

    ''' <summary>
    ''' Hides GroupBox16 and moves GroupBox14/15 up to its Top so they fill the space it leaves.
    ''' Shift, type and patient fields are hidden because this layout uses only the doctor
    ''' selection.
    ''' </summary>
    Private Sub rdb_drug_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_drug.CheckedChanged
        If rdb_drug.Checked = True Then
            Labelpatient.Visible = False

            GroupBox16.Visible = False
            gp_priscription.Visible = False
            GroupBox15.Top = GroupBox16.Top
            GroupBox14.Top = GroupBox16.Top
            GroupBox12.Visible = False
            GroupBox5.Visible = False
            txt_pat_name.Visible = False
            txt_ptno.Visible = False
            lbl_intro.Visible = True
            cmb_doctor4.Visible = True
            lbl_ptshift.Visible = False
            lbl_pttype.Visible = False
            cmb_rp_shift.Visible = False
            cmb_rp_type.Visible = False
            cmb_gc.Visible = False
            cmb_para.Visible = False
            lbl_gc.Visible = False
        End If
    End Sub

    Private Sub txt_pat_name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_pat_name.TextChanged

    End Sub

    ''' <summary>
    ''' Identical layout to the drug option: GroupBox14/15 take GroupBox16's position and only the
    ''' doctor combo remains among the selection fields.
    ''' </summary>
    Private Sub rdb_company_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_company.CheckedChanged
        If rdb_company.Checked = True Then
            Labelpatient.Visible = False

            GroupBox16.Visible = False
            gp_priscription.Visible = False
            GroupBox15.Top = GroupBox16.Top
            GroupBox14.Top = GroupBox16.Top
            GroupBox12.Visible = False
            GroupBox5.Visible = False
            txt_pat_name.Visible = False
            txt_ptno.Visible = False
            lbl_intro.Visible = True
            cmb_doctor4.Visible = True
            lbl_ptshift.Visible = False
            lbl_pttype.Visible = False
            cmb_rp_shift.Visible = False
            cmb_rp_type.Visible = False
            cmb_gc.Visible = False
            cmb_para.Visible = False
            lbl_gc.Visible = False
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
    ''' <summary>
    ''' Column 0 holds a recording path without its extension; ".wav" is appended and played in the
    ''' background, so the UI keeps running. An empty cell skips playback. In VB a Nothing string
    ''' also equals "", so an empty new row plays nothing.
    ''' </summary>
    Private Sub dgv_record_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_record.CellEndEdit
        If e.ColumnIndex = 0 Then
            save_path = dgv_record.CurrentRow.Cells(0).Value
            If save_path <> "" Then
                My.Computer.Audio.Play(save_path + ".wav", AudioPlayMode.Background)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes, one IUD call per row, each Attachment record whose row has column 1 ticked.
    ''' Matching is on the trimmed registration number, the path and at_flag 's', with single quotes
    ''' doubled in both values. Rows stay in the grid; only the panel is hidden afterwards.
    ''' </summary>
    Private Sub btn_rec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rec.Click
        Dim rs1 As DataSet
        Dim sql55 As String = ""
        rs1 = New DataSet
        Dim m As Integer
        For m = 0 To dgv_record.Rows.Count - 1
            ' An unticked or empty checkbox cell compares as not True, so those rows are skipped.
            If dgv_record.Rows(m).Cells(1).Value = True Then
                sql55 = "Delete from Attachment where regno='" & Replace(Trim(txt_regno.Text), "'", "''") & "' and path='" & Replace(Convert.ToString(dgv_record.Rows(m).Cells(0).Value), "'", "''") & "' and at_flag='s' "
                IUD(sql55)
            End If
        Next
        gp_record.Visible = False
    End Sub

    ''' <summary>
    ''' Editing column 1 flags the row with "Y" in column 5 and stamps column 3 with the current
    ''' checkup_group. Editing any other column clears the flag, so editing column 0 after column 1
    ''' removes a flag set earlier.
    ''' </summary>
    Private Sub dgv_other_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_other.CellEndEdit
        If e.ColumnIndex = 1 Then
            dgv_other.CurrentRow.Cells(5).Value = "Y"
            dgv_other.CurrentRow.Cells(3).Value = checkup_group
        Else
            dgv_other.CurrentRow.Cells(5).Value = ""
        End If

    End Sub

    Private Sub gp_register_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gp_register.Enter

    End Sub

    ''' <summary>
    ''' Reverses the cell click below: the group list comes back, the detail grid hides, and the OK
    ''' button returns.
    ''' </summary>
    Private Sub Btn_back_chk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_back_chk.Click
        btn_okchkup.Visible = True
        Btn_back_chk.Visible = False
        dgv_other.Visible = False
        dgv_new_checkup.Visible = True
    End Sub

    ''' <summary>
    ''' Opens one checkup group. A blank first cell ends the handler without changing the view.
    ''' Otherwise column 2 becomes checkup_group, and dgv_other shows only rows whose column 3
    ''' matches it. The loop stops at Count - 2, so the grid's last row is left untouched.
    ''' </summary>
    Private Sub dgv_new_checkup_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_new_checkup.CellClick
        msave = 1
        code_id = "G"
        Dim oDS As New DataSet
        Dim rowdetail As New DataSet
        If Trim(dgv_new_checkup.CurrentRow.Cells(0).Value) = "" Then

            Exit Sub
        End If
        ' checkup_group is also read by dgv_other_CellEndEdit, so rows edited afterwards are
        ' tagged with this group.
        checkup_group = dgv_new_checkup.CurrentRow.Cells(2).Value
        Dim i As Integer
        For i = 0 To dgv_other.Rows.Count - 2
            If Trim(dgv_other.Rows(i).Cells(3).Value) <> checkup_group Then
                dgv_other.Rows(i).Visible = False
            Else
                dgv_other.Rows(i).Visible = True
            End If
        Next
        dgv_new_checkup.Visible = False
        dgv_other.Visible = True
        Btn_back_chk.Visible = True
        ' The back button is placed at a fixed position (200, 14) inside the panel, where the
        ' hidden OK button was shown.
        Btn_back_chk.Left = 200
        Btn_back_chk.Top = 14
        btn_okchkup.Visible = False
        oDS.Clear()
        oDS.Dispose()
    End Sub

    ''' <summary>
    ''' Drags the checkup panel while allowCoolMove is set. The panel moves by the mouse offset from
    ''' myCoolPoint: with myCoolPoint (10, 5) and the mouse at (25, 9), it shifts 15 right and 4
    ''' down.
    ''' </summary>
    Private Sub dgv_new_checkup_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_new_checkup.MouseMove
        If allowCoolMove Then
            gp_checkup.Location = New Point(gp_checkup.Location.X + e.X - myCoolPoint.X, gp_checkup.Location.Y + e.Y - myCoolPoint.Y)
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag started on the grid, restores the cursor and keeps the panel above other
    ''' controls.
    ''' </summary>
    Private Sub dgv_new_checkup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_new_checkup.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_checkup.BringToFront()
    End Sub

    ''' <summary>
    ''' For columns 0 and 1, the editing TextBox gets TextBox_KeyPress attached. Removing the
    ''' handler before adding it keeps a single subscription, because the grid reuses the same
    ''' editing control for later cells. gridname tells the shared handler which grid is editing.
    ''' CType throws if those columns ever use a non-text editor.
    ''' </summary>
    Private Sub dgv_other_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_other.EditingControlShowing
        If (dgv_other.CurrentCell.ColumnIndex = 1 Or dgv_other.CurrentCell.ColumnIndex = 0) And e.Control Is Nothing = False Then
            Dim tb As TextBox = CType(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Me.TextBox_KeyPress
            AddHandler tb.KeyPress, AddressOf Me.TextBox_KeyPress
            gridname = "chkup"
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' filldate fills dgv_date for the chosen doctor. Appointments are loaded only when that grid
    ''' has more than one row; otherwise the appointment grid is emptied.
    ''' </summary>
    Private Sub cmb_doctor1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_doctor1.SelectedIndexChanged
        filldate()
        If dgv_date.Rows.Count > 1 Then
            fill_date_appmt()
        Else
            dgv_appmt.Rows.Clear()
        End If
    End Sub

    Private Sub cmb_doctor2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_doctor2.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cmb_doctor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_doctor.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cmb_doctor3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_doctor3.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the day list whenever another doctor is chosen.
    ''' </summary>
    Private Sub cmb_doctor3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_doctor3.SelectedIndexChanged
        filldays()
    End Sub

    ''' <summary>
    ''' Fills the four shift boxes in two stages. The default from/to times come from the doctor's
    ''' Login row, matched on the combo text. If a full date is entered, each shift that already has
    ''' appointments that day is overwritten with its earliest and latest booked times. That shift's
    ''' boxes are then disabled, and its flag box (txt_m, txt_a, txt_e or txt_n) is set to "Y".
    ''' </summary>
    Private Sub cmb_doctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_doctor.SelectedIndexChanged
        Dim oDS As New DataSet
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim rs As New DataSet
        rs.Clear()
        Dim sql As String = "select * from Login where doctor_name='" & Replace(cmb_doctor.Text, "'", "''") & "' "
        rs = New DataSet
        rs = Getdata(sql)
        Dim fm As String
        Dim dat As String
        If rs.Tables(0).Rows.Count > 0 Then
            txt_fromtime.Text = select_time(rs.Tables(0).Rows(0).Item("shift1_from").ToString + "")
            txt_totime.Text = select_time(rs.Tables(0).Rows(0).Item("shift1_to").ToString + "")
            txt_fromnoon.Text = select_time(rs.Tables(0).Rows(0).Item("shift2_from").ToString + "")
            txt_tonoon.Text = select_time(rs.Tables(0).Rows(0).Item("shift2_to").ToString + "")
            txt_fromeve.Text = select_time(rs.Tables(0).Rows(0).Item("shift3_from").ToString + "")
            txt_toeve.Text = select_time(rs.Tables(0).Rows(0).Item("shift3_to").ToString + "")
            txt_fromnight.Text = select_time(rs.Tables(0).Rows(0).Item("shift4_from").ToString + "")
            txt_tonight.Text = select_time(rs.Tables(0).Rows(0).Item("shift4_to").ToString + "")
        End If
        Dim diag As String

        ' Only a 10-character date is converted with Insert_Date. Anything shorter or longer keeps
        ' the Login defaults and skips the appointment lookup.
        If Len(txt_date.Text) <> 10 Then
            Exit Sub
        End If
        dat = Insert_Date(txt_date.Text)
        diag = ""
        rs.Clear()
        ' Returns one row per shift letter booked that day for the selected doctor. The letters M,
        ' A, E and N map to the morning, noon, evening and night boxes below.
        diag = "select distinct appmt_shift from Appointment where appmt_date='" & dat & "'" & "and appmt_drname='" & Replace(Convert.ToString(cmb_doctor.SelectedValue), "'", "''") & "'"
        rs = New DataSet
        rs = Getdata(diag)
        If rs.Tables(0).Rows.Count > 0 Then

            ' Each booked shift runs its own max/min query. Shifts with no rows here keep their
            ' Login times and stay editable.
            For ii As Integer = 0 To rs.Tables(0).Rows.Count - 1


                If Trim(rs.Tables(0).Rows(ii).Item("appmt_shift").ToString + "") = "M" Then
                    fm = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='M' and appmt_date='" & dat & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    oDS = New DataSet
                    oDS = Getdata(fm)

                    If oDS.Tables(0).Rows.Count > 0 Then
                        ' ttime is the minimum and ftime the maximum. For bookings at 09:00 and
                        ' 10:30, the from box shows 09:00 and the to box shows 10:30.
                        txt_fromtime.Text = select_time(oDS.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_totime.Text = select_time(oDS.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromtime.Enabled = False
                        txt_totime.Enabled = False
                        txt_m.Text = "Y"
                    End If
                End If

                If Trim(rs.Tables(0).Rows(ii).Item("appmt_shift").ToString + "") = "A" Then
                    fm = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='A' and appmt_date='" & dat & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    oDS = New DataSet
                    oDS = Getdata(fm)
                    If oDS.Tables(0).Rows.Count > 0 Then
                        txt_fromnoon.Text = select_time(oDS.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_tonoon.Text = select_time(oDS.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromnoon.Enabled = False
                        txt_tonoon.Enabled = False
                        txt_a.Text = "Y"
                    End If
                End If

                If Trim(rs.Tables(0).Rows(ii).Item("appmt_shift").ToString + "") = "E" Then
                    fm = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='E' and appmt_date='" & dat & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    oDS = New DataSet
                    oDS = Getdata(fm)
                    If oDS.Tables(0).Rows.Count > 0 Then
                        txt_fromeve.Text = select_time(oDS.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_toeve.Text = select_time(oDS.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromeve.Enabled = False
                        txt_toeve.Enabled = False
                        txt_e.Text = "Y"
                    End If
                End If

                If Trim(rs.Tables(0).Rows(ii).Item("appmt_shift").ToString + "") = "N" Then
                    fm = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='N' and appmt_date='" & dat & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    oDS = New DataSet
                    oDS = Getdata(fm)
                    If oDS.Tables(0).Rows.Count > 0 Then
                        txt_fromnight.Text = select_time(oDS.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_tonight.Text = select_time(oDS.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromnight.Enabled = False
                        txt_tonight.Enabled = False
                        txt_n.Text = "Y"
                    End If
                End If
            Next
        Else
            rs.Clear()
            oDS.Clear()
            rs.Dispose()
            oDS.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the next field, and an apostrophe is swallowed by marking it handled (1
    ''' converts to True).
    ''' </summary>
    Private Sub txt_senderid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_senderid.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then e.Handled = 1
    End Sub

    ''' <summary>
    ''' Same Enter-to-Tab and apostrophe rejection as the sender id box.
    ''' </summary>
    Private Sub txt_senderpwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_senderpwd.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then e.Handled = 1
    End Sub

    ''' <summary>
    ''' Opens the symptom picker; btn_ok_sym_Click reads its ticks and closes it.
    ''' </summary>
    Private Sub Btn_symtoms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_symtoms.Click
        gp_symptom.Visible = True
    End Sub

    ''' <summary>
    ''' Opens the diagnosis picker; btn_ok_diag_Click reads its ticks and closes it.
    ''' </summary>
    Private Sub btn_diagnose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_diagnose.Click
        gp_diagnose.Visible = True
    End Sub

    ''' <summary>
    ''' Joins the names in column 1 of every row ticked in column 0, each followed by a comma, then
    ''' cuts the final comma with Left. For example, Fever and Cough give "Fever,Cough," (12
    ''' characters), and the first 11 are kept. With nothing ticked, the box keeps its earlier text.
    ''' </summary>
    Private Sub btn_ok_sym_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok_sym.Click
        Dim val As String
        val = ""
        For i As Integer = 0 To dgv_symptoms.RowCount - 1
            If dgv_symptoms.Rows(i).Cells(0).Value = True Then
                val = val + dgv_symptoms.Rows(i).Cells(1).Value & ","
            End If
        Next
        Dim v As Integer
        v = Len(val)
        If v > 0 Then
            txt_symptoms.Text = ""
            txt_symptoms.Text = Microsoft.VisualBasic.Strings.Left(val, v - 1)
        End If
        gp_symptom.Visible = False
    End Sub

    ''' <summary>
    ''' Same join as the symptom picker, applied to the diagnosis grid. An empty selection leaves
    ''' txt_diagnosis unchanged.
    ''' </summary>
    Private Sub btn_ok_diag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok_diag.Click
        Dim val As String
        val = ""
        For i As Integer = 0 To dgv_diagnose.RowCount - 1
            If dgv_diagnose.Rows(i).Cells(0).Value = True Then
                val = val + dgv_diagnose.Rows(i).Cells(1).Value & ","
            End If
        Next
        Dim v As Integer
        v = Len(val)
        If v > 0 Then
            txt_diagnosis.Text = ""

            txt_diagnosis.Text = Microsoft.VisualBasic.Strings.Left(val, v - 1)
        End If
        gp_diagnose.Visible = False
    End Sub

    ''' <summary>
    ''' Filters today's list by doctor, but only when drworkas is "Staff" and the combo has items.
    ''' drsrno takes the selected value. "ALL" shows every row; any other name hides rows whose
    ''' column 15 differs from the combo text. Any exception is swallowed, leaving rows as far as
    ''' the loop reached.
    ''' </summary>
    Private Sub cmb_doctor5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_doctor5.SelectedIndexChanged
        Dim dr_val As String

        Try
            If drworkas = "Staff" Then


                If cmb_doctor5.Items.Count > 0 Then
                    drsrno = cmb_doctor5.SelectedValue
                    dr_val = cmb_doctor5.Text
                    If dr_val = "ALL" Then
                        For i As Integer = 0 To dgv_today.Rows.Count - 1
                            dgv_today.Rows(i).Visible = True

                        Next
                    Else
                        For i As Integer = 0 To dgv_today.Rows.Count - 1
                            If dgv_today.Rows(i).Cells(15).Value <> dr_val Then
                                dgv_today.Rows(i).Visible = False

                            Else
                                dgv_today.Rows(i).Visible = True
                            End If
                        Next
                    End If

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter on this doctor combo is turned into a Tab so keyboard entry moves on.
    ''' </summary>
    Private Sub cmb_doctor6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_doctor6.KeyPress
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub


End Class
