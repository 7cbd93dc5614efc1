' Drives a patient-visit form: it steps through visit records, loads a patient's registration and
' visit list into the controls, resets the form and filters typed input. The first, last, previous
' and next buttons clear the visit fields, refill the lookup lists and ask Current_Num for the
' neighbouring dsrno in Registration_d. They pass that number to show_data through the shared
' current_srno field. show_data and show_data_validate read Registration_d for the visit list and
' Registration for the patient master, fill the date combo, then call
' cmb_exam_date_SelectedIndexChanged to load the chosen visit. The mode field decides whether
' show_data reloads the visit rows first.
Imports System.Data
Imports System.Drawing.Imaging

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the age from the date of birth when the field is left. Age is counted against the
    ''' date in frm_login.txt_date, not the system clock, and the result is written to txt_age.
    ''' </summary>
    Private Sub txt_dob_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_dob.Validating
        Dim tmpdate As Date
        Dim tmpdate1 As Date
        Dim noofdays As Integer
        Dim noofyears As Integer = 0
        Dim noofmonths As Integer = 0
        Dim noofdays1 As Integer
        Dim noofdays2 As Integer = 0

        Try
            ' An empty field and a four-character entry are both accepted without any age
            ' calculation.
            If txt_dob.Text = "" Then Exit Sub
            If Len(Trim(txt_dob.Text)) = 4 Then Exit Sub

            ' Any other trimmed entry shorter than 10 characters is rejected and cleared, so only
            ' the full dd?MM?yyyy form goes on to parsing.
            If Len(Trim(txt_dob.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_dob.Focus()
                txt_dob.Text = ""
                Exit Sub
            End If
            If Len(txt_dob.Text) = 10 Then
                ' ParseExact throws for an impossible date such as 31/02/2010, and that throw
                ' lands in the Catch below. The If body is empty, so only the throw has an effect
                ' here.
                If IsDate(Date.ParseExact(Mid(txt_dob.Text, 1, 2) & Mid(txt_dob.Text, 4, 2) & Mid(txt_dob.Text, 7, 4),
                    "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) = False Then
                End If
            End If
            If Len(txt_dob.Text) = 10 Then
                ' Mid takes characters 1-2, 4-5 and 7-10, skipping whatever separators sit at
                ' positions 3 and 6, so "05/03/2010" becomes "05032010" for the ddMMyyyy pattern.
                ' The login date must use the same layout.
                tmpdate1 = Date.ParseExact(Mid(frm_login.txt_date.Text, 1, 2) & Mid(frm_login.txt_date.Text, 4, 2) & Mid(frm_login.txt_date.Text, 7, 4),
               "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)

                tmpdate = Date.ParseExact(Mid(txt_dob.Text, 1, 2) & Mid(txt_dob.Text, 4, 2) & Mid(txt_dob.Text, 7, 4),
               "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
                ' Age uses a 365-day year and rounds a remainder over 180 days up. For example,
                ' 3850 days gives 10 years with 200 days left over, so the age is 11. With 3800
                ' days the remainder is 150, so the age stays 10.
                noofdays = DateDiff("d", tmpdate, tmpdate1)
                noofyears = Math.Truncate(noofdays / 365)
                noofdays2 = noofdays Mod 365
                If noofdays2 > 180 Then
                    noofdays2 = 1
                Else
                    noofdays2 = 0
                End If
                noofdays1 = noofyears + noofdays2

                txt_age.Text = noofdays1
            End If

        Catch ex As Exception
            ' Any parse failure, in either date, clears the birth date and keeps focus on the
            ' field.
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_dob.Text = ""
            txt_dob.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Cancel empties every field and leaves the save, cancel and add buttons all enabled.
    ''' </summary>
    Private Sub btn_cancel_reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel_reg.Click
        clearcontrol()
        btn_save_reg.Enabled = True
        btn_cancel_reg.Enabled = True
        btn_add_reg.Enabled = True
    End Sub
    ''' <summary>
    ''' Resets the whole form to blank. Text boxes and combos are emptied, the detail group boxes
    ''' are hidden, and the record, medicine and attachment grids lose all their rows.
    ''' </summary>
    Private Sub clearcontrol()
        Dim i As Integer
        Dim j As Integer
        txt_fees.Text = ""
        txt_followup.Text = ""
        txt_reason.Text = ""
        txt_recommended.Text = ""
        txt_from_blokday.Text = ""
        txt_to_blockday.Text = ""
        txt_regno.Text = ""
        txt_regdate.Text = ""
        txt_examine_date.Text = ""
        txt_dob.Text = ""
        txt_age.Text = ""
        txt_contact.Text = ""
        txt_address.Text = ""
        txt_city.Text = ""
        txt_name.Text = ""
        txt_familyhistory.Text = ""
        txt_pasthistory.Text = ""
        txt_symptoms.Text = ""
        txt_diagnosis.Text = ""
        txt_emailid.Text = ""
        txt_remark.Text = ""
        cmb_inital.Text = ""
        cmb_gender.Text = ""
        cmb_gender.SelectedIndex = -1
        cmb_inital.SelectedIndex = -1
        ' The date combo loses its items, not just its text, so show_data and show_data_validate
        ' always rebuild it from scratch after calling this.
        cmb_exam_date.Items.Clear()
        cmb_exam_date.Text = ""
        Lbl_shift.Text = ""
        txt_drname.Text = ""
        txt_pending.Text = ""
        txt_bal.Text = ""
        txt_recpt.Text = ""
        txt_cost.Text = ""
        gp_attachement.Visible = False
        gp_family.Visible = False
        gp_past.Visible = False
        gp_test.Visible = False
        gp_checkup.Visible = False
        gp_repeat.Visible = False
        gp_record.Visible = False
        dgv_record.Rows.Clear()
        dgv_medicine.Rows.Clear()

        ' The test and checkup grids keep their rows, which are the lookup lists. Only the tick in
        ' column 0 and the entry in column 1 are reset.
        For i = 0 To dgv_new_test.Rows.Count - 1
            dgv_new_test.Rows(i).Cells(0).Value = False
        Next

        For j = 0 To dgv_new_checkup.Rows.Count - 1
            dgv_new_checkup.Rows(j).Cells(1).Value = ""
        Next
        dgv_attachment.Rows.Clear()

    End Sub
    ''' <summary>
    ''' Returns the dsrno to move to. "F" gives the lowest, "L" the highest, "P" the nearest lower
    ''' and "N" the nearest higher than Sr_No. The value is read from the dsrno column, which is the
    ''' col_Name every caller here passes.
    ''' </summary>
    Private Function Current_Num(ByVal tab_Name As String, ByVal col_Name As String, _
                               ByVal Sr_No As Double, _
                               ByVal Nav_Type As String) As Double

        Dim bcmd As New SqlClient.SqlCommand
        Dim bm_Data_Adapter As New SqlClient.SqlDataAdapter
        Dim bm_DataSet As New DataSet
        sqry = ""

        If Nav_Type = "F" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where  1 = 1 order by " & col_Name & _
                            " ASC"
        ElseIf Nav_Type = "P" Then
            ' Previous and Next also skip rows whose reg_no equals the patient now shown. Stepping
            ' therefore jumps past that patient's other visits to the neighbouring patient's
            ' visit.
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where  " & _
                "" & col_Name & "<" & Sr_No & " and reg_no <> " & Val(txt_regno.Text) & " order by " & col_Name & _
                            " DESC"

        ElseIf Nav_Type = "N" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where  " & _
            col_Name & ">" & Sr_No & " and reg_no<> " & Val(txt_regno.Text) & "  order by " & col_Name & " ASC"

        ElseIf Nav_Type = "L" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where 1 = 1 order by " & col_Name & _
                            " Desc "
        End If

        bm_DataSet = New DataSet
        bm_DataSet = Getdata(sqry)

        ' When nothing qualifies, for example Next on the highest dsrno, Sr_No comes back
        ' unchanged and the caller reloads the same record.
        If bm_DataSet.Tables(0).Rows.Count > 0 Then
            ' Appending "" turns a DBNull into an empty string before the implicit conversion to
            ' Double.
            Current_Num = (bm_DataSet.Tables(0).Rows(0)("dsrno") & "")
        Else
            Current_Num = Sr_No
        End If
        bm_DataSet.Clear()
        bm_DataSet = Nothing
    End Function
    ''' <summary>
    ''' Each navigation button follows the same order. It resets the row markers, blanks the visit
    ''' text and radio buttons, refills the lists, then moves current_srno. show_data runs only for
    ''' a nonzero dsrno, so an empty table leaves the form blank.
    ''' </summary>
    Private Sub btn_first_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_first.Click
        curr_rowno = -1
        curr_srno = 0


        txt_symptoms.Text = ""
        txt_remark.Text = ""
        txt_diagnosis.Text = ""
        rb_gc.Checked = False
        rb_testadvice.Checked = False
        rb_past.Checked = False
        rb_family.Checked = False
        rb_attach.Checked = False
        dgv_record.Rows.Clear()
        dgv_medicine.Rows.Clear()

        fill_test()
        fill_symptoms()
        fill_final_diagnose()
        ' current_srno is passed in and overwritten, so "F" ignores its old value while "P" and
        ' "N" step from it.
        current_srno = Current_Num("Registration_d", "dsrno", current_srno, "F")
        If current_srno <> 0 Then
            show_data()
        End If
    End Sub

    Private Sub btn_last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Last.Click
        curr_rowno = -1
        curr_srno = 0


        txt_symptoms.Text = ""
        txt_remark.Text = ""
        txt_diagnosis.Text = ""
        rb_gc.Checked = False
        rb_testadvice.Checked = False
        rb_past.Checked = False
        rb_family.Checked = False
        rb_attach.Checked = False
        dgv_record.Rows.Clear()
        dgv_medicine.Rows.Clear()

        fill_test()
        fill_symptoms()
        fill_final_diagnose()
        current_srno = Current_Num("Registration_d", "dsrno", current_srno, "L")
        If current_srno <> 0 Then
            show_data()
        End If
    End Sub

    Private Sub btn_previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_previous.Click
        curr_rowno = -1
        curr_srno = 0

        txt_symptoms.Text = ""
        txt_remark.Text = ""
        txt_diagnosis.Text = ""
        dgv_record.Rows.Clear()
        dgv_medicine.Rows.Clear()
        rb_gc.Checked = False
        rb_testadvice.Checked = False
        rb_past.Checked = False
        rb_family.Checked = False
        rb_attach.Checked = False
        fill_test()
        fill_symptoms()
        fill_final_diagnose()
        current_srno = Current_Num("Registration_d", "dsrno", current_srno, "P")
        If current_srno <> 0 Then
            show_data()
        End If
    End Sub

    Private Sub btn_next1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next1.Click
        curr_rowno = -1
        curr_srno = 0
        txt_symptoms.Text = ""
        txt_remark.Text = ""
        txt_diagnosis.Text = ""
        dgv_record.Rows.Clear()
        dgv_medicine.Rows.Clear()
        rb_gc.Checked = False
        rb_testadvice.Checked = False
        rb_past.Checked = False
        rb_family.Checked = False
        rb_attach.Checked = False
        fill_test()
        fill_symptoms()
        fill_final_diagnose()
        current_srno = Current_Num("Registration_d", "dsrno", current_srno, "N")
        If current_srno <> 0 Then
            show_data()
        End If
    End Sub
    ''' <summary>
    ''' Loads the patient whose reg_no is in srno_new. It is keyed by registration, not by a visit
    ''' number as show_data is.
    ''' </summary>
    Sub show_data_validate()
        Dim debug As Integer
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim i As Integer

        Dim selstr As String = ""
        Dim examdate As String
        Dim result As String
        Dim shift As String


        clearcontrol()
        examdate = global_date
        ds.Clear()

        cmb_exam_date.Items.Clear()
        ' Today's date from global_date is added first as a placeholder entry, ahead of the
        ' recorded visits.
        cmb_exam_date.Items.Add(examdate)


        selstr = "Select * from Registration_d where reg_no=" & srno_new & ""

        ds = New DataSet
        ds = Getdata(selstr)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_regno.Text = Trim(ds.Tables(0).Rows(0)("reg_no").ToString & "")
            txt_srno.Text = ds.Tables(0).Rows(0)("dsrno").ToString & ""
        End If

        selstr = ""
        ds.Clear()

        selstr = "select examination_date,dsrno from Registration_d where reg_no=" & Val(txt_regno.Text) & " order by examination_date desc"
        ds = New DataSet
        ds = Getdata(selstr)
        cmb_exam_date.Text = ""
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Each visit entry reads as the formatted examination date, a space, then its
                ' dsrno, newest date first.
                result = Select_Date(ds.Tables(0).Rows(i)("examination_date").ToString) & " " & Val(ds.Tables(0).Rows(i)("dsrno"))
                cmb_exam_date.Items.Add(result)
            Next
        Else
            MessageBox.Show("No Record Found")
            Exit Sub
        End If


        ds.Clear()
        selstr = "select * from Registration where reg_no=" & Val(txt_regno.Text) & ""
        ds = New DataSet
        ds = Getdata(selstr)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_regno.Text = Trim(ds.Tables(0).Rows(0)("reg_no").ToString & "")
            txt_regdate.Text = Select_Date(ds.Tables(0).Rows(0)("reg_date").ToString & "")
            txt_dob.Text = Select_Date(ds.Tables(0).Rows(0)("reg_dob").ToString & "")
            txt_age.Text = Trim(ds.Tables(0).Rows(0)("reg_age").ToString & "")
            txt_contact.Text = Trim(ds.Tables(0).Rows(0)("reg_contactno").ToString & "")
            txt_address.Text = Trim(ds.Tables(0).Rows(0)("reg_address").ToString & "")
            txt_city.Text = Trim(ds.Tables(0).Rows(0)("reg_city").ToString & "")
            txt_name.Text = Trim(ds.Tables(0).Rows(0)("reg_name").ToString & "")
            txt_familyhistory.Text = Trim(ds.Tables(0).Rows(0)("reg_family_history").ToString & "")
            txt_pasthistory.Text = Trim(ds.Tables(0).Rows(0)("reg_past_history").ToString & "")

            txt_emailid.Text = Trim(ds.Tables(0).Rows(0)("reg_emailid").ToString & "")
            cmb_inital.Text = Trim(ds.Tables(0).Rows(0)("reg_initial").ToString & "")
            cmb_gender.Text = Trim(ds.Tables(0).Rows(0)("reg_sex").ToString & "")

        Else
            MessageBox.Show("No Record Found")
            Exit Sub
        End If
        ' Index 0 is always today's placeholder here, so the handler is called for that entry
        ' rather than for a stored visit.
        If cmb_exam_date.Items.Count > 0 Then
            cmb_exam_date.SelectedIndex = 0
            cmb_exam_date_SelectedIndexChanged(Nothing, Nothing)
        End If

        btn_save_reg.Enabled = True
        btn_cancel_reg.Enabled = True
        Button2.Enabled = True

    End Sub
    ''' <summary>
    ''' Fills the form for the visit current_srno, or in "ADD" mode only for the patient srno_new.
    ''' It ends by selecting a combo entry and calling its change handler to load that visit's
    ''' details.
    ''' </summary>
    Sub show_data()

        Dim debug As Integer
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim i As Integer

        Dim selstr As String = ""
        Dim examdate As String
        Dim result As String
        Dim shift As String
        Dim shift1 As String


        ' Outside "ADD" mode the visit row is read first. That read sets srno_new from its reg_no,
        ' so the Registration query further down needs no separate lookup.
        If mode <> "ADD" Then
            clearcontrol()
            txt_srno.Text = current_srno
            selstr = ""
            examdate = global_date
            ds.Clear()
            cmb_exam_date.Items.Clear()
            cmb_exam_date.Items.Add(examdate)
            selstr = "Select * from Registration_d where dsrno=" & current_srno & ""

            ds = New DataSet
            ds = Getdata(selstr)
            Dim phoempno As String = ""
            If ds.Tables(0).Rows.Count > 0 Then
                txt_regno.Text = Trim(ds.Tables(0).Rows(0)("reg_no").ToString & "")
                srno_new = Val(txt_regno.Text)
                phoempno = Select_Date(ds.Tables(0).Rows(0)("examination_date").ToString & "")
                ' The doctor who did the check is kept in tmp_drsrno, and the visit's shift letter
                ' is shown in Lbl_shift.
                tmp_drsrno = Val((ds.Tables(0).Rows(0)("check_by").ToString & ""))
                Lbl_shift.Text = Trim(ds.Tables(0).Rows(0)("shift").ToString & "")
                txt_srno.Text = ds.Tables(0).Rows(0)("dsrno").ToString & ""
                txt_fees.Text = Val(ds.Tables(0).Rows(0)("fees").ToString & "")
                txt_examine_date.Text = Select_Date(ds.Tables(0).Rows(0)("examination_date").ToString & "")
            End If

            selstr = ""
            ds.Clear()

            ' All visits of the same patient are listed, highest dsrno first, each behind the
            ' today placeholder.
            selstr = "select examination_date,dsrno,check_by,shift from Registration_d where reg_no=" & Val(txt_regno.Text) & " order by dsrno desc"
            ds = New DataSet
            ds = Getdata(selstr)
            cmb_exam_date.Text = ""
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    result = Select_Date(ds.Tables(0).Rows(i)("examination_date").ToString) & "             " & Val(ds.Tables(0).Rows(i)("dsrno").ToString)
                    ' When a stored visit already matches today's date, the first letter of the
                    ' current shift and the logged-in doctor, the placeholder at index 0 is
                    ' dropped. Today's session then appears only once, as the real visit.
                    If ds.Tables(0).Rows(i)("examination_date").ToString = Insert_Date(global_date) And Microsoft.VisualBasic.Left(global_shift, 1) = ds.Tables(0).Rows(i)("shift").ToString And drsrno = ds.Tables(0).Rows(i)("check_by") Then
                        cmb_exam_date.Items.RemoveAt(0)
                    End If
                    debug = cmb_exam_date.Items.IndexOf(result)
                    cmb_exam_date.Items.Add(result)
                Next
            Else
                MessageBox.Show("No Record Found")
                Exit Sub
            End If
            ds.Clear()
        End If


        ' In "ADD" mode the block above is skipped, so srno_new must already hold the patient's
        ' reg_no before this call.
        selstr = "select * from Registration where reg_no=" & srno_new & ""
        ds = New DataSet
        ds = Getdata(selstr)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_regno.Text = Trim(ds.Tables(0).Rows(0)("reg_no").ToString & "")
            txt_regdate.Text = Select_Date(ds.Tables(0).Rows(0)("reg_date").ToString & "")
            txt_dob.Text = Select_Date(ds.Tables(0).Rows(0)("reg_dob").ToString & "")
            txt_age.Text = Trim(ds.Tables(0).Rows(0)("reg_age").ToString & "")
            txt_contact.Text = Trim(ds.Tables(0).Rows(0)("reg_contactno").ToString & "")
            txt_address.Text = Trim(ds.Tables(0).Rows(0)("reg_address").ToString & "")
            txt_city.Text = Trim(ds.Tables(0).Rows(0)("reg_city").ToString & "")
            txt_name.Text = Trim(ds.Tables(0).Rows(0)("reg_name").ToString & "")
            txt_familyhistory.Text = Trim(ds.Tables(0).Rows(0)("reg_family_history").ToString & "")
            txt_pasthistory.Text = Trim(ds.Tables(0).Rows(0)("reg_past_history").ToString & "")
            txt_emailid.Text = Trim(ds.Tables(0).Rows(0)("reg_emailid").ToString & "")
            cmb_inital.Text = Trim(ds.Tables(0).Rows(0)("reg_initial").ToString & "")
            cmb_gender.Text = Trim(ds.Tables(0).Rows(0)("reg_sex").ToString & "")
            ' The picture box loads the profile photo from the path stored in prof_pic.
            prof_img.ImageLocation = Trim(ds.Tables(0).Rows(0)("prof_pic") & "")

            TPKG = Val(Trim(ds.Tables(0).Rows(0)("reg_package") & ""))


            ' The balance still owed is the package amount minus the receipts, and Val treats a
            ' blank as 0. For example, a package of 5000 with 3000 received leaves tpend at 2000.
            tpend = Val(Trim(ds.Tables(0).Rows(0)("reg_package") & "")) - Val(Trim(ds.Tables(0).Rows(0)("reg_receipt") & ""))

        Else
            MessageBox.Show("No Record Found")
            Exit Sub
        End If

        ' After an add the form switches to "EDIT" and loads whatever combo entry is current,
        ' without choosing an index.
        If mode = "ADD" Then
            mode = "EDIT"
            cmb_exam_date_SelectedIndexChanged(Nothing, Nothing)
        Else

            ' The visit with the highest dsrno is selected: index 1 behind today's placeholder, or
            ' index 0 when the placeholder was removed above.
            If cmb_exam_date.Items.Count > 0 Then
                If cmb_exam_date.Items.Count = 1 Or cmb_exam_date.Items(0) <> global_date Then
                    cmb_exam_date.SelectedIndex = 0
                Else
                    cmb_exam_date.SelectedIndex = 1
                End If

                cmb_exam_date_SelectedIndexChanged(Nothing, Nothing)
            End If
        End If

        btn_save_reg.Enabled = True
        btn_cancel_reg.Enabled = True
        Button2.Enabled = True

    End Sub
    ''' <summary>
    ''' Registration number keys. Backspace, space, digits and the characters "-" and "/" from the
    ''' "-"…"9" range get through, while "." and quotes are blocked. Enter stays suppressed and
    ''' moves focus on by sending Tab.
    ''' </summary>
    Private Sub txt_regno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_regno.KeyPress
        e.Handled = True
        If e.KeyChar = ControlChars.Back Then e.Handled = False 'allow backspace 
        If (e.KeyChar >= "-"c And e.KeyChar <= "9"c) Then e.Handled = False
        If e.KeyChar = " "c Then e.Handled = False
        If e.KeyChar >= "("c And e.KeyChar <= ")"c Then e.Handled = True
        If e.KeyChar = "."c Then e.Handled = True
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub
    ''' <summary>
    ''' Leaving a non-empty registration number loads that patient. It resets the row markers,
    ''' clears the form and publishes the number in both srno_new and global_reg before calling
    ''' fill_reg.
    ''' </summary>
    Private Sub txt_regno_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_regno.Validated
        If txt_regno.Text <> "" Then
            curr_rowno = -1
            curr_srno = 0
            srno_new = Val(txt_regno.Text)
            clearcontrol()
            global_reg = srno_new
            fill_reg()
        End If
    End Sub

    ''' <summary>
    ''' Single quotes are refused as they are typed, and Enter moves to the next control.
    ''' </summary>
    Private Sub txt_city_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_city.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Contact numbers use the same filter as the registration number, so digits, space, "-" and
    ''' "/" are accepted.
    ''' </summary>
    Private Sub txt_contact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_contact.KeyPress
        e.Handled = True
        If e.KeyChar = ControlChars.Back Then e.Handled = False 'allow backspace 
        If (e.KeyChar >= "-"c And e.KeyChar <= "9"c) Then e.Handled = False
        If e.KeyChar = " "c Then e.Handled = False
        If e.KeyChar >= "("c And e.KeyChar <= ")"c Then e.Handled = True
        If e.KeyChar = "."c Then e.Handled = True
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub
    ''' <summary>
    ''' Age input shares the same filter, which lets "-" and "/" through besides digits.
    ''' </summary>
    Private Sub txt_age_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_age.KeyPress
        e.Handled = True
        If e.KeyChar = ControlChars.Back Then e.Handled = False 'allow backspace 
        If (e.KeyChar >= "-"c And e.KeyChar <= "9"c) Then e.Handled = False
        If e.KeyChar = " "c Then e.Handled = False
        If e.KeyChar >= "("c And e.KeyChar <= ")"c Then e.Handled = True
        If e.KeyChar = "."c Then e.Handled = True
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub
    ''' <summary>
    ''' The interval filter also blocks "/", which leaves digits, space and "-".
    ''' </summary>
    Private Sub txt_interval_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_interval.KeyPress
        e.Handled = True
        If e.KeyChar = ControlChars.Back Then e.Handled = False 'allow backspace 
        If (e.KeyChar >= "-"c And e.KeyChar <= "9"c) Then e.Handled = False
        If e.KeyChar = " "c Then e.Handled = False
        If e.KeyChar >= "("c And e.KeyChar <= ")"c Then e.Handled = True
        If e.KeyChar = "."c Then e.Handled = True
        If e.KeyChar = "/"c Then e.Handled = True
        If e.KeyChar = "'"c Then e.Handled = True

        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)

    End Sub


    ''' <summary>
    ''' Free-text fields only lose the single quote, and Enter moves focus on.
    ''' </summary>
    Private Sub txt_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_name.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub
    Private Sub txt_mssg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_mssg.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub
    ''' <summary>
    ''' Same quote and Enter handling as the name field. It has no Handles clause, so it runs only
    ''' where it is attached to a control elsewhere.
    ''' </summary>
    Private Sub txt_padds_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub

End Class
