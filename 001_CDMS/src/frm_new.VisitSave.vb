' Saves a patient's visit from the form in one click handler: it checks a pending-save flag, the
' user's role and today's date, shift and doctor, then writes the patient's Registration row and
' the visit's Registration_d row. Free text is split into 50-character regd1 rows. Grid entries
' with no code yet are first added to Code_m or Medicine_m, and their new serial numbers are
' written back into the grids. The grids are then stored as Registration_gt, Registration_medicine
' and Attachment rows keyed by the visit's dsrno, the Appointment row and the dgv_today list are
' marked, and show_data is called. All SQL is built as text, with SqlText quoting string values,
' and run through Getdata and IUD; an edit of today's visit deletes and rewrites its child rows.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Private Sub btn_save_reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save_reg.Click
        ' msave acts as a one-shot gate: a zero value ignores the click, and any other value is
        ' reset to 0 before saving. Another click therefore does nothing until msave is set again.
        If msave = 0 Then
            Exit Sub
        Else
            msave = 0
        End If
        ' A user whose drworkas is "Staff" cannot save, and the msave gate has already been spent
        ' by this point.
        If drworkas = "Staff" Then Exit Sub
        Dim compare_stmt As String
        Dim ds As New DataSet
        Dim exam_date As String
        Dim symptoms As String
        Dim remarks As String
        Dim diagnosis As String
        Dim c_s As Integer
        Dim l_s As Integer
        Dim max_length As Integer
        Dim dLabelLines As Double
        Dim dRemainder As Double
        Dim nLabelLines As Integer
        Dim t_length As Integer
        Dim d_length As Integer
        Dim r_length As Integer
        Dim ssymptoms As String
        Dim sdiagnosis As String
        Dim sremarks As String
        Dim i_rowno As Integer
        Dim aa As String
        Dim test_name As String
        Dim n_s As Integer
        Dim m_s As Integer
        Dim p_s As Integer
        Dim var_flag As Integer
        Dim medicine_name1 As String
        Dim n_sd As Integer
        Dim r_m As Integer
        Dim r_n As Integer
        Dim s As Integer
        Dim visit_srno As Integer

        ' The exam date is the first 10 characters of the combo text, and an empty combo means
        ' today. The save only goes on when the date equals Module1.global_date, the shift letter
        ' equals the first letter of global_shift in upper case, and tmp_drsrno equals drsrno. Any
        ' mismatch returns silently, so only the current day, shift and doctor can be written.
        exam_date = Microsoft.VisualBasic.Left(Trim(cmb_exam_date.Text), 10)
        If exam_date = "" Then exam_date = Module1.global_date
        If Lbl_shift.Text = "" Then Lbl_shift.Text = UCase(Microsoft.VisualBasic.Left(global_shift, 1))
        If tmp_drsrno = 0 Then tmp_drsrno = drsrno
        If exam_date <> Module1.global_date Or Lbl_shift.Text <> UCase(Microsoft.VisualBasic.Left(global_shift, 1)) Or tmp_drsrno <> drsrno Then
            Exit Sub
        End If

        t_length = 0
        r_length = 0
        d_length = 0
        max_length = 0
        p_s = 0
        ssymptoms = ""
        sdiagnosis = ""
        sremarks = ""
        ' Lengths are taken from the untrimmed text, but chunks are later cut from the trimmed
        ' text. The trimmed text is never longer, so every character is covered; at worst the last
        ' chunks are empty.
        t_length = Len(txt_symptoms.Text)
        r_length = Len(txt_remark.Text)
        d_length = Len(txt_diagnosis.Text)
        ssymptoms = Trim(txt_symptoms.Text)
        sdiagnosis = Trim(txt_diagnosis.Text)
        sremarks = Trim(txt_remark.Text)
        ' max_length is the longest of the three texts. The chunk loop below needs one regd1 row
        ' for every 50 characters of the longest field.
        If t_length > d_length Then
            If t_length > r_length Then
                max_length = t_length
            Else
                max_length = r_length
            End If
        Else
            If d_length > r_length Then
                max_length = d_length
            Else
                max_length = r_length
            End If
        End If
        ' The row count is the ceiling of max_length / 50, with a minimum of one. For 120
        ' characters, Int(2.4) gives 2, and 120 Mod 50 = 20 adds one, so there are 3 rows. Exactly
        ' 100 gives 2 rows, and 0 gives 0, which is raised to 1.
        dLabelLines = max_length / 50
        nLabelLines = Int(dLabelLines)
        dRemainder = max_length / 50 - max_length Mod 50
        If max_length Mod 50 > 0 Then nLabelLines += 1
        If nLabelLines = 0 Then nLabelLines = 1
        symptoms = ""
        remarks = ""
        diagnosis = ""
        c_s = 0
        l_s = 0
        m_s = 0
        i_rowno = 0
        n_s = 0
        var_flag = 0
        exam_date = ""
        Try
            Dim appropriate As Boolean
            ' A True result from Check_Empty ends the save before any database write.
            appropriate = Check_Empty()
            If appropriate = True Then
                Exit Sub
            End If
            ' A filled registration number means the patient already exists, so the Registration
            ' row is updated instead of inserted.
            If Trim(txt_regno.Text) <> "" Then
                mode = "EDIT"
                exam_date = Microsoft.VisualBasic.Left(Trim(cmb_exam_date.Text), 10)
                If exam_date = "" Then exam_date = Module1.global_date
                If Lbl_shift.Text = "" Then Lbl_shift.Text = UCase(Microsoft.VisualBasic.Left(global_shift, 1))

                ' save_from_other only suppresses the message; the save is still abandoned
                ' whenever the date is not today.
                If exam_date <> Module1.global_date Then
                    If save_from_other = "" Then
                        MessageBox.Show("Permission Denied To Edit in Previous Date or on another doctors details")
                        flag_count = 0
                    End If
                    Exit Sub
                End If
            End If
            ' save_from_other is cleared on every pass that reaches this point, so it affects at
            ' most the one save that follows its setting.
            save_from_other = ""
            If Trim(txt_regno.Text) = "" Then
                mode = "ADD"
                ' A new number is the current maximum reg_no plus one, e.g. a maximum of 41 gives
                ' 42. An empty table gives an empty maximum, so numbering starts at 1. s keeps the
                ' maximum for the retry loop below.
                compare_stmt = "select max(reg_no) as maxno from Registration"
                ds = Getdata(compare_stmt)
                If ds.Tables(0).Rows.Count > 0 Then
                    If Trim(ds.Tables(0).Rows(0).Item(0).ToString) = "" Then
                        txt_regno.Text = 1
                    Else
                        s = Val(ds.Tables(0).Rows(0).Item("maxno").ToString)
                        txt_regno.Text = s + 1
                    End If
                End If
            End If

            Dim s_name As String
            ' The insert is retried with the next number while its number is taken, so the number
            ' shown in txt_regno is the one actually stored. Any other failure ends the save.
            While True
                ' Title prefixes are stripped case-insensitively before storing reg_name: three
                ' characters for "MR." and "MS.", and four for "MRS." and "BABY". "MRS. A" fails
                ' the three-character test, since "MRS" is not "MR.", and becomes " A", which is
                ' trimmed to "A" below.
                If UCase(Mid(txt_name.Text, 1, 3)) = "MR." Or UCase(Mid(txt_name.Text, 1, 3)) = "MS." Then
                    s_name = Mid(txt_name.Text, 4)
                ElseIf UCase(Mid(txt_name.Text, 1, 4)) = "MRS." Or UCase(Mid(txt_name.Text, 1, 4)) = "BABY" Then
                    s_name = Mid(txt_name.Text, 5)
                Else
                    s_name = txt_name.Text
                End If

                If mode = "ADD" Then
                    Dim t_add_stmt As String

                    t_add_stmt = "insert into Registration (reg_no,reg_name,reg_address,reg_city,reg_contactno,reg_dob,reg_age,reg_date,reg_family_history,reg_past_history,reg_examdate,reg_emailid,reg_initial,reg_sex,reg_package,reg_receipt) values"
                    ' The name and the address are stored in proper case. reg_examdate is always
                    ' today's global_date, not the combo value.
                    t_add_stmt = t_add_stmt & "(" & Val(txt_regno.Text) & ",'" & SqlText(StrConv(Trim(s_name), VbStrConv.ProperCase)) & "','" & SqlText(StrConv(Trim(txt_address.Text), VbStrConv.ProperCase)) & "','" & SqlText(Trim(txt_city.Text)) & "','" & SqlText(Trim(txt_contact.Text)) & "','" & Insert_Date(txt_dob.Text) & "',"
                    t_add_stmt = t_add_stmt & Val(txt_age.Text) & ",'" & Insert_Date(txt_regdate.Text) & "','" & SqlText(Trim(txt_familyhistory.Text)) & "','" & SqlText(Trim(txt_pasthistory.Text)) & "','" & Insert_Date(Module1.global_date) & "','" & SqlText(Trim(txt_emailid.Text)) & "','" & SqlText(Trim(cmb_inital.Text)) & "','" & SqlText(cmb_gender.Text)
                    t_add_stmt = t_add_stmt & "'," & Val(txt_cost.Text) & "," & Val(txt_recpt.Text) & ")"
                    ' A True result from IUD means the row was stored, which ends the loop.
                    If IUD(t_add_stmt) = True Then
                        Exit While
                    End If
                    ' The table's maximum is read again after a failed insert. If it is still
                    ' below the number just tried, the failure was not a number clash, so the
                    ' number is blanked and the save stops. Otherwise the next number after the
                    ' first maximum is tried. For example, with s = 41, a failed 42 leads to 43.
                    If Val(Getdata(compare_stmt).Tables(0).Rows(0).Item("maxno").ToString) < Val(txt_regno.Text) Then
                        txt_regno.Text = ""
                        MessageBox.Show("Record not saved")
                        Exit Sub
                    End If
                    s += 1
                    txt_regno.Text = s
                Else
                    Dim upd_stmt As String
                    ' reg_receipt is adjusted by the difference between the current receipt and
                    ' TREC. A stored 500 with TREC 200 and a new receipt of 300 gives 600. The
                    ' update result is not checked, and the loop always exits after one pass.
                    upd_stmt = "update Registration set reg_age=" & Val(txt_age.Text) & ", reg_name='" & SqlText(StrConv(Trim(s_name), VbStrConv.ProperCase)) & "',reg_address='" & SqlText(StrConv(Trim(txt_address.Text), VbStrConv.ProperCase)) & "',reg_city='" & SqlText(Trim(txt_city.Text)) & "',reg_contactno='" & SqlText(Trim(txt_contact.Text)) & "',reg_dob='" & Insert_Date(txt_dob.Text) & "',reg_family_history='" & SqlText(Trim(txt_familyhistory.Text)) & "',reg_past_history='" & SqlText(Trim(txt_pasthistory.Text)) & "',reg_examdate='" & Insert_Date(Module1.global_date) & "',reg_emailid='" & SqlText(Trim(txt_emailid.Text)) & "',reg_initial='" & SqlText(Trim(cmb_inital.Text)) & "',reg_sex='" & SqlText(cmb_gender.Text) & "',reg_package=" & Val(txt_cost.Text) & ",reg_receipt=reg_receipt- " & TREC & "+" & Val(txt_recpt.Text) & " where reg_no=" & Val(txt_regno.Text) & ""
                    IUD(upd_stmt)
                    Exit While
                End If
            End While

            ' r_m is the 1-based start position for Mid, moved forward by 50 for each regd1 row.
            r_m = 1
            ' Only an edit that already has a visit serial rewrites that visit. An existing
            ' patient with txt_srno at 0 takes the Else branch and gets a new Registration_d row.
            If mode = "EDIT" And Val(txt_srno.Text) <> 0 Then
                If exam_date = "" Then exam_date = Module1.global_date
                If Lbl_shift.Text = "" Then Lbl_shift.Text = UCase(Microsoft.VisualBasic.Left(global_shift, 1))
                If exam_date = Module1.global_date And Lbl_shift.Text = UCase(Microsoft.VisualBasic.Left(global_shift, 1)) And tmp_drsrno = drsrno Then
                    aa = "delete from Registration_medicine where pm_checkby=" & Val(txt_srno.Text) & " "
                    IUD(aa)
                    aa = ""
                    ' The visit's amounts are updated with the same difference rule as
                    ' reg_receipt. rec_pending becomes txt_pending - TPKG + txt_cost, so pending
                    ' 1000, TPKG 1000 and cost 1500 give 1500.
                    aa = "update Registration_d set fees=" & Val(txt_fees.Text) & ",follow_up='" & Insert_Date(txt_followup.Text) & "',reason='" & SqlText(txt_reason.Text) & "',recommended='" & SqlText(txt_recommended.Text) & "',pack_amt=" & Val(txt_cost.Text) & ",rec_amt=rec_amt - " & TREC & "+" & Val(txt_recpt.Text) & ",rec_pending=" & Val(txt_pending.Text) & "-" & TPKG & "+" & Val(txt_cost.Text) & ",bal_amt=" & Val(txt_bal.Text) & " where dsrno=" & Val(txt_srno.Text) & " "
                    IUD(aa)
                    aa = "delete from Registration_gt where pg_checkby=" & Val(txt_srno.Text) & " "
                    IUD(aa)
                    ' Attachments with a non-empty at_flag survive this delete, and the insert
                    ' loop below does not add them again.
                    aa = "Delete from Attachment where checkby=" & Val(txt_srno.Text) & " and (at_flag='' or at_flag is null)"
                    IUD(aa)
                    aa = "Delete from Regd1 where regd_srno=" & Val(txt_srno.Text) & " "
                    IUD(aa)
                    ' Every child row (regd1, Registration_gt, Registration_medicine, Attachment) is
                    ' keyed by the visit's dsrno.
                    visit_srno = CInt(txt_srno.Text)
                End If
            Else
                ' A zero pending amount on a new visit defaults to the package cost.
                If Val(txt_pending.Text) = 0 Then txt_pending.Text = Val(txt_cost.Text)
                aa = ""
                aa = "insert into Registration_d(reg_no,examination_date,fees,check_by,shift,pack_amt,rec_amt,bal_amt,rec_pending,follow_up,reason,recommended)values(" & Val(txt_regno.Text) & " ,'" & Insert_Date(Module1.global_date) & "'," & Val(txt_fees.Text) & "," & drsrno & ",'" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "'," & Val(txt_cost.Text) & "," & Val(txt_recpt.Text) & "," & Val(txt_bal.Text) & "," & Val(txt_pending.Text) & ",'" & Insert_Date(txt_followup.Text) & "','" & SqlText(txt_reason.Text) & "','" & SqlText(txt_recommended.Text) & "')"
                IUD(aa)
                ' The new dsrno is found by reading the visit back by patient, today's date, shift
                ' and doctor. If several rows match, the first one returned is used. If none
                ' match, Rows(0) throws and the Catch block reports it.
                aa = "Select * from Registration_d where reg_no=" & Val(txt_regno.Text) & " and examination_date='" & Insert_Date(Module1.global_date) & "'and shift='" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "' and check_by=" & drsrno & " "
                ds = Getdata(aa)
                visit_srno = Val(ds.Tables(0).Rows(0).Item("dsrno").ToString & "")
            End If

            ' Each pass writes the next 50-character slice of all three texts into one regd1 row,
            ' and Mid returns "" past the end of a text. With symptoms of 120 characters and a
            ' diagnosis of 30, row 1 holds symptoms 1-50 and the whole diagnosis, row 2 holds
            ' 51-100 and an empty diagnosis, and row 3 holds 101-120.
            For n_sd = 0 To nLabelLines - 1
                symptoms = Mid(ssymptoms, r_m, 50)
                diagnosis = Mid(sdiagnosis, r_m, 50)
                remarks = Mid(sremarks, r_m, 50)
                aa = "insert into regd1(symptoms,remark,diagnose,regd_srno)values('" & SqlText(symptoms) & "','" & SqlText(remarks) & "','" & SqlText(diagnosis) & "'," & visit_srno & ")"
                IUD(aa)
                r_m += 50
            Next
            ds.Clear()

            test_name = "" : medicine_name1 = ""
            ' A row in dgv_other with a name in column 0 but no code in column 2 is added to
            ' Code_m as type 'G', with column 3 as code_dc. The stored code_srno is written into
            ' column 2 of every row with that name, so later duplicates are skipped by the same
            ' test.
            For test_no As Integer = 0 To dgv_other.Rows.Count - 1
                If Trim(dgv_other.Rows(test_no).Cells(0).Value) <> "" And Trim(dgv_other.Rows(test_no).Cells(2).Value) = "" Then
                    medicine_name1 = Trim(dgv_other.Rows(test_no).Cells(0).Value)
                    test_name = "insert into Code_m(code_name,code_id,code_dc)values('" & SqlText(medicine_name1) & "','" & "G" & "','" & SqlText(dgv_other.Rows(test_no).Cells(3).Value) & "')"
                    IUD(test_name)
                    test_name = "" : ds.Clear()
                    test_name = "select * from Code_m where code_name='" & SqlText(medicine_name1) & "'and code_id='G'"
                    ds = Getdata(test_name)
                    If ds.Tables(0).Rows.Count > 0 Then
                        For m_n = 0 To dgv_other.Rows.Count - 1
                            If Trim(dgv_other.Rows(m_n).Cells(0).Value) = medicine_name1 Then
                                dgv_other.Rows(m_n).Cells(2).Value = Trim(ds.Tables(0).Rows(0).Item("code_srno").ToString)
                            End If
                        Next
                    End If
                    ds.Clear() : n_s = 0
                End If
            Next
            ds.Clear()

            test_name = "" : medicine_name1 = ""
            For test_no As Integer = 0 To dgv_symptoms.Rows.Count - 1
                ' In the symptoms grid, a code that is empty or 0 counts as missing. The lookup
                ' after the If runs on every row using medicine_name1, which still holds the last
                ' name inserted, or "" before any insert. Matching rows receive that name's
                ' code_srno.
                If Trim(dgv_symptoms.Rows(test_no).Cells(1).Value) <> "" And (Trim(dgv_symptoms.Rows(test_no).Cells(2).Value) = "" Or Val(dgv_symptoms.Rows(test_no).Cells(2).Value) = 0) Then
                    medicine_name1 = Trim(dgv_symptoms.Rows(test_no).Cells(1).Value)
                    test_name = "insert into Code_m(code_name,code_id)values('" & SqlText(medicine_name1) & "','" & "S" & "')"
                    IUD(test_name)
                End If
                test_name = "select * from Code_m where code_name='" & SqlText(medicine_name1) & "'and code_id='S'"
                ds = Getdata(test_name)
                If ds.Tables(0).Rows.Count > 0 Then
                    For m_n = 0 To dgv_symptoms.Rows.Count - 1
                        If Trim(dgv_symptoms.Rows(m_n).Cells(1).Value) = medicine_name1 Then
                            dgv_symptoms.Rows(m_n).Cells(2).Value = Trim(ds.Tables(0).Rows(0).Item("code_srno").ToString)
                        End If
                    Next
                End If
                ds.Clear()
            Next
            ds.Clear()

            test_name = "" : medicine_name1 = ""
            For test_no As Integer = 0 To dgv_diagnose.Rows.Count - 1
                ' The diagnosis grid follows the same rules as the symptoms grid, with code_id
                ' 'DG'.
                If Trim(dgv_diagnose.Rows(test_no).Cells(1).Value) <> "" And (Trim(dgv_diagnose.Rows(test_no).Cells(2).Value) = "" Or Val(dgv_diagnose.Rows(test_no).Cells(2).Value) = 0) Then
                    medicine_name1 = Trim(dgv_diagnose.Rows(test_no).Cells(1).Value)
                    test_name = "insert into Code_m(code_name,code_id)values('" & SqlText(medicine_name1) & "','" & "DG" & "')"
                    IUD(test_name)
                End If
                test_name = "select * from Code_m where code_name='" & SqlText(medicine_name1) & "'and code_id='DG'"
                ds = Getdata(test_name)
                If ds.Tables(0).Rows.Count > 0 Then
                    For m_n = 0 To dgv_diagnose.Rows.Count - 1
                        If Trim(dgv_diagnose.Rows(m_n).Cells(1).Value) = medicine_name1 Then
                            dgv_diagnose.Rows(m_n).Cells(2).Value = Trim(ds.Tables(0).Rows(0).Item("code_srno").ToString)
                        End If
                    Next
                End If
                ds.Clear()
            Next
            ds.Clear()

            test_name = "" : medicine_name1 = ""
            For test_no As Integer = 0 To dgv_new_test.Rows.Count - 1
                ' A test row with a name in column 1 and no code in column 2 is added to Code_m as
                ' type 'T'. Column 4 becomes code_dc and column 5 becomes code_hindiname.
                If Trim(dgv_new_test.Rows(test_no).Cells(1).Value) <> "" And Trim(dgv_new_test.Rows(test_no).Cells(2).Value) = "" Then
                    medicine_name1 = Trim(dgv_new_test.Rows(test_no).Cells(1).Value)
                    Dim medicine_type_no = Trim(dgv_new_test.Rows(test_no).Cells(4).Value)
                    test_name = "select max(code_arrangeno) as arrangeno from Code_m where code_id='T' "
                    ds = Getdata(test_name)
                    n_s = Val(ds.Tables(0).Rows(0).Item("arrangeno").ToString)
                    n_s += 1
                    ' n_s, and so code_arrangeno, ends up as the grid row position plus one, so
                    ' the third row gets 3.
                    n_s = test_no + 1
                    test_name = ""
                    test_name = "insert into Code_m(code_name,code_id,code_arrangeno,code_dc,code_hindiname)values('" & SqlText(medicine_name1) & "','" & "T" & "'," & n_s & ",'" & SqlText(medicine_type_no) & "','" & SqlText(dgv_new_test.Rows(test_no).Cells(5).Value) & "')"
                    IUD(test_name)
                    test_name = "" : ds.Clear()
                    test_name = "select * from Code_m where code_name='" & SqlText(medicine_name1) & "'and code_id='T'"
                    ds = Getdata(test_name)
                    ' Only this row is filled from the stored Code_m row. Columns 2 to 5 receive
                    ' the code_srno, 'T', code_dc and code_hindiname that the Registration_gt
                    ' insert below reads.
                    If ds.Tables(0).Rows.Count > 0 Then
                        dgv_new_test.Rows(test_no).Cells(2).Value = Trim(ds.Tables(0).Rows(0).Item("code_srno").ToString)
                        dgv_new_test.Rows(test_no).Cells(3).Value = "T"
                        dgv_new_test.Rows(test_no).Cells(4).Value = Trim(ds.Tables(0).Rows(0).Item("code_dc").ToString)
                        dgv_new_test.Rows(test_no).Cells(5).Value = Trim(ds.Tables(0).Rows(0).Item("code_hindiname").ToString)
                    End If
                    ds.Clear() : n_s = 0
                End If
            Next
            ds.Clear()

            test_name = "" : medicine_name1 = ""
            For test_no As Integer = 0 To dgv_medicine.Rows.Count - 1
                ' A medicine row with a name in column 1 but no medicine_srno in column 6 is added
                ' to Medicine_m. The columns are stored as type 0, dose type 4, dose quantity 2,
                ' precaution 5 and days 8.
                If Trim(dgv_medicine.Rows(test_no).Cells(6).Value) = "" And Trim(dgv_medicine.Rows(test_no).Cells(1).Value) <> "" Then
                    medicine_name1 = Trim(dgv_medicine.Rows(test_no).Cells(1).Value)
                    Dim medicine_type_no = Val(dgv_medicine.Rows(test_no).Cells(0).Value)
                    test_name = "select max(medicine_arrangeno) as arrangeno from Medicine_m"
                    ds = Getdata(test_name)
                    ' The new medicine_arrangeno is the table maximum plus one, e.g. 17 gives 18.
                    ' An empty table reads as 0 and gives 1.
                    n_s = Val(ds.Tables(0).Rows(0).Item("arrangeno").ToString)
                    n_s += 1
                    test_name = ""
                    test_name = "insert into Medicine_m(medicine_name,medicine_type,medicine_dosetype,medicine_doseqty,medicine_precaution,medicine_arrangeno,medicine_days) values('" & SqlText(medicine_name1) & "'," & Val(dgv_medicine.Rows(test_no).Cells(0).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(4).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(2).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(5).Value) & "," & n_s & "," & Val(dgv_medicine.Rows(test_no).Cells(8).Value) & ")"
                    IUD(test_name)
                    test_name = "" : ds.Clear()
                    ' The new row is read back by name and type, because the serial is assigned by
                    ' the database.
                    test_name = "select * from Medicine_m where medicine_name='" & SqlText(medicine_name1) & "'and medicine_type= " & medicine_type_no & ""
                    ds = Getdata(test_name)
                    If ds.Tables(0).Rows.Count > 0 Then
                        dgv_medicine.Rows(test_no).Cells(6).Value = Trim(ds.Tables(0).Rows(0).Item("medicine_srno").ToString)
                        ' Only this row and the rows after it with the same name and type get the
                        ' new medicine_srno. Earlier rows with the same name were already handled on
                        ' their own pass.
                        For r_n = test_no To dgv_medicine.RowCount - 1
                            If Trim(dgv_medicine.Rows(test_no).Cells(1).Value) = Trim(dgv_medicine.Rows(r_n).Cells(1).Value) And Trim(dgv_medicine.Rows(test_no).Cells(1).Value) <> "" And Val(dgv_medicine.Rows(r_n).Cells(0).Value) = medicine_type_no Then
                                dgv_medicine.Rows(r_n).Cells(6).Value = Trim(ds.Tables(0).Rows(0).Item("medicine_srno").ToString)
                            End If
                        Next
                    End If
                    ds.Clear() : n_s = 0
                End If
            Next
            'pg_code,pg_id,pg_examdate,pg_regdc
            For test_no As Integer = 0 To dgv_other.Rows.Count - 1
                ' Only dgv_other rows with a value in column 1 are stored, with pg_id 'G'. c_s
                ' counts them and later decides appmt_chkup and column 10 of dgv_today.
                If Trim(dgv_other.Rows(test_no).Cells(1).Value) = "" Then
                Else
                    aa = "insert into Registration_gt(reg_no,pg_code,pg_value,pg_id,pg_examdate,pg_regdc,pg_shift,pg_checkby)values(" & Val(txt_regno.Text) & ",'" & SqlText(Trim(dgv_other.Rows(test_no).Cells(2).Value)) & "','" & SqlText(Trim(dgv_other.Rows(test_no).Cells(1).Value)) & "','G','" & Insert_Date(Module1.global_date) & "','" & SqlText(dgv_other.Rows(test_no).Cells(3).Value) & "','" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "'," & visit_srno & ")"
                    IUD(aa)
                    c_s = c_s + 1
                End If
            Next

            For ui As Integer = 0 To dgv_new_test.Rows.Count - 1
                ' Only ticked test rows are stored. pg_id comes from column 3 and pg_value from
                ' column 5, and l_s counts the rows.
                If dgv_new_test.Rows(ui).Cells(0).Value = True Then
                    aa = "insert into Registration_gt(reg_no,pg_code,pg_id,pg_examdate,pg_regdc,pg_checkby,pg_shift,pg_value)values(" & Val(txt_regno.Text) & ",'" & SqlText(Trim(dgv_new_test.Rows(ui).Cells(2).Value)) & "','" & SqlText(Trim(dgv_new_test.Rows(ui).Cells(3).Value)) & "','" & Insert_Date(Module1.global_date) & "','" & SqlText(Trim(dgv_new_test.Rows(ui).Cells(4).Value)) & "'," & visit_srno & ",'" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "','" & SqlText(Trim(dgv_new_test.Rows(ui).Cells(5).Value)) & "')"
                    IUD(aa)
                    l_s = l_s + 1
                End If
            Next
            For test_no As Integer = 0 To dgv_medicine.Rows.Count - 1
                ' A medicine row is stored when it has a name and column 9 is False. pm_medicine
                ' is the medicine_srno filled in above, and m_s counts the rows.
                If Trim(dgv_medicine.Rows(test_no).Cells(1).Value) <> "" And dgv_medicine.Rows(test_no).Cells(9).Value = False Then
                    aa = "insert into Registration_medicine(pm_regno,pm_medicine,pm_type,pm_does,pm_doseqty,pm_precaution,pm_examdate,pm_days,pm_remark,pm_checkby,pm_shift)values"
                    aa = aa & "(" & Val(txt_regno.Text) & "," & Val(dgv_medicine.Rows(test_no).Cells(6).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(0).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(4).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(2).Value) & "," & Val(dgv_medicine.Rows(test_no).Cells(5).Value) & ",'" & Insert_Date(Module1.global_date) & "'," & Val(dgv_medicine.Rows(test_no).Cells(8).Value) & ",'" & SqlText(Trim(dgv_medicine.Rows(test_no).Cells(3).Value)) & "'," & visit_srno & ",'" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "')"
                    IUD(aa)
                    m_s = m_s + 1
                End If
            Next
            For ui As Integer = 0 To dgv_attachment.Rows.Count - 1
                ' A row with column 2 True is skipped, and any other row with a title in column 0
                ' is stored with column 1 as the path.
                If dgv_attachment.Rows(ui).Cells(2).Value = True Then
                ElseIf CStr(dgv_attachment.Rows(ui).Cells(0).Value) <> "" Then
                    aa = "insert into Attachment(regno,examinedate,path,title,checkby,shift)values(" & Val(txt_regno.Text) & ",'" & Insert_Date(Module1.global_date) & "','" & SqlText(Trim(dgv_attachment.Rows(ui).Cells(1).Value)) & "','" & SqlText(Trim(dgv_attachment.Rows(ui).Cells(0).Value)) & "'," & visit_srno & ",'" & UCase(Microsoft.VisualBasic.Left(global_shift, 1)) & "')"
                    IUD(aa)
                End If
            Next
            If c_s > 0 And curr_rowno > -1 Then dgv_today.Rows(curr_rowno).Cells(10).Value = True
            ' appmt_final_chkup is 'T' when any medicine or test row was saved or the remark text
            ' is not empty. appmt_chkup is 'T' when any 'G' row was saved, and the four branches
            ' cover the combinations. appmt_with stores the full upper-case name, title included.
            If Val(m_s) <> 0 Or Val(l_s) <> 0 Or Trim(txt_remark.Text) <> "" Then
                var_flag = 1
                If c_s > 0 Then
                    aa = "update Appointment set appmt_regno=" & Val(txt_regno.Text) & ",appmt_with='" & SqlText(UCase(Trim(txt_name.Text))) & "',appmt_contact='" & SqlText(Trim(txt_contact.Text)) & "',appmt_chkup='T',appmt_join='T' ,appmt_email ='" & SqlText(Trim(txt_emailid.Text)) & "' ,appmt_final_chkup='T' where appmt_id=" & curr_srno & ""
                    IUD(aa)
                Else
                    aa = "update Appointment set appmt_regno=" & Val(txt_regno.Text) & ",appmt_with='" & SqlText(UCase(Trim(txt_name.Text))) & "',appmt_contact='" & SqlText(Trim(txt_contact.Text)) & "',appmt_chkup='F',appmt_join='T' ,appmt_email ='" & SqlText(Trim(txt_emailid.Text)) & "' ,appmt_final_chkup='T' where appmt_id=" & curr_srno & ""
                    IUD(aa)
                End If
            Else
                var_flag = 0
                If c_s > 0 Then
                    aa = "update Appointment set appmt_regno=" & Val(txt_regno.Text) & ",appmt_with='" & SqlText(UCase(Trim(txt_name.Text))) & "',appmt_contact='" & SqlText(Trim(txt_contact.Text)) & "',appmt_chkup='T',appmt_join='T',  appmt_email='" & SqlText(Trim(txt_emailid.Text)) & "', appmt_final_chkup='F' where appmt_id=" & curr_srno & ""
                    IUD(aa)
                Else
                    aa = "update Appointment set appmt_regno=" & Val(txt_regno.Text) & ",appmt_with='" & SqlText(UCase(Trim(txt_name.Text))) & "',appmt_contact='" & SqlText(Trim(txt_contact.Text)) & "',appmt_chkup='F',appmt_join='T',  appmt_email='" & SqlText(Trim(txt_emailid.Text)) & "', appmt_final_chkup='F' where appmt_id=" & curr_srno & ""
                    IUD(aa)
                End If
            End If
            ' When a dgv_today row is selected, only that row is refreshed. Otherwise every row
            ' whose column 9 matches the registration number is refreshed.
            If curr_rowno > -1 Then
                dgv_today.Rows(curr_rowno).Cells(9).Value = txt_regno.Text
                dgv_today.Rows(curr_rowno).Cells(1).Value = txt_name.Text
                dgv_today.Rows(curr_rowno).Cells(2).Value = txt_contact.Text
                dgv_today.Rows(curr_rowno).Cells(3).Value = txt_emailid.Text
                dgv_today.Rows(curr_rowno).Cells(8).Value = True
                If var_flag = 1 Then
                    dgv_today.Rows(curr_rowno).Cells(12).Value = True
                    dgv_today.Rows(curr_rowno).Cells(10).Value = True
                End If
            Else
                For ts As Integer = 0 To dgv_today.RowCount - 1
                    If Val(dgv_today.Rows(ts).Cells(9).Value) = Val(txt_regno.Text) Then
                        dgv_today.Rows(ts).Cells(9).Value = txt_regno.Text
                        dgv_today.Rows(ts).Cells(1).Value = txt_name.Text
                        dgv_today.Rows(ts).Cells(2).Value = txt_contact.Text
                        dgv_today.Rows(ts).Cells(3).Value = txt_emailid.Text
                        dgv_today.Rows(ts).Cells(8).Value = True
                        If var_flag = 1 Then
                            dgv_today.Rows(ts).Cells(12).Value = True
                            dgv_today.Rows(ts).Cells(10).Value = True
                        End If
                        If c_s > 0 Then
                            dgv_today.Rows(ts).Cells(10).Value = True
                        End If
                    End If
                Next
            End If
            ' Switching to EDIT and setting current_srno to this visit makes the next save update
            ' the same visit before show_data is called.
            mode = "EDIT"
            current_srno = visit_srno
            show_data()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s. Convert.ToString turns Nothing or DBNull from a grid cell into "".
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

End Class
