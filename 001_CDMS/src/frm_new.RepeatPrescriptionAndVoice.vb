' Lets the user pick an earlier prescription and copy its medicines into the current prescription
' grid, and records voice notes for a visit. Two browsing modes share form-level cursors:
' current_regtno steps through the registration numbers prescribed on the global date, and
' current_examdate steps through the exam dates of the patient in txt_regno. The navigation
' handlers first move a cursor through one of the two lookup functions and then call
' show_user_medicine, which reads that same cursor to refill dgv_repeat. btn_ok_rpt then copies
' the ticked rows into dgv_medicine. Recording runs as open-and-record, then save-and-close
' through mciSendString on the alias recsound, so btn_record must run before btn_stop.
Imports System.Data.SqlClient
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills dgv_repeat from the query chosen by whichever radio button is checked. The grid is
    ''' cleared only when rows come back, so an empty result leaves the earlier list in place. The
    ''' three header boxes are rewritten on every row, so they show the values of the last row read.
    ''' </summary>
    Public Sub show_user_medicine()
        Dim cmd_search As SqlCommand
        Dim da_search As New System.Data.SqlClient.SqlDataAdapter
        Dim ds_search As New DataSet
        Dim qry_search As String = ""
        If rb_prev_user.Checked = True Then
            ' Previous-user mode: every medicine prescribed to current_regno on the global date,
            ' newest prescription serial first.
            sqry = "Select Registration_medicine.*,medicine_m.medicine_name,registration.reg_name from Registration_medicine,Medicine_m,registration where " & _
                "pm_examdate='" & Insert_Date(global_date) & "' and pm_regno = " & current_regtno & " and registration.reg_no=pm_regno and Registration_medicine.pm_medicine=Medicine_m.medicine_srno " & _
                "order by pm_srno desc"
        End If
        If rb_same_pt.Checked = True Then
            ' Same-patient mode: the medicines the patient in txt_regno received on
            ' current_examdate.
            sqry = "Select Registration_medicine.*,medicine_m.medicine_name,registration.reg_name from Registration_medicine,Medicine_m,registration where pm_regno=" & _
                            Val(txt_regno.Text) & " and pm_examdate='" & current_examdate & "' and registration.reg_no=" & Val(txt_regno.Text) & " and Registration_medicine.pm_medicine=Medicine_m.medicine_srno order by pm_examdate"
        End If
        ds_search = New DataSet()
        ds_search = Getdata(sqry)
        If ds_search.Tables(0).Rows.Count > 0 Then
            dgv_repeat.Rows.Clear()
            For i As Integer = 0 To ds_search.Tables(0).Rows.Count - 1
                dgv_repeat.Rows.Add()
                dgv_repeat.Rows(i).Cells(1).Value = Trim(ds_search.Tables(0).Rows(i).Item("medicine_name") & "")
                ' Numeric columns are copied only when positive, so a zero or negative stored
                ' value leaves the cell blank.
                If CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_type") & "")) > 0 Then dgv_repeat.Rows(i).Cells(0).Value = CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_type") & ""))
                dgv_repeat.Rows(i).Cells(0).ReadOnly = True
                If CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_does") & "")) > 0 Then dgv_repeat.Rows(i).Cells(4).Value = CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_does") & ""))
                If CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_doseqty") & "")) > 0 Then dgv_repeat.Rows(i).Cells(2).Value = CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_doseqty") & ""))
                If CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_precaution") & "")) > 0 Then dgv_repeat.Rows(i).Cells(5).Value = CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_precaution") & ""))
                ' The test is on pm_srno, but the value stored is the medicine id. btn_ok_rpt uses
                ' column 6 to find the medicine again.
                If CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_srno") & "")) > 0 Then dgv_repeat.Rows(i).Cells(6).Value = CInt(Trim(ds_search.Tables(0).Rows(i).Item("pm_medicine") & ""))
                ' Every loaded row gets column 7 set to "Y".
                dgv_repeat.Rows(i).Cells(7).Value = "Y"
                txt_rep_regno.Text = Trim(ds_search.Tables(0).Rows(i).Item("pm_regno") & "")
                txt_rep_regname.Text = Trim(ds_search.Tables(0).Rows(i).Item("reg_name") & "")
                txt_rep_date.Text = Select_Date(Trim(ds_search.Tables(0).Rows(i).Item("pm_examdate") & ""))
                ' Column 8 is the tick box. It starts ticked, so by default btn_ok_rpt copies
                ' every row.
                dgv_repeat.Rows(i).Cells(8).Value = True
                dgv_repeat.Rows(i).Cells(3).Value = Trim(ds_search.Tables(0).Rows(i).Item("pm_remark") & "")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Moves to the first (F), previous (P), next (N) or last (L) value of col_Name among the
    ''' prescriptions dated on the global date. The result is always read from the pm_regno column,
    ''' so col_Name has to be pm_regno, which is what every caller here passes. For example, with
    ''' registrations 5, 9, 12 and 20 that day and Sr_No 12, "P" returns 9 and "N" returns 20. When
    ''' nothing qualifies, Sr_No comes back unchanged and the cursor stays put.
    ''' </summary>
    Private Function Current_Prescribed_Regno(ByVal tab_Name As String, ByVal col_Name As String, ByVal Sr_No As Double, ByVal Nav_Type As String) As Double
        Dim cmd_next As New SqlCommand()
        Dim da_next As New SqlDataAdapter()
        Dim ds_next As New DataSet()
        sqry = ""
        If Nav_Type = "F" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where pm_examdate='" & Insert_Date(global_date) & "' order by " & col_Name & " ASC"
        ElseIf Nav_Type = "P" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where  " & col_Name & "<" & Sr_No & " and pm_examdate='" & Insert_Date(global_date) & "'  order by " & col_Name & " DESC"
        ElseIf Nav_Type = "N" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where  " & col_Name & ">" & Sr_No & " and pm_examdate='" & Insert_Date(global_date) & "' order by " & col_Name & " ASC"
        ElseIf Nav_Type = "L" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where pm_examdate='" & Insert_Date(global_date) & "' order by " & col_Name & " Desc "
        End If
        ds_next = New DataSet
        ds_next = Getdata(sqry)
        If ds_next.Tables(0).Rows.Count > 0 Then
            Current_Prescribed_Regno = ds_next.Tables(0).Rows(0).Item("pm_regno") & ""
        Else
            Current_Prescribed_Regno = Sr_No
        End If
        ds_next.Clear()
        ds_next = Nothing
    End Function
    ''' <summary>
    ''' Same F/P/N/L stepping, over the exam dates of the patient in txt_regno. The comparison uses
    ''' quoted values, so "earlier" and "later" follow the database ordering of pm_examdate. The
    ''' found date is converted to the Double return type. When no row qualifies, Sr_No is returned
    ''' unchanged.
    ''' </summary>
    Private Function Current_Prescription_Date(ByVal tab_Name As String, ByVal col_Name As String, ByVal Sr_No As String, ByVal Nav_Type As String) As Double
        Dim ds_next As New DataSet()
        sqry = ""
        If Nav_Type = "F" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where pm_regno=" & Val(txt_regno.Text) & " order by " & col_Name & " ASC"
        ElseIf Nav_Type = "P" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where  " & col_Name & "<'" & Sr_No & "' and  pm_regno=" & Val(txt_regno.Text) & " order by " & col_Name & " DESC"
        ElseIf Nav_Type = "N" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where  " & col_Name & ">'" & Sr_No & "' and  pm_regno=" & Val(txt_regno.Text) & " order by " & col_Name & " ASC"
        ElseIf Nav_Type = "L" Then
            sqry = "Select Top 1 " + col_Name + " from " & tab_Name & " where pm_regno=" & Val(txt_regno.Text) & " order by " & col_Name & " Desc "
        End If
        ds_next = New DataSet
        ds_next = Getdata(sqry)
        If ds_next.Tables(0).Rows.Count > 0 Then
            Current_Prescription_Date = ds_next.Tables(0).Rows(0).Item("pm_examdate") & ""
        Else
            Current_Prescription_Date = Sr_No
        End If
        ds_next.Clear()
        ds_next = Nothing
    End Function
    ''' <summary>
    ''' Opens the repeat panel empty. Nothing loads until a mode or a navigation button is used.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        dgv_repeat.Rows.Clear()
        txt_rep_date.Text = ""
        txt_rep_regno.Text = ""
        gp_repeat.Visible = True
    End Sub
    ''' <summary>
    ''' Rebuilds dgv_medicine from the ticked rows of dgv_repeat. Any medicines already entered
    ''' there are discarded.
    ''' </summary>
    Private Sub btn_ok_rpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok_rpt.Click
        Dim cnt As Integer = 0
        Dim rw As Integer = 0
        Dim qry1 As String = ""
        Dim ds As New DataSet
        dgv_medicine.Rows.Clear()
        For cnt = 0 To dgv_repeat.Rows.Count - 1
            If dgv_repeat.Rows(cnt).Cells(8).Value = True Then
                ' rw is read before Add. When the grid shows its new-row placeholder, the added
                ' row lands at rw - 1: an empty grid has Count 1, so rw is 1 and the new row has
                ' index 0.
                rw = dgv_medicine.Rows.Count
                dgv_medicine.Rows.Add()
                ' Fetches medicine_days for this medicine from the selected patient's
                ' prescriptions. Only the first matching row is used.
                qry1 = "Select Registration_medicine.*,medicine_m.medicine_name,medicine_m.medicine_days from Registration_medicine,Medicine_m where" & _
                    " pm_medicine=" & Trim(dgv_repeat.Rows(cnt).Cells(6).Value) & " and pm_regno=" & Val(txt_rep_regno.Text) & " and " & _
                    "Registration_medicine.pm_medicine=Medicine_m.medicine_srno "
                ds = New DataSet
                ds = Getdata(qry1)
                dgv_medicine.Rows(rw - 1).Cells(1).Value = dgv_repeat.Rows(cnt).Cells(1).Value
                dgv_medicine.Rows(rw - 1).Cells(0).Value = CInt(dgv_repeat.Rows(cnt).Cells(0).Value)
                dgv_medicine.Rows(rw - 1).Cells(4).Value = CInt(dgv_repeat.Rows(cnt).Cells(4).Value)
                dgv_medicine.Rows(rw - 1).Cells(2).Value = CInt(dgv_repeat.Rows(cnt).Cells(2).Value)
                dgv_medicine.Rows(rw - 1).Cells(5).Value = CInt(dgv_repeat.Rows(cnt).Cells(5).Value)
                dgv_medicine.Rows(rw - 1).Cells(6).Value = Val(dgv_repeat.Rows(cnt).Cells(6).Value)
                dgv_medicine.Rows(rw - 1).Cells(8).Value = Val(ds.Tables(0).Rows(0).Item("medicine_days"))
                dgv_medicine.Rows(rw - 1).Cells(3).Value = Trim(dgv_repeat.Rows(cnt).Cells(3).Value & "")
                ds.Clear()
                ds = Nothing
            End If
        Next
        gp_repeat.Visible = False
    End Sub
    ''' <summary>
    ''' Steps back one record in the active mode. Because the lookup returns the old value when
    ''' there is nothing earlier, the first record simply reloads. A zero cursor skips the reload.
    ''' </summary>
    Private Sub btn_prev_one_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prev_one.Click
        If rb_prev_user.Checked = True Then
            current_regtno = Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "P")
            If current_regtno <> 0 Then
                show_user_medicine()
            End If
        End If
        If rb_same_pt.Checked = True Then
            current_examdate = Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "P")
            If current_examdate <> 0 Then
                show_user_medicine()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Steps forward one record in the active mode. At the end the same record reloads.
    ''' </summary>
    Private Sub btn_next_one_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next_one.Click
        If rb_prev_user.Checked = True Then
            current_regtno = Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "N")
            If current_regtno <> 0 Then
                show_user_medicine()
            End If
        End If
        If rb_same_pt.Checked = True Then
            current_examdate = Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "N")
            If current_examdate <> 0 Then
                show_user_medicine()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Jumps to the highest registration number for the day, or to the patient's latest exam date,
    ''' depending on the mode.
    ''' </summary>
    Private Sub btn_lst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_lst.Click
        If rb_prev_user.Checked = True Then
            current_regtno = Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "L")
            If current_regtno <> 0 Then
                show_user_medicine()
            End If
        End If
        If rb_same_pt.Checked = True Then
            current_examdate = Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "L")
            If current_examdate <> 0 Then
                show_user_medicine()
            End If
        End If
    End Sub
    ''' <summary>
    ''' While allowCoolMove is set, the panel moves by the pointer's offset from myCoolPoint, so the
    ''' grabbed spot stays under the cursor. For example, X 100, e.X 30 and myCoolPoint.X 20 give a
    ''' new X of 110.
    ''' </summary>
    Private Sub gp_repeat_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_repeat.MouseMove
        If allowCoolMove Then
            gp_repeat.Location = New Point(gp_repeat.Location.X + e.X - myCoolPoint.X, gp_repeat.Location.Y + e.Y - myCoolPoint.Y)
        End If
    End Sub
    ''' <summary>
    ''' Releasing the button ends the drag, restores the cursor and keeps the panel above the other
    ''' controls.
    ''' </summary>
    Private Sub gp_repeat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_repeat.MouseUp
        allowCoolMove = False
        Me.Cursor = Cursors.Default
        gp_repeat.BringToFront()
    End Sub
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        gp_repeat.Visible = False
    End Sub
    ''' <summary>
    ''' Fills the patient's name, contact number, email and sex from the registration entered. A
    ''' blank or zero number is ignored. An unknown number clears the box and shows a message, but
    ''' focus is not held because e.Cancel is left unset.
    ''' </summary>
    Private Sub txt_appmt_regno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_appmt_regno.Validating
        If Val(txt_appmt_regno.Text) = 0 Then
            Exit Sub
        End If
        Dim ds_search As DataSet
        Dim qry_search As String = ""
        qry_search = "select * from registration where reg_no=" & Val(txt_appmt_regno.Text) & ""
        Dim sqlcmd As SqlCommand
        Dim da_search As New SqlDataAdapter()
        ds_search = New DataSet()
        ds_search = Getdata(qry_search)
        If ds_search.Tables(0).Rows.Count > 0 Then
            txt_ptname.Text = ds_search.Tables(0).Rows(0).Item("reg_name").ToString & ""
            txt_ptcontactno.Text = ds_search.Tables(0).Rows(0).Item("reg_contactno").ToString & ""
            txt_ptemailid.Text = ds_search.Tables(0).Rows(0).Item("reg_emailid").ToString & ""
            cmb_sex.Text = Trim(ds_search.Tables(0).Rows(0).Item("reg_sex").ToString & "")
        Else
            txt_appmt_regno.Text = ""
            MessageBox.Show("Invalid Registration No.")
        End If
    End Sub
    ''' <summary>
    ''' Switching modes sets msave to 1 and clears the list. When this button becomes checked, the
    ''' view jumps to the last registration of the day. CheckedChanged also fires on the button
    ''' being unchecked, and that call only clears the list.
    ''' </summary>
    Private Sub rb_prev_user_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_prev_user.CheckedChanged
        msave = 1
        dgv_repeat.Rows.Clear()
        If rb_prev_user.Checked = True Then
            current_regtno = Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "L")
            show_user_medicine()
        End If
    End Sub
    ''' <summary>
    ''' When same-patient mode becomes checked, the view jumps to the patient's latest exam date.
    ''' </summary>
    Private Sub rb_same_pt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_same_pt.CheckedChanged
        msave = 1
        dgv_repeat.Rows.Clear()
        If rb_same_pt.Checked = True Then
            current_examdate = Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "L")
            show_user_medicine()
        End If
    End Sub
    Private Sub btn_cancel_user_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txt_user_name_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the repeat panel in the mode that fits the form: previous-user browsing when no
    ''' patient number is entered, or the patient's own history otherwise. Setting Checked can raise
    ''' the CheckedChanged handlers, which load a record themselves. The final show_user_medicine
    ''' reloads using the cursor set here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        dgv_repeat.Rows.Clear()
        If Val(txt_regno.Text) = 0 Then
            txt_rep_date.Text = ""
            txt_rep_regno.Text = ""
            gp_repeat.Visible = True
            rb_same_pt.Visible = False
            rb_same_pt.Checked = False
            rb_prev_user.Checked = True
            current_regtno = Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "L")

        Else
            txt_rep_date.Text = ""
            txt_rep_regno.Text = ""
            gp_repeat.Visible = True
            rb_same_pt.Visible = True
            rb_same_pt.Checked = True
            rb_prev_user.Checked = False
            ' Resets the exam-date selector to its first entry, so that index 0 must exist.
            cmb_exam_date.SelectedIndex = 0
            current_examdate = Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "L")
        End If
        show_user_medicine()

    End Sub

    ''' <summary>
    ''' Opens a new waveaudio device under the alias recsound and starts recording into it. The
    ''' mciSendString results are not checked, and any exception is swallowed.
    ''' </summary>
    Private Sub btn_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_record.Click
        Try
            Dim saveloc As String
            saveloc = "open new Type waveaudio Alias recsound"
            mciSendString(saveloc, "", 0, 0)
            saveloc = "record recsound"
            mciSendString(saveloc, "", 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Names the file after the registration number, or the typed name when that is blank, plus a
    ''' timestamp. It saves the recording as a .wav file and then closes the alias, so the next
    ''' recording must open it again.
    ''' </summary>
    Private Sub btn_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_stop.Click
        Try
            Dim cmd_search_file As New SqlCommand()
            Dim str As String = Format(Now(), "ddMMyyyyHHmmmss")
            If Trim(txt_regno.Text) <> "" Then
                save_path = app_path & "\Recording\" & Trim(txt_regno.Text) & "-" & str
            Else
                save_path = app_path & "\Recording\" & Trim(txt_name.Text) & "-" & str
            End If
            Dim saveloc As String
            Dim saveloc1 As String

            saveloc = "save recsound """ & save_path & ".wav"""
            mciSendString(saveloc, "", 0, 0)
            saveloc1 = "close recsound"
            mciSendString(saveloc1, "", 0, 0)

            ' Stops any sound currently playing through My.Computer.Audio.
            Dim myComputer As New Microsoft.VisualBasic.Devices.Computer
            myComputer.Audio.Stop()

            ' Without a registration number the file stays on disk, but no attachment row is
            ' written.
            If Val(txt_regno.Text) = 0 Then
                Exit Sub
            End If
            ' The stored path has no .wav extension. Quotes are doubled in the registration number
            ' and the path. The flag 's' and the upper-cased first letter of global_shift go in
            ' with the doctor number.
            Dim qry_file_insert As String = "insert into attachment(regno,examinedate,path,at_flag,checkby,shift)values('" & Replace(txt_regno.Text, "'", "''") & "','" & Insert_Date(global_date) & "','" & Replace(save_path, "'", "''") & "','s'," & drsrno & ",'" & UCase(Strings.Left(global_shift, 1)) & "') "
            If Trim(txt_regno.Text) <> "" Then
                IUD(qry_file_insert)
            End If

            ' The visit is reloaded after the attachment is added.
            current_srno = Val(txt_srno.Text)
            show_data()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only shows the recordings panel. Nothing is played here.
    ''' </summary>
    Private Sub btn_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_play.Click
        Try
            Dim qty As String = ""
            gp_record.Visible = True

        Catch ex As Exception
        End Try
    End Sub
    Private Sub btn_test_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_test_close.Click
        ' Closing the test-advice panel also unticks its radio button, so the button can open the
        ' panel again.
        gp_test.Visible = False 'test advice
        rb_testadvice.Checked = False
    End Sub
    Private Sub btn_chk_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_chk_close.Click
        ' Resets flag_count, hides the checkup panel and the other grid, and shows the new-checkup
        ' grid again.
        flag_count = 0 'gp test
        gp_checkup.Visible = False
        dgv_other.Visible = False
        dgv_new_checkup.Visible = True
        rb_gc.Checked = False
    End Sub

    Private Sub cmb_gender_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_gender.KeyPress
        ' Enter sends a Tab, moving focus to the next control.
        If e.KeyChar = ChrW(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Picks the title from gender and age: an age from 1 to 9 gives "Mst." for Male and "Baby."
    ''' for any other gender, and every other age gives "Mr." or "Ms.". A blank age reads as 0 and
    ''' so counts as an adult. For example, Female with age 5 gives "Baby.", and Male with age 12
    ''' gives "Mr.".
    ''' </summary>
    Private Sub cmb_gender_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_gender.SelectedIndexChanged
        If cmb_gender.Text = "Male" Then
            If Val(txt_age.Text) <> 0 And (Val(txt_age.Text) > -1 And Val(txt_age.Text) < 10) Then
                cmb_inital.Text = "Mst."
            Else
                cmb_inital.Text = "Mr."
            End If
        Else
            If Val(txt_age.Text) <> 0 And (Val(txt_age.Text) > -1 And Val(txt_age.Text) < 10) Then
                cmb_inital.Text = "Baby."
            Else
                cmb_inital.Text = "Ms."
            End If
        End If
    End Sub

End Class
