Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checked state shows or hides the host, port, sender and message fields together. The
    ''' group is resized to 300 or 190 and the three buttons are moved to 261 or 158 so they stay on
    ''' its bottom edge.
    ''' </summary>
    Private Sub rb_true_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_true.CheckedChanged
        If rb_true.Checked = True Then
            lbl_portno.Visible = True
            lbl_hostname.Visible = True
            txt_portno.Visible = True
            txt_hostname.Visible = True
            lbl_messg.Visible = True
            txt_mssg.Visible = True
            txt_senderid.Visible = True
            txt_senderpwd.Visible = True
            lbl_senderpwd.Visible = True
            lbl_senderid.Visible = True
            ' lbl_note stays hidden in both branches.
            lbl_note.Visible = False
            gp_cancel_appmt.Height = 300
            BTN_REOPEN.Top = 261
            btn_appmt_cancelation.Top = 261
            btn_exit_cancelation.Top = 261
        Else
            lbl_portno.Visible = False
            lbl_hostname.Visible = False
            txt_portno.Visible = False
            txt_hostname.Visible = False
            lbl_messg.Visible = False
            txt_mssg.Visible = False
            txt_senderid.Visible = False
            txt_senderpwd.Visible = False
            lbl_senderpwd.Visible = False
            lbl_senderid.Visible = False
            lbl_note.Visible = False
            gp_cancel_appmt.Height = 190
            BTN_REOPEN.Top = 158
            btn_appmt_cancelation.Top = 158
            btn_exit_cancelation.Top = 158
        End If
    End Sub
    ''' <summary>
    ''' Shows the message field only while rb_true is checked, so clicking rb_false normally hides
    ''' it.
    ''' </summary>
    Private Sub rb_false_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_false.Click
        If rb_true.Checked = True Then
            lbl_messg.Visible = True
            txt_mssg.Visible = True
        Else
            lbl_messg.Visible = False
            txt_mssg.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Returns True when input is missing, the reverse of a success flag. It shows one message that
    ''' numbers each problem in order, so no doctor and an interval of 0 give "1.Doctor name." and
    ''' "2.Interval Time.".
    ''' </summary>
    Private Function Check_appmt() As Boolean
        Dim err As Boolean
        Dim co_var As Integer
        Dim errmsg As String = ""
        Dim scrollto As String = ""

        If Trim(cmb_doctor.Text) = "" Then
            co_var = co_var + 1
            errmsg = errmsg & co_var & "." & "Doctor name." & vbCrLf
            err = True
        End If
        ' A complete date is 10 characters and a complete time is 5 (HH:MM). Shorter text counts
        ' as missing.
        If Len(txt_date.Text) <> 10 Then
            co_var = co_var + 1
            errmsg = errmsg & co_var & "." & "Date." & vbCrLf
            err = True
        End If
        If Val(txt_interval.Text) <= 0 Then
            co_var = co_var + 1
            errmsg = errmsg & co_var & "." & "Interval Time." & vbCrLf
            err = True
        End If
        ' At least one shift needs a from time, and each shift that has a from time then needs its
        ' to time, checked below.
        If Len(txt_fromtime.Text) <> 5 And Len(txt_fromeve.Text) <> 5 And Len(txt_fromnoon.Text) <> 5 And Len(txt_fromnight.Text) <> 5 Then
            co_var = co_var + 1
            errmsg = errmsg & co_var & "." & "Atleast One From Time." & vbCrLf
            err = True
        End If
        If Len(txt_fromtime.Text) = 5 Then
            If Len(txt_totime.Text) <> 5 Then
                co_var = co_var + 1
                errmsg = errmsg & co_var & "." & "Morning To-Time." & vbCrLf
                err = True
            End If
        End If
        If Len(txt_fromnoon.Text) = 5 Then
            If Len(txt_tonoon.Text) <> 5 Then
                co_var = co_var + 1
                errmsg = errmsg & co_var & "." & "Afternoon To-Time." & vbCrLf
                err = True
            End If
        End If
        If Len(txt_fromeve.Text) = 5 Then
            If Len(txt_toeve.Text) <> 5 Then
                co_var = co_var + 1
                errmsg = errmsg & co_var & "." & "Evening To-Time." & vbCrLf
                err = True
            End If
        End If
        If Len(txt_fromnight.Text) = 5 Then
            If Len(txt_tonight.Text) <> 5 Then
                co_var = co_var + 1
                errmsg = errmsg & co_var & "." & "Night To-Time." & vbCrLf
                err = True
            End If
        End If
        If err = True Then
            MsgBox(scrollto & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & errmsg, MsgBoxStyle.Critical, "Empty")
        End If


        Return err
    End Function
    ''' <summary>
    ''' Builds time slots for the chosen date from each shift's from and to times, txt_interval
    ''' minutes apart, and shows them in dgv_appmt. It inserts every slot into Appointment as a New
    ''' appointment with no patient name, then reloads the grids.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim err As Boolean

        err = Check_appmt()
        If err = True Then
            Exit Sub
        End If
        Dim stsql, strsql As String
        Dim ds As New DataSet
        Dim startTime, endTime As String
        Dim stHrs, stMins, endHrs, endMins As Integer
        Dim intervalTime As String
        Dim ti_var, minutes, hours, Var_ti, j As Integer
        Dim var_for_next_ID As Double = 0
        Dim noofvar As Integer = 0
        mode = "ADD"


        ' New slots take ids after the current largest appmt_id, read once before any insert. An
        ' empty table gives a null max, which Val turns into 0, so the first id is 1.
        var_for_next_ID = 0
        strsql = "select max(appmt_id) as maxid  from Appointment"

        ds = New DataSet
        ds = Getdata(strsql)
        If ds.Tables(0).Rows.Count > 0 Then
            If Trim(ds.Tables(0).Rows(0).ToString & "") = "" Then 'table is empty.
                var_for_next_ID = 1
            Else
                var_for_next_ID = Val(Trim(ds.Tables(0).Rows(0)("maxid").ToString & "")) + 1
            End If
        End If
        ds.Clear()
        ds.Dispose()
        Dim rec As Integer = 0
        ' Check_appmt has already rejected any interval that Val reads as 0 or less.
        intervalTime = txt_interval.Text
        ' rec is the index of the row most recently added. Each shift's first row is written at
        ' rec, and the loop advances rec before each further Add.
        dgv_appmt.Rows.Clear()
        ' "Y" in txt_m, txt_a, txt_e or txt_n skips that shift. Unlike the other blocks, the
        ' morning block does not check txt_fromtime's length before adding its first row.
        If Trim(txt_m.Text) <> "Y" Then
            startTime = Insert_time(txt_fromtime.Text) 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxFOR MORNINGxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx
            endTime = Insert_time(txt_totime.Text)
            dgv_appmt.Rows.Add()
            dgv_appmt.Rows(rec).Cells(0).Value = txt_fromtime.Text
            ' Lavender marks morning rows, the same colour fill_date_appmt gives shift M.
            dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Lavender
            dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
            dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID
            dgv_appmt.Rows(rec).Cells(11).Value = "M"
            dgv_appmt.Rows(rec).Cells(9).Value = 0
            dgv_appmt.Rows(rec).Cells(6).Value = "New"
            Var_ti = 1
            ' Times are compared as HHMM numbers, so 0930 is read as 930 against 1200. Each pass
            ' adds a row and then steps startTime by the interval. The row is filled only if the
            ' new time is still within endTime, so the last pass can leave a row with no time,
            ' which the insert loop skips.
            While Val(startTime) < Val(endTime)
                rec = rec + 1
                dgv_appmt.Rows.Add()
                dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Lavender

                ' Hours come from the first two digits and minutes from the last two, so startTime
                ' must be four digits.
                stHrs = Microsoft.VisualBasic.Left(startTime, 2)
                stMins = Microsoft.VisualBasic.Right(startTime, 2)
                ti_var = stMins + Val(intervalTime)
                If ti_var < 60 Then
                    stMins = stMins + Val(intervalTime)
                End If
                If ti_var = 60 Then
                    stHrs = stHrs + 1
                    stMins = 0
                End If

                ' Here minutes holds whole hours and hours holds the leftover minutes. For
                ' example, 09:45 plus 30 gives ti_var 75, so 1 hour is added and the minutes
                ' become 15, giving 10:15. A sum of exactly 60, such as 09:30 plus 30, gives 10:00
                ' in the branch above.
                If ti_var > 60 Then
                    minutes = Int(ti_var / 60)
                    hours = ti_var Mod 60
                    stHrs = stHrs + minutes
                    stMins = hours
                End If

                ' Right("00" & n, 2) pads to two digits, so 9 becomes 09 and startTime stays four
                ' digits for the next pass.
                startTime = Microsoft.VisualBasic.Right("00" & stHrs, 2) & Microsoft.VisualBasic.Right("00" & stMins, 2) ' final time to add

                If Val(startTime) <= Val(endTime) Then
                    dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Lavender
                    dgv_appmt.Rows(rec).Cells(0).Value = Microsoft.VisualBasic.Right("00" & stHrs, 2) & ":" & Microsoft.VisualBasic.Right("00" & stMins, 2)
                    dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                    ' Slot ids run on from the first row's id. Each row gets var_for_next_ID + 1
                    ' and var_for_next_ID then catches up, so one shift's rows are numbered N,
                    ' N+1, N+2 and so on.
                    dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID + 1
                    dgv_appmt.Rows(rec).Cells(11).Value = "M"
                    dgv_appmt.Rows(rec).Cells(9).Value = 0
                    dgv_appmt.Rows(rec).Cells(6).Value = "New"
                End If
                var_for_next_ID = var_for_next_ID + 1
                Var_ti = 1
            End While
        End If 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx
        ' After a shift whose loop ran, rec and the id both move one past the last used, so the
        ' next shift's first row gets a new row and a new id.
        If Var_ti = 1 Then
            rec = rec + 1
            var_for_next_ID = var_for_next_ID + 1
            Var_ti = 0
        End If

     
        If Trim(txt_a.Text) <> "Y" Then 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxFOR AFTERNOONxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx
            startTime = Insert_time(txt_fromnoon.Text)
            endTime = Insert_time(txt_tonoon.Text)
            ' A shift's rows are built only when its from time is complete.
            If Len(txt_fromnoon.Text) = 5 Then
                dgv_appmt.Rows.Add()
                dgv_appmt.Rows(rec).Cells(0).Value = txt_fromnoon.Text
                dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.MistyRose
                dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID
                dgv_appmt.Rows(rec).Cells(11).Value = "A"
                dgv_appmt.Rows(rec).Cells(9).Value = 0
                dgv_appmt.Rows(rec).Cells(6).Value = "New"
                ' The afternoon, evening and night blocks repeat the morning's stepping with their
                ' own colour and shift code: A is MistyRose, E is Cornsilk and N is Wheat.
                While Val(startTime) < Val(endTime)
                    Var_ti = 1
                    rec = rec + 1
                    dgv_appmt.Rows.Add()
                    stHrs = Microsoft.VisualBasic.Left(startTime, 2)
                    stMins = Microsoft.VisualBasic.Right(startTime, 2)
                    ti_var = stMins + Val(intervalTime)
                    If ti_var < 60 Then
                        stMins = stMins + Val(intervalTime)
                    End If
                    If ti_var = 60 Then
                        stHrs = stHrs + 1
                        stMins = 0
                    End If
                    If ti_var > 60 Then
                        minutes = Int(ti_var / 60)
                        hours = ti_var Mod 60
                        stHrs = stHrs + minutes
                        stMins = hours
                    End If
                    startTime = Microsoft.VisualBasic.Right("00" & stHrs, 2) & Microsoft.VisualBasic.Right("00" & stMins, 2)
                    If Val(startTime) <= Val(endTime) Then
                        dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.MistyRose
                        dgv_appmt.Rows(rec).Cells(0).Value = Microsoft.VisualBasic.Right("00" & stHrs, 2) & ":" & Microsoft.VisualBasic.Right("00" & stMins, 2)
                        dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                        dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID + 1
                        dgv_appmt.Rows(rec).Cells(11).Value = "A"
                        dgv_appmt.Rows(rec).Cells(9).Value = 0
                        dgv_appmt.Rows(rec).Cells(6).Value = "New"
                    End If
                    var_for_next_ID = var_for_next_ID + 1
                End While
            End If
            If Var_ti = 1 Then
                rec = rec + 1
                var_for_next_ID = var_for_next_ID + 1
                Var_ti = 0
            End If
        End If 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx

        If Trim(txt_e.Text) <> "Y" Then 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxFOR EVENINGxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx
            startTime = Insert_time(txt_fromeve.Text)
            endTime = Insert_time(txt_toeve.Text)
            If Len(txt_fromeve.Text) = 5 Then
                dgv_appmt.Rows.Add()
                dgv_appmt.Rows(rec).Cells(0).Value = txt_fromeve.Text
                dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Cornsilk
                dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID
                dgv_appmt.Rows(rec).Cells(11).Value = "E"
                dgv_appmt.Rows(rec).Cells(9).Value = 0
                dgv_appmt.Rows(rec).Cells(6).Value = "New"
                While Val(startTime) < Val(endTime)
                    Var_ti = 1
                    rec = rec + 1
                    dgv_appmt.Rows.Add()
                    stHrs = Microsoft.VisualBasic.Left(startTime, 2)
                    stMins = Microsoft.VisualBasic.Right(startTime, 2)
                    ti_var = stMins + Val(intervalTime)
                    If ti_var < 60 Then
                        stMins = stMins + Val(intervalTime)
                    End If
                    If ti_var = 60 Then
                        stHrs = stHrs + 1
                        stMins = 0
                    End If
                    If ti_var > 60 Then
                        minutes = Int(ti_var / 60)
                        hours = ti_var Mod 60
                        stHrs = stHrs + minutes
                        stMins = hours
                    End If
                    startTime = Microsoft.VisualBasic.Right("00" & stHrs, 2) & Microsoft.VisualBasic.Right("00" & stMins, 2) 'final time to add
                    If Val(startTime) <= Val(endTime) Then
                        dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Cornsilk
                        dgv_appmt.Rows(rec).Cells(0).Value = Microsoft.VisualBasic.Right("00" & stHrs, 2) & ":" & Microsoft.VisualBasic.Right("00" & stMins, 2)
                        dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                        dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID + 1
                        dgv_appmt.Rows(rec).Cells(11).Value = "E"
                        dgv_appmt.Rows(rec).Cells(9).Value = 0
                        dgv_appmt.Rows(rec).Cells(6).Value = "New"
                    End If
                    var_for_next_ID = var_for_next_ID + 1
                End While
            End If
            If Var_ti = 1 Then
                rec = rec + 1
                var_for_next_ID = var_for_next_ID + 1
                Var_ti = 0
            End If
        End If 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx

        If Trim(txt_n.Text) <> "Y" Then 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxFOR NIGHTxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx
            startTime = Insert_time(txt_fromnight.Text)
            endTime = Insert_time(txt_tonight.Text)
            If Len(txt_fromnight.Text) = 5 Then
                dgv_appmt.Rows.Add()
                dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Wheat
                dgv_appmt.Rows(rec).Cells(0).Value = txt_fromnight.Text
                dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID
                dgv_appmt.Rows(rec).Cells(11).Value = "N"
                dgv_appmt.Rows(rec).Cells(9).Value = 0
                dgv_appmt.Rows(rec).Cells(6).Value = "New"
                While Val(startTime) < Val(endTime)
                    Var_ti = 1
                    rec = rec + 1
                    dgv_appmt.Rows.Add()
                    stHrs = Microsoft.VisualBasic.Left(startTime, 2)
                    stMins = Microsoft.VisualBasic.Right(startTime, 2)
                    ti_var = stMins + Val(intervalTime)
                    If ti_var < 60 Then
                        stMins = stMins + Val(intervalTime)
                    End If
                    If ti_var = 60 Then
                        stHrs = stHrs + 1
                        stMins = 0
                    End If

                    If ti_var > 60 Then
                        minutes = Int(ti_var / 60)
                        hours = ti_var Mod 60
                        stHrs = stHrs + minutes
                        stMins = hours
                    End If

                    startTime = Microsoft.VisualBasic.Right("00" & stHrs, 2) & Microsoft.VisualBasic.Right("00" & stMins, 2)

                    If Val(startTime) <= Val(endTime) Then
                        dgv_appmt.Rows(rec).DefaultCellStyle.BackColor = Color.Wheat
                        dgv_appmt.Rows(rec).Cells(0).Value = Microsoft.VisualBasic.Right("00" & stHrs, 2) & ":" & Microsoft.VisualBasic.Right("00" & stMins, 2)
                        dgv_appmt.Rows(rec).Cells(4).Value = txt_date.Text
                        dgv_appmt.Rows(rec).Cells(5).Value = var_for_next_ID + 1
                        dgv_appmt.Rows(rec).Cells(11).Value = "N"
                        dgv_appmt.Rows(rec).Cells(9).Value = 0
                        dgv_appmt.Rows(rec).Cells(6).Value = "New"
                    End If
                    var_for_next_ID = var_for_next_ID + 1
                End While
            End If
        End If 'xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx

        rec_no = dgv_appmt.Rows.Count - 1
        Dim n As Integer = 0

        For j = 0 To dgv_appmt.Rows.Count - 1
            ' Rows whose time stayed empty, such as those left past a shift's end, are not
            ' inserted.
            If dgv_appmt.Rows(j).Cells(0).Value = "" Then
                Continue For
            End If

            strsql = " insert into Appointment(appmt_time,appmt_with,appmt_contact,appmt_email,appmt_date,appmt_id,appmt_type,appmt_shift,appmt_regno,appmt_drname)values"
            ' appmt_id, appmt_regno (0 for new slots) and the doctor key from cmb_doctor are
            ' written straight into the SQL text. The seven ? placeholders line up, in order, with
            ' the seven values passed after the SQL to IUD.
            strsql = strsql & "(?,?,?,?,?," & Trim(dgv_appmt.Rows(j).Cells(5).Value) & ",?,?," & Trim(dgv_appmt.Rows(j).Cells(9).Value) & "," & cmb_doctor.SelectedValue & ")"
            
            IUD(strsql, Insert_time(Trim(dgv_appmt.Rows(j).Cells(0).Value)), Trim(dgv_appmt.Rows(j).Cells(1).Value), Trim(dgv_appmt.Rows(j).Cells(2).Value), Trim(dgv_appmt.Rows(j).Cells(3).Value), Insert_Date(dgv_appmt.Rows(j).Cells(4).Value), Trim(dgv_appmt.Rows(j).Cells(6).Value), Microsoft.VisualBasic.Left(dgv_appmt.Rows(j).Cells(11).Value, 1))
        Next
     
        ' The grids are refreshed from the database rather than kept as built, so they show the
        ' saved rows. The paging buttons stay off, unlike in btn_exit_appmt_Click, which turns
        ' them on.
        filldate()
        fill_date_appmt()
        gp_newappmt.Visible = False
        dgv_appmt.Enabled = True
        dgv_date.Enabled = True
        gp_buttons.Enabled = True
        btn_next.Enabled = False
        btn_prev.Enabled = False
    End Sub
   
    ''' <summary>
    ''' cmb_shift's index runs one ahead of cmb_appmt_shift's, so index 2 selects 1. Index 0 takes
    ''' the shift chosen on frm_login instead.
    ''' </summary>
    Private Sub btn_todays_new_appmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_todays_new_appmt.Click
        If cmb_shift.SelectedIndex <> 0 Then
            cmb_appmt_shift.SelectedIndex = cmb_shift.SelectedIndex - 1
        Else
            cmb_appmt_shift.SelectedIndex = frm_login.cmb_login_shift.SelectedIndex
        End If

        gp_todays_new_appmt.Visible = True
        dgv_today.Enabled = False
        btn_todays_new_appmt.Enabled = False
        txt_ptname.Focus()
        ' Index -1 clears the patient type, so the previous entry's type does not carry over.
        cmb_pttype.SelectedIndex = -1

        txt_appmt_regno.Text = ""
    End Sub

End Class
