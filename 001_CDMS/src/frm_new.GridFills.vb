Imports System.Data.SqlClient
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the appointments for the global date into dgv_today, limited to the shift named on the
    ''' login form and skipping rows whose status is 'C'. When drworkas is "Staff" and cmb_doctor5
    ''' is at index 0, every doctor's appointments are listed. Otherwise only rows with appmt_drname
    ''' equal to drsrno are listed. Any exception is shown in a message box, and the grid keeps the
    ''' rows added before the failure.
    ''' </summary>
    Sub fill_today_appmt()
        Dim cmd As New SqlCommand
        Dim sqry As String
        sqry = ""
        Try
            Dim dt, sh As String
            Dim i As Integer
            ' dt is quoted into every query below as the date literal, and sh picks which shift
            ' code the query filters on.
            dt = Insert_Date(global_date)
            sh = frm_login.cmb_login_shift.Text
            ' Setting SelectedIndex raises cmb_shift's SelectedIndexChanged event whenever the
            ' index actually changes, and that happens before the grid is reloaded.
            cmb_shift.SelectedIndex = shift_index + 1
            ' Joining on login_srno brings doctor_name and prof_pic from Login into each
            ' appointment row. The shift names map to the codes "Morning" 'M', "After Noon" 'A',
            ' "Evening" 'E' and "Night" 'N'. If sh matches none of them, sqry stays "" and is
            ' passed to Getdata as it is.
            If drworkas = "Staff" AndAlso cmb_doctor5.SelectedIndex = 0 Then
                Select Case sh
                    Case "Morning"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='M' order by appmt_date,appmt_srno"
                    Case "After Noon"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='A' order by appmt_date,appmt_srno"
                    Case "Evening"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='E' order by appmt_date,appmt_srno"
                    Case "Night"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='N' order by appmt_date,appmt_srno"
                End Select
            Else
                ' These are the same four queries with one more condition, appmt_drname = drsrno,
                ' so the list holds only that doctor's appointments.
                Select Case sh
                    Case "Morning"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='M'and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                    Case "After Noon"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='A'and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                    Case "Evening"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='E'and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                    Case "Night"
                        sqry = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL)and appmt_shift='N'and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                End Select
            End If
            ' ds is not declared in this method, so it is shared state, and the result stays
            ' visible to other code in the class until the next fill replaces it.
            ds = New DataSet
            ds = Getdata(sqry)
            ' The rows are cleared and then added one per result row in the same order, so grid
            ' row i always matches table row i.
            dgv_today.Rows.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                dgv_today.Rows.Add()
                ' A blank time is copied unchanged, and only non-blank times go through
                ' select_time for display.
                If Trim(ds.Tables(0).Rows(i).Item("appmt_time").ToString & "") = "" Then
                    dgv_today.Rows(i).Cells(0).Value = ds.Tables(0).Rows(i).Item("appmt_time").ToString & ""
                Else
                    dgv_today.Rows(i).Cells(0).Value = select_time(ds.Tables(0).Rows(i).Item("appmt_time").ToString & "")
                End If
                dgv_today.Rows(i).Cells(1).Value = ds.Tables(0).Rows(i).Item("appmt_with").ToString & ""
                dgv_today.Rows(i).Cells(2).Value = ds.Tables(0).Rows(i).Item("appmt_contact").ToString & ""
                dgv_today.Rows(i).Cells(3).Value = ds.Tables(0).Rows(i).Item("appmt_email").ToString & ""
                dgv_today.Rows(i).Cells(4).Value = Select_Date(ds.Tables(0).Rows(i).Item("appmt_date").ToString & "")
                dgv_today.Rows(i).Cells(5).Value = ds.Tables(0).Rows(i).Item("appmt_id").ToString & ""
                dgv_today.Rows(i).Cells(6).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_type").ToString & "")
                ' Pt_type is not local, so after the loop it holds the last row's type. Column 13
                ' is ticked for "New" and "Old-New" and made read-only for "Old-Review" and
                ' "Report". Any other type leaves the cell untouched.
                Pt_type = Trim(ds.Tables(0).Rows(i).Item("appmt_type").ToString & "")
                Select Case Pt_type
                    Case "New"
                        dgv_today.Rows(i).Cells(13).Value = True
                    Case "Old-New"
                        dgv_today.Rows(i).Cells(13).Value = True
                    Case "Old-Review"
                        dgv_today.Rows(i).Cells(13).ReadOnly() = True
                    Case "Report"
                        dgv_today.Rows(i).Cells(13).ReadOnly() = True
                End Select
                ' Column 7 keeps appmt_srno and column 9 keeps appmt_regno, so later code can
                ' locate the appointment and registration behind the row.
                dgv_today.Rows(i).Cells(7).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_srno").ToString & "")
                dgv_today.Rows(i).Cells(9).Value = ds.Tables(0).Rows(i).Item("appmt_regno").ToString & ""
                dgv_today.Rows(i).Cells(11).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "")
                ' The join, checkup and final-checkup flags are stored as "T". Any other value,
                ' including NULL (which becomes "" through ToString), unticks the box.
                If Trim(ds.Tables(0).Rows(i).Item("appmt_join").ToString & "") = "T" Then
                    dgv_today.Rows(i).Cells(8).Value = True
                Else
                    dgv_today.Rows(i).Cells(8).Value = False
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_chkup").ToString & "") = "T" Then
                    dgv_today.Rows(i).Cells(10).Value = True
                Else
                    dgv_today.Rows(i).Cells(10).Value = False
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_final_chkup").ToString & "") = "T" Then
                    dgv_today.Rows(i).Cells(12).Value = True
                Else
                    dgv_today.Rows(i).Cells(12).Value = False
                End If
                ' The row colour follows the shift code: M is Lavender, A is MistyRose, E is
                ' Cornsilk and N is Wheat. Any other code keeps the grid's default style.
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "M" Then
                    dgv_today.Rows(i).DefaultCellStyle.BackColor = Color.Lavender
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "A" Then
                    dgv_today.Rows(i).DefaultCellStyle.BackColor = Color.MistyRose
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "E" Then
                    dgv_today.Rows(i).DefaultCellStyle.BackColor = Color.Cornsilk
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "N" Then
                    dgv_today.Rows(i).DefaultCellStyle.BackColor = Color.Wheat
                End If
                ' prof_pic comes from the Login side of the join, and only "Y" ticks column 14.
                If Trim(ds.Tables(0).Rows(i).Item("prof_pic").ToString & "") = "Y" Then
                    dgv_today.Rows(i).Cells(14).Value = True
                Else
                    dgv_today.Rows(i).Cells(14).Value = False
                End If
                ' Column 15 holds the doctor name, a long run of spaces and then the appmt_drname
                ' serial, all in one string. The serial can be read back as the text after the
                ' spaces.
                dgv_today.Rows(i).Cells(15).Value = Trim(ds.Tables(0).Rows(i).Item("doctor_name").ToString & "") + "                                                  " + Trim(ds.Tables(0).Rows(i).Item("appmt_drname").ToString & "")
                dgv_today.Rows(i).Cells(16).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_gender").ToString & "")
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists every Code_m row with code_id 'G' and a non-empty code_dc in dgv_other. Each row is
    ''' left-joined to the Registration_gt value saved for this registration number, exam date and
    ''' checker (txt_srno). Because of the outer join, parameters with no saved value still appear,
    ''' with blank value and srno cells. Val turns non-numeric text into 0, and apostrophes in the
    ''' date text are doubled. sqry, ds and i are not declared here, so they are shared with the
    ''' rest of the class.
    ''' </summary>
    Sub fill_parameter()
        sqry = "select code_m.*, Registration_gt.* from code_m left outer join Registration_gt on (Registration_gt.pg_code = code_m.code_srno and Registration_gt.pg_examdate ='" & Replace(Insert_Date(cmb_exam_date.Text) & "", "'", "''") & "' and Registration_gt.reg_no=" & Val(txt_regno.Text) & " and pg_checkby = " & Val(txt_srno.Text) & " AND pg_id='G') where code_id='G' and code_dc <> ''"
        ds = New DataSet
        ds = Getdata(sqry)
        dgv_other.Rows.Clear()
        ' When the result is empty, dgv_other is left cleared.
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                dgv_other.Rows.Add()
                ' Column 0 shows the code name in upper case and is locked. Column 4 holds
                ' Registration_gt.srno, which is empty when no value has been saved yet.
                dgv_other.Rows(i).Cells(0).Value = UCase(Trim(ds.Tables(0).Rows(i).Item("code_name") & ""))
                dgv_other.Rows(i).Cells(1).Value = Trim(ds.Tables(0).Rows(i).Item("pg_value") & "")
                dgv_other.Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i).Item("code_srno") & "")
                dgv_other.Rows(i).Cells(3).Value = Trim(ds.Tables(0).Rows(i).Item("code_dc") & "")
                dgv_other.Rows(i).Cells(4).Value = Trim(ds.Tables(0).Rows(i).Item("srno") & "")
                dgv_other.Rows(i).Cells(0).ReadOnly = True
            Next i
        Else
        End If
    End Sub
    ''' <summary>
    ''' Fills dgv_appmt with doctor drsrno's appointments dated strictly after the global date whose
    ''' status is not 'C', sorted by date and then time. Only rows that share the first row's date
    ''' are added, so the grid shows just the earliest upcoming day.
    ''' </summary>
    Sub fill_appmt()
        Dim sqry As String
        Dim dt As String
        Dim ds As New DataSet
        Dim cmd As New SqlCommand
        Dim dayset As String = ""
        dt = Insert_Date(global_date)
        ' global_dt is shared state, and this method refreshes it as a side effect.
        global_dt = Insert_Date(global_date)
        sqry = "SELECT * FROM Appointment where appmt_date > '" & global_dt & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_drname=" & drsrno & " order by appmt_date,appmt_time"

        ds = New DataSet
        ds = Getdata(sqry)
        dgv_appmt.Rows.Clear()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' dayset is read from row 0 on every pass, so each row is compared with the earliest
            ' date in the result, not with the previous row.
            dayset = CStr(ds.Tables(0).Rows(0).Item("appmt_date"))
            ' The query sorts by date, so the rows that match form an unbroken run at the start of
            ' the table. That keeps grid row i lined up with table row i for every row added.
            If dayset = ds.Tables(0).Rows(i).Item("appmt_date") Then
                dgv_appmt.Rows.Add()
                ' Non-blank times are formatted by select_time, and blank ones are shown as "".
                If Not Trim(ds.Tables(0).Rows(i).Item("appmt_time").ToString & "") = "" Then
                    dgv_appmt.Rows(i).Cells(0).Value = select_time(Trim(ds.Tables(0).Rows(i).Item("appmt_time").ToString & ""))
                Else
                    dgv_appmt.Rows(i).Cells(0).Value = ""
                End If
                dgv_appmt.Rows(i).Cells(1).Value = ds.Tables(0).Rows(i).Item("appmt_with").ToString & ""
                dgv_appmt.Rows(i).Cells(2).Value = ds.Tables(0).Rows(i).Item("appmt_contact").ToString & ""
                dgv_appmt.Rows(i).Cells(3).Value = ds.Tables(0).Rows(i).Item("appmt_email").ToString & ""
                dgv_appmt.Rows(i).Cells(4).Value = Select_Date(Trim(ds.Tables(0).Rows(i).Item("appmt_date").ToString & ""))
                dgv_appmt.Rows(i).Cells(5).Value = ds.Tables(0).Rows(i).Item("appmt_id").ToString & ""
                dgv_appmt.Rows(i).Cells(6).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_type").ToString & "")
                dgv_appmt.Rows(i).Cells(7).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_srno").ToString & "")
                dgv_appmt.Rows(i).Cells(11).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "")
                dgv_appmt.Rows(i).Cells(13).Value = Trim(ds.Tables(0).Rows(i).Item("appmt_gender").ToString & "")
                dgv_appmt.Rows(i).Cells(9).Value = ds.Tables(0).Rows(i).Item("appmt_regno").ToString & ""
                ' The colours follow the same shift scheme as dgv_today.
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "M" Then
                    dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.Lavender
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "A" Then
                    dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.MistyRose
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "E" Then
                    dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.Cornsilk
                End If
                If Trim(ds.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "N" Then
                    dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.Wheat
                End If
            End If

        Next
    End Sub
    ''' <summary>
    ''' Fills dgv_date with each distinct date after the global date that has appointments not in
    ''' status 'C'. The doctor comes from cmb_doctor1.SelectedValue, or from drsrno when the combo
    ''' text is blank. Exceptions are caught and ignored, so a failure leaves the grid as far as it
    ''' got.
    ''' </summary>
    Sub filldate()
        Dim ds As DataSet
        Dim sqry, dt As String
        Try
            ds = New DataSet
            dt = Insert_Date(global_date)
            ds.Clear()
            If Trim(cmb_doctor1.Text) = "" Then
                sqry = "select distinct(appmt_date) from Appointment where appmt_date > '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_drname=" & drsrno & " order by appmt_date"
            Else
                sqry = "select distinct(appmt_date) from Appointment where appmt_date > '" & dt & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_drname=" & cmb_doctor1.SelectedValue & " order by appmt_date"
            End If
            ds = New DataSet
            ds = Getdata(sqry)
            dgv_date.Rows.Clear()
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    dgv_date.Rows.Add()
                    ' Item(0) is the only column the DISTINCT query returns, and Select_Date
                    ' formats it for display.
                    dgv_date.Rows(i).Cells(0).Value = Select_Date(ds.Tables(0).Rows(i).Item(0).ToString & "")
                Next i
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lists Blockday rows from the global date onward, inclusive, which differs from filldate's
    ''' strictly-later test. The doctor is cmb_doctor3's selected value, or drsrno when the combo
    ''' text is blank. Column 0 keeps block_srno, and exceptions are ignored.
    ''' </summary>
    Sub filldays()
        Dim ds As DataSet
        Dim sqry, dt As String
        Try
            ds = New DataSet
            dt = Insert_Date(global_date)
            ds.Clear()
            If Trim(cmb_doctor3.Text) = "" Then
                sqry = "select * from Blockday where block_day >= '" & dt & "'and drname=" & drsrno & " order by block_day"
            Else
                sqry = "select * from Blockday where block_day >= '" & dt & "' and drname=" & cmb_doctor3.SelectedValue & " order by block_day"
            End If
            ds = New DataSet
            ds = Getdata(sqry)
            dgv_days.Rows.Clear()
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    dgv_days.Rows.Add()
                    dgv_days.Rows(i).Cells(0).Value = ds.Tables(0).Rows(i).Item("block_srno").ToString & ""
                    dgv_days.Rows(i).Cells(1).Value = Select_Date(ds.Tables(0).Rows(i).Item("block_day").ToString & "")
                Next i
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the 'G' codes whose code_dc is empty or NULL, which are exactly the 'G' rows that
    ''' fill_parameter leaves out. Name, serial and code_id go to columns 0, 2 and 3, and the name
    ''' cell is locked.
    ''' </summary>
    Sub fill_checkup()
        Dim ds As New DataSet
        Dim sqry, doc As String
        doc = " "
        sqry = "select * from Code_m where code_id='G' and (code_dc='' or code_dc is NULL) order by code_srno"
        ds = New DataSet
        ds = Getdata(sqry)
        ' The grid is cleared only when rows come back, so an empty result leaves the previous
        ' rows in place. fill_symptoms, fill_final_diagnose and fill_test behave the same way.
        If ds.Tables(0).Rows.Count > 0 Then
            dgv_new_checkup.Rows.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                dgv_new_checkup.Rows.Add()
                dgv_new_checkup.Rows(i).Cells(0).Value = Trim(ds.Tables(0).Rows(i).Item("code_name").ToString & "")
                dgv_new_checkup.Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i).Item("code_srno").ToString & "")
                dgv_new_checkup.Rows(i).Cells(3).Value = Trim(ds.Tables(0).Rows(i).Item("code_id").ToString & "")
                dgv_new_checkup.Rows(i).Cells(0).ReadOnly = True
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Loads every 'S' code in serial order, with the name in column 1 and the serial in column 2.
    ''' Column 0 is not set here.
    ''' </summary>
    Sub fill_symptoms()
        Dim ds As New DataSet
        Dim sqry, doc As String
        doc = " "
        sqry = "select * from Code_m where code_id='S' order by code_srno"
        ds = New DataSet
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            dgv_symptoms.Rows.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                dgv_symptoms.Rows.Add()
                dgv_symptoms.Rows(i).Cells(1).Value = Trim(ds.Tables(0).Rows(i).Item("code_name").ToString & "")
                dgv_symptoms.Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i).Item("code_srno").ToString & "")
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Loads every 'DG' code in serial order, with the name in column 1 and the serial in column 2.
    ''' </summary>
    Sub fill_final_diagnose()
        Dim ds As New DataSet
        Dim sqry, doc As String
        doc = " "
        sqry = "select * from Code_m where code_id='DG' order by code_srno"
        ds = New DataSet
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            dgv_diagnose.Rows.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                dgv_diagnose.Rows.Add()
                dgv_diagnose.Rows(i).Cells(1).Value = Trim(ds.Tables(0).Rows(i).Item("code_name").ToString & "")
                dgv_diagnose.Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i).Item("code_srno").ToString & "")
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Loads the 'T' codes ordered by code_arrangeno rather than by serial. Columns 1 to 5 get the
    ''' locked name, serial, code_id, code_dc and code_hindiname.
    ''' </summary>
    Sub fill_test()
        Dim ds As New DataSet
        Dim sqry As String
        sqry = "select * from Code_m where code_id='T' order by code_arrangeno"
        ds = New DataSet
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            dgv_new_test.Rows.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                dgv_new_test.Rows.Add()
                dgv_new_test.Rows(i).Cells(1).ReadOnly = True
                dgv_new_test.Rows(i).Cells(1).Value = Trim(ds.Tables(0).Rows(i).Item("code_name").ToString & "")
                dgv_new_test.Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i).Item("code_srno").ToString & "")
                dgv_new_test.Rows(i).Cells(3).Value = Trim(ds.Tables(0).Rows(i).Item("code_id").ToString & "")
                dgv_new_test.Rows(i).Cells(4).Value = Trim(ds.Tables(0).Rows(i).Item("code_dc").ToString & "")
                dgv_new_test.Rows(i).Cells(5).Value = Trim(ds.Tables(0).Rows(i).Item("code_hindiname").ToString & "")
            Next i
        End If
    End Sub
End Class
