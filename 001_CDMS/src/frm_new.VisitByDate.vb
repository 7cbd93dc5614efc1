' Loads one stored visit of the current patient into the registration form and handles entry in
' its date boxes. Picking an entry in cmb_exam_date clears the visit fields and calls fill_test,
' fill_symptoms and fill_final_diagnose. It then finds the Registration_d row for that date and
' reads its serial (dsrno) into txt_srno. That serial keys the queries for the doctor, symptoms,
' tests, medicines and attachments. When today's date has no stored visit, it instead checks how
' long ago this patient last paid this doctor and sets chk_fees. The date textboxes share the same
' key handling and dd/MM/yyyy checks, and the two OK buttons may call btn_save_reg_Click before
' hiding their panels.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Globalization

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combo text carries a date in its first 10 characters and, from character 12 on, an
    ''' optional visit serial. For example, "05/03/2021 17" gives "05/03/2021" and 17. Everything is
    ''' reset first, so a date with no stored visit shows empty fields instead of the previous
    ''' visit's.
    ''' </summary>
    Private Sub cmb_exam_date_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_exam_date.SelectedIndexChanged
        msave = 0
        txt_symptoms.Text = ""
        txt_diagnosis.Text = ""
        Lbl_shift.Text = ""
        txt_drname.Text = ""
        dgv_medicine.Rows.Clear()
        dgv_attachment.Rows.Clear()

        ' Only enables these buttons when the selected date equals global_date; nothing here
        ' disables them for other dates, so they keep whatever state they had.
        If cmb_exam_date.Text = global_date Then
            btn_add_reg.Enabled = True
            btn_save_reg.Enabled = True
            btn_cancel_reg.Enabled = True
        End If
        fill_test()
        fill_symptoms()

        fill_final_diagnose()
        Dim dap As New SqlDataAdapter, ds As New DataSet
        Dim dat As Date, sql As String, diff As Integer
        Dim sqstr, ratrig, tmp_fdate, tmps, tmpr, tmpd As String
        Dim cols, pacount, mdcount As Integer
        Dim row As Integer
        tmps = ""
        tmpr = ""
        tmpd = ""
        Try
            ' An empty result from Insert_Date means the text could not be read as a date, so the
            ' combo falls back to global_date and sqstr is rebuilt from it.
            sqstr = Insert_Date(Microsoft.VisualBasic.Left(cmb_exam_date.Text, 10))
            If sqstr = "" Then
                cmb_exam_date.Text = global_date
            End If
            If sqstr = "" Then
                sqstr = Insert_Date(global_date)
            End If
            ' If a serial follows the date, that exact dsrno is loaded. Otherwise the match is on
            ' the logged-in doctor (drsrno) and the upper-cased first letter of global_shift. Val
            ' keeps the numbers numeric, and doubled apostrophes keep the date inside its quotes.
            If Val(Trim(Mid(cmb_exam_date.Text, 12))) <> 0 Then
                ratrig = " select * from Registration_d where reg_no=" & Val(txt_regno.Text) & " and " & _
                        "examination_date='" & Replace(sqstr, "'", "''") & "' and dsrno=" & _
                           Val(Trim(Mid(cmb_exam_date.Text, 12))) & " order by dsrno"
            Else
                ratrig = " select * from Registration_d where reg_no=" & Val(txt_regno.Text) & " " & _
                    "and examination_date='" & Replace(sqstr, "'", "''") & "' and check_by = " & _
                    drsrno & " and shift = '" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "' order by dsrno"
            End If

            ds = Getdata(ratrig)
            ' Only the first row is read; with order by dsrno that is the lowest serial when
            ' several visits match.
            If ds.Tables(0).Rows.Count > 0 Then

                txt_examine_date.Text = Select_Date(ds.Tables(0).Rows(0).Item("examination_date").ToString & "")

                ' txt_srno is the key every later query uses; TREC keeps the received amount apart
                ' from its textbox.
                txt_srno.Text = Val(ds.Tables(0).Rows(0).Item("dsrno").ToString & "")
                tmp_drsrno = Val(ds.Tables(0).Rows(0).Item("check_by").ToString & "")
                Lbl_shift.Text = Trim(ds.Tables(0).Rows(0).Item("shift").ToString & "")

                txt_fees.Text = Val(ds.Tables(0).Rows(0).Item("fees").ToString & "")
                txt_followup.Text = Select_Date(ds.Tables(0).Rows(0).Item("follow_up").ToString & "")
                txt_reason.Text = ds.Tables(0).Rows(0).Item("reason").ToString & ""
                txt_recommended.Text = ds.Tables(0).Rows(0).Item("recommended").ToString & ""

                txt_cost.Text = Val(Trim(ds.Tables(0).Rows(0).Item("pack_amt") & ""))
                txt_pending.Text = Val(Trim(ds.Tables(0).Rows(0).Item("rec_pending") & ""))
                txt_bal.Text = Val(Trim(ds.Tables(0).Rows(0).Item("bal_amt") & ""))

                txt_recpt.Text = Val(Trim(ds.Tables(0).Rows(0).Item("rec_amt") & ""))
                TREC = Val(Trim(ds.Tables(0).Rows(0).Item("rec_amt") & ""))

            Else
                ' No stored visit: serial 0 makes the detail block below skip. Cost and pending
                ' come from TPKG and tpend, and the balance starts equal to pending. tmps, tmpr
                ' and tmpd are still empty here, so those three fields are cleared.
                tmp_drsrno = 0
                txt_srno.Text = 0
                txt_examine_date.Text = ""
                txt_fees.Text = ""
                txt_recpt.Text = 0
                TREC = 0
                txt_cost.Text = TPKG
                txt_pending.Text = tpend
                txt_bal.Text = tpend
                Lbl_shift.Text = ""
                txt_drname.Text = ""
                txt_followup.Text = ""
                txt_reason.Text = ""
                txt_recommended.Text = ""
                txt_symptoms.Text = tmps
                txt_remark.Text = tmpr
                txt_diagnosis.Text = tmpd
            End If
            ' Details are loaded only for a visit that exists, since a new entry has serial 0.
            If Val(txt_srno.Text) <> 0 Then
                sql = ""
                ds.Clear()
                sql = "Select * from Login where login_srno=" & Val(tmp_drsrno) & ""

                ds = New DataSet
                ds = Getdata(sql)
                If ds.Tables(0).Rows.Count > 0 Then
                    txt_drname.Text = "Checked by " & Trim(ds.Tables(0).Rows(0).Item("doctor_name").ToString & "")
                End If
                ' All regd1 rows are joined in srno order with no separator, so "fever" and
                ' "cough" show as "fevercough".
                sql = "select * from regd1 where regd_srno=" & Val(txt_srno.Text) & " order by srno"
                ds = New DataSet
                ds = Getdata(sql)
                If ds.Tables(0).Rows.Count > 0 Then
                    For row = 0 To ds.Tables(0).Rows.Count - 1
                        tmps = tmps + ds.Tables(0).Rows(row).Item("symptoms").ToString & ""
                        tmpr = tmpr + ds.Tables(0).Rows(row).Item("remark").ToString & ""
                        tmpd = tmpd + ds.Tables(0).Rows(row).Item("diagnose").ToString & ""

                    Next row
                    txt_symptoms.Text = tmps
                    txt_remark.Text = tmpr
                    txt_diagnosis.Text = tmpd
                End If

                ds.Clear()

                sql = ""
                sql = "select * from Registration_gt where pg_checkby=" & Val(txt_srno.Text) & ""

                ds = New DataSet
                ds = Getdata(sql)

                'This is to fetch all diffreent test or packages that are to be doen for the particular patient.

                If ds.Tables(0).Rows.Count > 0 Then
                    ' Only rows with pg_id "T" are applied. Each is matched by pg_code against
                    ' column 2 of dgv_new_test, and the first matching row gets column 0 ticked
                    ' and columns 4 and 5 filled from pg_regdc and pg_value. Codes not present in
                    ' the grid are skipped.
                    For mdcount = 0 To ds.Tables(0).Rows.Count - 1
                        ' This is for testing only if its is a test then thhis will automatically gets fetch or we need to 
                        ' Find the package from registration
                        If Trim(ds.Tables(0).Rows(mdcount).Item("pg_id").ToString & "") = "T" Then
                            For pacount = 0 To dgv_new_test.Rows().Count - 1
                                If Trim(ds.Tables(0).Rows(mdcount).Item("pg_code")) = Trim(dgv_new_test.Rows(pacount).Cells(2).Value) Then
                                    dgv_new_test.Rows(pacount).Cells(0).Value = True
                                    dgv_new_test.Rows(pacount).Cells(4).Value = Trim(ds.Tables(0).Rows(mdcount).Item("pg_regdc") & "")
                                    dgv_new_test.Rows(pacount).Cells(5).Value = Trim(ds.Tables(0).Rows(mdcount).Item("pg_value") & "")
                                    Exit For
                                End If
                            Next pacount
                        End If
                        pacount = 0
                    Next mdcount
                End If
                sql = ""

                ds.Clear()
                ' Prescription rows are joined to Medicine_m to get the name. Rows are written at
                ' index mdcount, which lines up because the grid was cleared just before. Numeric
                ' cells are set only when the value is above 0, so zeros stay blank. A blank value
                ' makes CInt throw, which ends loading through the Catch below.
                sql = "select distinct Registration_medicine.*,Medicine_m.medicine_name from Registration_medicine,Medicine_m where pm_checkby=" & Val(txt_srno.Text) & " and Registration_medicine.pm_medicine=Medicine_m.medicine_srno"
                ds = New DataSet
                ds = Getdata(sql)
                If ds.Tables(0).Rows.Count > 0 Then
                    dgv_medicine.Rows.Clear()
                    For mdcount = 0 To ds.Tables(0).Rows.Count - 1
                        dgv_medicine.Rows.Add()
                        dgv_medicine.Rows(mdcount).Cells(1).Value = Trim(ds.Tables(0).Rows(mdcount).Item("medicine_name") & "")
                        dgv_medicine.Rows(mdcount).Cells(8).Value = Trim(ds.Tables(0).Rows(mdcount).Item("pm_days") & "")
                        If CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_type") & "")) > 0 Then
                            dgv_medicine.Rows(mdcount).Cells(0).Value = CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_type") & ""))
                        End If
                        dgv_medicine.Rows(mdcount).Cells(0).ReadOnly = True
                        If CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_does") & "")) > 0 Then
                            dgv_medicine.Rows(mdcount).Cells(4).Value = CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_does") & ""))
                        End If
                        If CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_doseqty") & "")) > 0 Then
                            dgv_medicine.Rows(mdcount).Cells(2).Value = CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_doseqty") & ""))
                        End If
                        If CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_precaution") & "")) > 0 Then
                            dgv_medicine.Rows(mdcount).Cells(5).Value = CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_precaution") & ""))
                        End If
                        If CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_srno") & "")) > 0 Then
                            dgv_medicine.Rows(mdcount).Cells(6).Value = CInt(Trim(ds.Tables(0).Rows(mdcount).Item("pm_medicine") & ""))
                        End If
                        ' Every row loaded from the database gets "Y" in column 7, and its type
                        ' cell (column 0) is made read-only above.
                        dgv_medicine.Rows(mdcount).Cells(7).Value = "Y"
                        dgv_medicine.Rows(mdcount).Cells(3).Value = Trim(ds.Tables(0).Rows(mdcount).Item("pm_remark") & "")
                    Next mdcount
                End If

                ds.Clear()
                sql = ""

                ' Attachments tied to this visit serial whose at_flag is empty or null fill
                ' dgv_attachment with title and path. The row index lines up because the grid was
                ' cleared at the start.
                sql = "Select * from Attachment where checkby=" & Val(txt_srno.Text) & "  and (at_flag='' or at_flag is null) order by regno,examinedate desc"

                ds = New DataSet
                ds = Getdata(sql)
                If ds.Tables(0).Rows.Count > 0 Then

                    For cols = 0 To ds.Tables(0).Rows.Count - 1

                        dgv_attachment.Rows.Add()
                        dgv_attachment.Rows(cols).Cells(0).Value = ds.Tables(0).Rows(cols).Item("title").ToString & ""
                        dgv_attachment.Rows(cols).Cells(1).Value = ds.Tables(0).Rows(cols).Item("path").ToString & ""
                    Next cols
                End If

                ' Attachments flagged 's' are found by registration number and date rather than by
                ' visit serial. Their paths fill dgv_record, which is cleared first, and save_path
                ' is reset.
                sql = "Select * from Attachment where regno=" & Val(txt_regno.Text) & " and examinedate='" & Replace(sqstr, "'", "''") & "' and at_flag='s' order by regno,examinedate desc"
                ds = New DataSet
                ds = Getdata(sql)
                save_path = ""
                dgv_record.Rows.Clear()
                If ds.Tables(0).Rows.Count > 0 Then

                    For cols = 0 To ds.Tables(0).Rows.Count - 1
                        dgv_record.Rows.Add()
                        dgv_record.Rows(cols).Cells(0).Value = ds.Tables(0).Rows(cols).Item("path").ToString & ""

                    Next cols
                End If

            End If

            ' For today's date with no stored visit, finds the latest visit with fees above 0 by
            ' this patient with the current doctor. The days from that visit to dat1 are compared
            ' with rec_days: more ticks chk_fees, otherwise it is unticked, and the fee text is 0
            ' either way. Example: last paid 01/03/2021 and dat1 15/03/2021 give a diff of 14;
            ' with rec_days 10, chk_fees is ticked.
            If cmb_exam_date.Text = global_date And Val(txt_srno.Text) = 0 Then

                ratrig = ""
                ratrig = "select reg_no, max(examination_date) from registration_d where reg_no=" & Val(txt_regno.Text) & _
                " and check_by= " & Val(drsrno) & "  and fees  > 0 group by reg_no "
                ds = New DataSet
                ds = Getdata(ratrig)
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Values shorter than 8 characters cannot hold a full date, so they are
                    ' skipped and chk_fees is left as it was.
                    If Len(ds.Tables(0).Rows(0).Item(1)) >= 8 Then
                        tmp_fdate = Select_Date(ds.Tables(0).Rows(0).Item(1).ToString & "")

                        ' Select_Date's dd/MM/yyyy text is cut into ddMMyyyy digits for
                        ' ParseExact; any other layout throws into the Catch.
                        dat = DateTime.ParseExact(Mid(tmp_fdate, 1, 2) & Mid(tmp_fdate, 4, 2) & Mid(tmp_fdate, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)
                        diff = DateDiff("d", dat, dat1)
                        If diff > rec_days Then
                            chk_fees.Checked = True
                            txt_fees.Text = 0
                        Else
                            chk_fees.Checked = False
                            txt_fees.Text = 0

                        End If
                    End If

                End If
            End If
            ' Runs after loading whether or not a visit was found, but is skipped when an
            ' exception jumps to the Catch.
            fill_parameter()

        Catch ex As Exception
            ' Fields filled before the failure stay on screen; only a message is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invalid Data")
        End Try

    End Sub
    ''' <summary>
    ''' Apostrophes (Chr 39) are dropped because text is put into SQL strings elsewhere in the form;
    ''' Enter is turned into Tab to move focus.
    ''' </summary>
    Private Sub txt_examine_date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_examine_date.KeyPress
        If e.KeyChar = Chr(39) Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Empty or 4-character text is accepted as it is, and text shorter than 10 characters is
    ''' cleared with a message. At exactly 10 characters an impossible dd/MM/yyyy makes ParseExact
    ''' throw, which the Catch handles. The order check then compares the strings Insert_Date
    ''' returns, not Date values, and resets the exam date to global_date when the registration date
    ''' is later.
    ''' </summary>
    Private Sub txt_examine_date_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_examine_date.Validating
        Try
            If txt_examine_date.Text = "" Then
                Exit Sub
            End If
            If Len(Trim(txt_examine_date.Text)) = 4 Then
                Exit Sub
            End If
            If Len(Trim(txt_examine_date.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_examine_date.Focus()
                txt_examine_date.Text = ""
                Exit Sub
            End If
            If Len((txt_examine_date.Text)) = 10 Then
                If IsDate(DateTime.ParseExact(Mid(txt_examine_date.Text, 1, 2) & Mid(txt_examine_date.Text, 4, 2) & Mid(txt_examine_date.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)) = False Then
                End If

            End If
            If (Insert_Date(txt_regdate.Text)) > (Insert_Date(txt_examine_date.Text)) Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_examine_date.Text = global_date
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_examine_date.Text = ""
            txt_examine_date.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Stops at the first row of dgv_other with "Y" in column 5. flag_count is a form field that is
    ''' only increased here, never reset, so once above zero it stays so on later clicks.
    ''' </summary>
    Private Sub btn_okchkup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_okchkup.Click
        Dim row As Integer
        For row = 0 To dgv_other.Rows.Count - 1
            If dgv_other.Rows(row).Cells(5).Value = "Y" Then
                flag_count = flag_count + 1
                If flag_count >= 1 Then
                    Exit For
                End If
            End If
        Next row
        ' Saves only when a name and gender are present and at least one flagged row was seen.
        ' Then the checkup group is hidden, the new-checkup grid is shown again and the radio
        ' buttons are cleared.
        If Trim(txt_name.Text) <> "" And Trim(cmb_gender.Text <> "") Then
            If flag_count > 0 Then
                Call btn_save_reg_Click(Nothing, Nothing)
            End If
        End If

        dgv_new_checkup.Visible = True
        dgv_other.Visible = False
        Btn_back_chk.Visible = False
        rb_gc.Checked = False
        rb_testadvice.Checked = False
        rb_attach.Checked = False
        rb_past.Checked = False
        rb_family.Checked = False
        gp_checkup.Visible = False
        rb_gc.Checked = False

    End Sub

    ''' <summary>
    ''' Saves whenever a name and gender are present, with no grid check, then hides the test panel
    ''' and clears its radio button.
    ''' </summary>
    Private Sub btn_oktest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_oktest.Click
        If Trim(txt_name.Text) <> "" And Trim(cmb_gender.Text <> "") Then
            Call btn_save_reg_Click(Nothing, Nothing)
        End If

        gp_test.Visible = False
        rb_testadvice.Checked = False


    End Sub

    ''' <summary>
    ''' Closes the form without saving anything itself.
    ''' </summary>
    Private Sub btn_exit_reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit_reg.Click
        Me.Close()
    End Sub


    Private Sub txt_regdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_regdate.KeyPress
        If e.KeyChar = Chr(39) Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same length and ParseExact checks as the exam date but has no ordering check
    ''' against another date.
    ''' </summary>
    Private Sub txt_regdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_regdate.Validating
        Try
            If txt_regdate.Text = "" Then
                Exit Sub
            End If
            If Len(Trim(txt_regdate.Text)) = 4 Then
                Exit Sub
            End If
            If Len(Trim(txt_regdate.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_regdate.Focus()
                txt_regdate.Text = ""
                Exit Sub
            End If
            If Len((txt_regdate.Text)) = 10 Then
                If IsDate(DateTime.ParseExact(Mid(txt_regdate.Text, 1, 2) & Mid(txt_regdate.Text, 4, 2) & Mid(txt_regdate.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)) = False Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_regdate.Text = ""
            txt_regdate.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Same key handling as the other date boxes: apostrophes dropped, Enter moves to the next
    ''' control.
    ''' </summary>
    Private Sub txt_dob_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_dob.KeyPress
        If e.KeyChar = Chr(39) Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

End Class
