Imports System.Data.SqlClient
Imports System.Net.Mail

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the blocked-day list for the doctor picked in cmb_doctor3. If both range boxes are
    ''' filled, each day of the range is first added to dgv_days. The save then checks every grid
    ''' row, deletes all of the doctor's Blockday rows, and inserts each grid day again. Days on
    ''' which the doctor has appointments, or that are already stored, are skipped. Finally, rows
    ''' whose column 2 checkbox is ticked are deleted again.
    ''' </summary>
    Private Sub btn_blkday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_blkday.Click

        If Trim(cmb_doctor3.Text) = "" Then
            MessageBox.Show("Please Select Doctor Name")

        Else

            Dim cmd As New SqlClient.SqlCommand
            Dim str As String = ""
            Dim str2 As String = ""
            Dim str_day As String
            Dim str_month As String
            Dim str_year As String
            ' A complete to-date with an incomplete from-date clears both boxes, so the range step
            ' below is skipped and only rows already in the grid are saved.
            If Len(txt_to_blockday.Text) = 10 Then
                If Not Len(txt_from_blokday.Text) = 10 Then
                    txt_to_blockday.Text = ""
                    txt_from_blokday.Text = ""


                End If

            End If
            ' A complete from-date with no complete to-date stops the save before anything is
            ' written.
            If Len(txt_from_blokday.Text) = 10 Then

                If Not Len(txt_to_blockday.Text) = 10 Then

                    MessageBox.Show("TO DATE")
                    Exit Sub
                Else

                    Dim rs_date As String = Insert_Date(txt_from_blokday.Text)
                    ' Val yields a Double, so the comparison is numeric. Equal from and to dates
                    ' are rejected, so a range must cover at least two days.
                    If Val(rs_date) >= Insert_Date(txt_to_blockday.Text) Then

                        MessageBox.Show("TO DATE MUST BE GREATER THAN FROM DATE")
                        Exit Sub
                    Else


                        ' The loop treats rs_date as an eight-character year-month-day string,
                        ' where numeric order equals date order, and it includes the to-date. A
                        ' range ending four days after its start adds five rows.
                        While (Val(rs_date) <= Val(Insert_Date(txt_to_blockday.Text)))

                            str_day = Microsoft.VisualBasic.Right(rs_date, 2)
                            str_month = Mid(rs_date, 5, 2)
                            str_year = Microsoft.VisualBasic.Left(rs_date, 4)
                            Dim row_no As Integer

                            ' The code relies on the grid keeping a trailing new row. Add inserts
                            ' above it, so the count taken before Add indexes the added row as
                            ' row_no - 1.
                            row_no = dgv_days.Rows.Count()
                            dgv_days.Rows.Add()

                            dgv_days.Rows(row_no - 1).Cells(1).Value = str_day & "/" & str_month & "/" & str_year
                            Dim d1 As New Date


                            ' The next day is worked out through a Date, not by adding 1 to the
                            ' digits, so the 31st is followed by the 1st of the next month rather
                            ' than by a 32nd day.
                            d1 = Date.ParseExact(str_day & str_month & str_year, "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)

                            d1 = DateAdd("d", 1, d1)


                            ' The parts are zero-padded back into year-month-day form, so month 3,
                            ' day 7 becomes "03" and "07" and the loop's numeric comparison stays
                            ' valid.
                            str_day = Microsoft.VisualBasic.Right("00" & Trim(Microsoft.VisualBasic.Day(d1)), 2)
                            str_month = Microsoft.VisualBasic.Right("00" & Trim(Month(d1)), 2)
                            str_year = Microsoft.VisualBasic.Right("0000" & Trim(Year(d1)), 4)
                            rs_date = str_year & str_month & str_day

                        End While

                    End If

                End If
            End If
            ' Count - 2 leaves out the trailing new row. A single row whose text is not exactly
            ' ten characters is blanked and aborts the save before the delete below, so the table
            ' is untouched.
            For i = 0 To dgv_days.Rows.Count - 2

                If Not Len(dgv_days.Rows(i).Cells(1).Value) = 10 Then
                    dgv_days.Rows(i).Cells(1).Value = ""
                    MessageBox.Show("Invalid Date")
                    Exit Sub
                End If

            Next

            ' Every stored blocked day for the doctor is deleted first, so the grid becomes the
            ' full list: a day removed from the grid is unblocked by this save.
            str2 = "Delete from Blockday where drname=" & cmb_doctor3.SelectedValue & ""
            IUD(str2)


            ' This pass includes the trailing new row; its empty cell fails the length check and
            ' is skipped.
            For i = 0 To dgv_days.Rows.Count - 1

                If Not Len(dgv_days.Rows(i).Cells(1).Value) = 10 Then
                    Continue For
                End If
                ' Any appointment row for that doctor and day, whatever its status, keeps the day
                ' from being blocked. The skip shows no message.
                str2 = "select * from Appointment where appmt_date='" & Insert_Date(Trim(dgv_days.Rows(i).Cells(1).Value)) & "'and appmt_drname=" & cmb_doctor3.SelectedValue & ""


                ds = Getdata(str2)
                If ds.Tables(0).Rows.Count > 0 Then
                    Continue For
                End If
                ' This check stops a date entered twice in the grid from being inserted twice.
                str2 = "Select * from Blockday where block_day='" & Insert_Date(Trim(dgv_days.Rows(i).Cells(1).Value)) & "'and drname=" & cmb_doctor3.SelectedValue & ""

                ds = Getdata(str2)
                If ds.Tables(0).Rows.Count > 0 Then
                    Continue For
                End If
                str2 = "insert into Blockday(block_day,drname)values('" & Insert_Date(dgv_days.Rows(i).Cells(1).Value) & "'," & cmb_doctor3.SelectedValue & ")"
                IUD(str2)

            Next


            ' The delete pass runs after the inserts, so a ticked row is removed even if it was
            ' just inserted. Ticking a row is therefore the way to unblock that single day.
            For i = 0 To dgv_days.Rows.Count - 1

                If Not Len(dgv_days.Rows(i).Cells(1).Value) = 10 Then
                    Continue For
                End If

                If dgv_days.Rows(i).Cells(2).Value = True Then
                    str = "delete from blockday where block_day='" & Insert_Date(Trim(dgv_days.Rows(i).Cells(1).Value)) & "'and drname=" & cmb_doctor3.SelectedValue & ""
                    IUD(str)
                End If


            Next
            ' The range boxes are cleared after saving, so pressing the button again does not
            ' expand the same range into the grid a second time.
            MessageBox.Show("Saved Successfully")
            filldays()
            txt_from_blokday.Text = ""
            txt_to_blockday.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Enter is turned into a Tab keystroke, which moves focus to the next control.
    ''' </summary>
    Private Sub txt_date_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_date.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(9))
        End If
    End Sub
    ''' <summary>
    ''' Checks the appointment date against the doctor in cmb_doctor. It rejects dates before
    ''' global_date and blocked days. For each shift already booked that day, it fills that shift's
    ''' time boxes with the earliest and latest booked times and locks them.
    ''' </summary>
    Private Sub txt_date_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_date.Validated
        Dim str As String
        If cmb_doctor.Text = "" Then
            MessageBox.Show("Please Select Doctor name")
            txt_date.Text = ""
            cmb_doctor.Focus()
            Exit Sub
        End If

        Dim checked_from_date As String
        Dim cmd As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        Dim ds1 As DataSet
        Dim ds2 As New DataSet
        Try
            If txt_date.Text = "" Then
                Exit Sub
            End If
            ' A four-character entry ends the handler without any checks or lookups.
            If Len(Trim(txt_date.Text)) = 4 Then
                Exit Sub
            End If
            If Len(Trim(txt_date.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_date.Focus()
                txt_date.Text = ""
                Exit Sub
            End If


            ' The parse is there for its exception. A day or month that cannot exist makes
            ' ParseExact throw, and the Catch reports the date and clears the box.
            If Len(txt_date.Text) = 10 Then
                If Not IsDate(Date.ParseExact(Mid(txt_date.Text, 1, 2) & Mid(txt_date.Text, 4, 2) & Mid(txt_date.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_date.Text = ""
            txt_date.Focus()
        End Try
        If Len(txt_date.Text) = 10 Then

            ' The two converted values are compared in year-month-day form, where text order
            ' equals date order, so any day before global_date is refused.
            If Insert_Date(txt_date.Text) < Insert_Date(global_date) Then
                MessageBox.Show("Appointment of this Date is Closed")
                txt_date.Text = ""
                txt_date.Select()
                Exit Sub

            End If
        End If
        cmd = New SqlClient.SqlCommand
        da = New SqlClient.SqlDataAdapter
        ds1 = New DataSet
        checked_from_date = Insert_Date(txt_date.Text)
        ds1.Clear()
        ' A matching Blockday row for this doctor and day rejects the date and clears the box
        ' before any shift lookup.
        str = "select * from Blockday where block_day='" & checked_from_date & "' and drname=" & cmb_doctor.SelectedValue & " "

        ds1 = New DataSet
        ds1 = Getdata(str)
        If ds1.Tables(0).Rows.Count > 0 Then
            MessageBox.Show("Appointments of this day is blocked")
            txt_date.Text = ""
            Exit Sub

        End If
        str = ""
        ds1.Clear()
        ' One row comes back per distinct shift code booked for the doctor that day. The loop
        ' handles the codes M, A, E and N the same way, each with its own pair of time boxes and
        ' flag box.
        str = "select distinct appmt_shift from Appointment where appmt_date='" & checked_from_date & "'and appmt_drname=" & cmb_doctor.SelectedValue & ""
        ds1 = New DataSet
        ds1 = Getdata(str)
        If ds1.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds1.Tables(0).Rows.Count - 1
                If Trim(ds1.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "M" Then

                    ' ttime is the earliest booked time and goes to the from box. ftime is the
                    ' latest and goes to the to box. Locking both keeps the booked span of that
                    ' shift fixed.
                    str = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='M' and appmt_date='" & checked_from_date & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    ds2 = New DataSet
                    ds2 = Getdata(str)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        txt_fromtime.Text = select_time(ds2.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_totime.Text = select_time(ds2.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromtime.Enabled = False
                        txt_totime.Enabled = False
                        txt_m.Text = "Y"
                    End If
                End If
                If Trim(ds1.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "A" Then

                    str = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='A' and appmt_date='" & checked_from_date & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    ds2 = New DataSet
                    ds2 = Getdata(str)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        txt_fromnoon.Text = select_time(ds2.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_tonoon.Text = select_time(ds2.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromnoon.Enabled = False
                        txt_tonoon.Enabled = False
                        txt_a.Text = "Y"
                    End If
                End If
                If Trim(ds1.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "E" Then

                    str = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='E' and appmt_date='" & checked_from_date & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    ds2 = New DataSet
                    ds2 = Getdata(str)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        txt_fromeve.Text = select_time(ds2.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_toeve.Text = select_time(ds2.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromeve.Enabled = False
                        txt_toeve.Enabled = False
                        txt_e.Text = "Y"
                    End If
                End If
                If Trim(ds1.Tables(0).Rows(i).Item("appmt_shift").ToString & "") = "N" Then

                    str = "select max(appmt_time) as ftime,min(appmt_time) as ttime from Appointment where appmt_shift='N' and appmt_date='" & checked_from_date & "' and appmt_drname=" & cmb_doctor.SelectedValue
                    ds2 = New DataSet
                    ds2 = Getdata(str)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        txt_fromnight.Text = select_time(ds2.Tables(0).Rows(0).Item("ttime").ToString)
                        txt_tonight.Text = select_time(ds2.Tables(0).Rows(0).Item("ftime").ToString)
                        txt_fromnight.Enabled = False
                        txt_tonight.Enabled = False
                        txt_n.Text = "Y"
                    End If
                End If
            Next
        Else
            ' With no bookings on the day, the time boxes keep whatever they held; only the
            ' datasets are emptied.
            ds1.Clear()
            ds2.Clear()
            ds1.Dispose()
            ds2.Dispose()
        End If

    End Sub



    ''' <summary>
    ''' An apostrophe keystroke is dropped, and Enter moves focus on as a Tab.
    ''' </summary>
    Private Sub txt_totime_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_totime.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(9))
        End If

    End Sub
    ''' <summary>
    ''' The to-time is only checked once the from-time is a full five-character value. Otherwise the
    ''' to-time is cleared, so the to box cannot be filled first.
    ''' </summary>
    Private Sub txt_totime_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_totime.Validating
        If Len(txt_fromtime.Text) = 5 Then
            ' A single leftover character is cleared silently instead of being reported.
            If Len(Trim(txt_totime.Text)) = 1 Then
                txt_totime.Text = ""
                Exit Sub
            End If
            ' A partial entry such as "9:3" is cleared, and e.Cancel keeps focus in the box.
            If Len(Trim(txt_totime.Text)) < 5 And Trim(txt_totime.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_totime.Text = ""
                e.Cancel = True
                Exit Sub
            End If
            If Len(txt_totime.Text) = 5 And Trim(txt_totime.Text) <> "" Then
                ' And binds tighter than Or, so 24 is allowed as an hour only with zero minutes.
                ' "24:00" passes, while "24:30" and "23:60" are rejected, cleared, and keep focus.
                If Trim(txt_totime.Text) = "" Or CInt(Mid(txt_totime.Text, 1, 2)) > 24 Or CInt(Mid(txt_totime.Text, 4, 2)) > 59 Or CInt(Mid(txt_totime.Text, 1, 2)) = 24 And CInt(Mid(txt_totime.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_totime.Text = ""
                    e.Cancel = True
                Else
                End If
            Else
            End If

        Else
            txt_totime.Text = ""
        End If
    End Sub

    Private Sub txt_fromtime_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fromtime.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(9))
        End If
    End Sub
    ''' <summary>
    ''' Same format rules as the to-time, except that a partial entry keeps its text, and the hour
    ''' must also be between 7 and 12.
    ''' </summary>
    Private Sub txt_fromtime_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_fromtime.Validating
        If Len(Trim(txt_fromtime.Text)) = 1 Then
            txt_fromtime.Text = ""
            Exit Sub
        End If
        If Len(Trim(txt_fromtime.Text)) < 5 And Trim(txt_fromtime.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_fromtime.Focus()
            e.Cancel = True
            Exit Sub
        End If
        If Len(txt_fromtime.Text) = 5 And Trim(txt_fromtime.Text) <> "" Then
            If Trim(txt_fromtime.Text) = "" Or CInt(Mid(txt_fromtime.Text, 1, 2)) > 24 Or CInt(Mid(txt_fromtime.Text, 4, 2)) > 59 Or CInt(Mid(txt_fromtime.Text, 1, 2)) = 24 And CInt(Mid(txt_fromtime.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_fromtime.Focus()
                e.Cancel = True
                Exit Sub
            End If
        End If
        If Trim(txt_fromtime.Text) <> "" Then
            ' This range check comes after the format checks. It clears the box but does not
            ' cancel validation: "06:30" and "13:00" are wiped, "12:45" is kept.
            If CInt(Mid(txt_fromtime.Text, 1, 2)) < 7 Or CInt(Mid(txt_fromtime.Text, 1, 2)) > 12 Then
                MessageBox.Show("Invalid Time")
                txt_fromtime.Text = ""
            Else
            End If
        End If

    End Sub
    ''' <summary>
    ''' Cancels the doctor's appointments on the entered date for the chosen shifts by setting their
    ''' status to 'C'. When rb_true is selected, it also emails one message to every non-blank
    ''' address on the cancelled rows. Success or an early exit both end at close_panel, which
    ''' restores and reloads the screen.
    ''' </summary>
    Private Sub btn_appmt_cancelation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_appmt_cancelation.Click
        Try
            If Trim(cmb_doctor2.Text) = "" Then
                MessageBox.Show("Please Select the Doctor name")
                Exit Sub
            End If
            ' An incomplete date closes the panel at once. Nothing is cancelled and no message is
            ' shown.
            If Len(txt_cancel_appmt.Text) < 10 Then
                GoTo close_panel
            End If
            Dim i As Integer
            Dim str As String = ""
            Dim str1 As String
            Dim str2 As String
            ' The filter starts as " 1=1 " so that each unticked shift can be appended as " and
            ' appmt_shift<>'X'". Ticking only chk_m excludes E, N and A, leaving only morning
            ' rows. With no box ticked, all four shifts are excluded.
            Dim str3 As String = " 1=1 "
            If chk_m.Checked = False Then
                str3 = str3 & " and appmt_shift<>'M'"
            End If
            If chk_eveng.Checked = False Then
                str3 = str3 & " and appmt_shift<>'E'"
            End If
            If chk_night.Checked = False Then
                str3 = str3 & " and appmt_shift<>'N'"
            End If
            If chk_noon.Checked = False Then
                str3 = str3 & " and appmt_shift<>'A'"
            End If
            ' chl_all replaces whatever the other boxes built, so every shift is matched.
            If chl_all.Checked = True Then
                str3 = " 1=1 "
            End If

            Dim no As Integer
            Dim ds_mail As New DataSet
            Dim dt As String = Insert_Date(txt_cancel_appmt.Text)
            ' The update runs before any mail is sent, so a mail failure reaches the Catch with
            ' the appointments already cancelled.
            str1 = "update Appointment set appmt_status='C' where appmt_date='" & dt & "' and appmt_drname=" & cmb_doctor2.SelectedValue & " and" & str3 & ""
            IUD(str1)

            no = 0
            If rb_true.Checked = True Then


                ' Selecting by status 'C' also picks up rows cancelled earlier for the same date
                ' and shifts, so their addresses get this mail too.
                str2 = "select appmt_email from Appointment where appmt_date='" & dt & "' and appmt_status='C' and appmt_drname=" & cmb_doctor2.SelectedValue & " and" & str3 & ""

                ds_mail = New DataSet
                ds_mail = Getdata(str2)
                If ds_mail.Tables(0).Rows.Count > 0 Then

                    ' Blank addresses are skipped. Each other address is added with a trailing
                    ' comma, and no counts them.
                    For j = 0 To ds_mail.Tables(0).Rows.Count - 1

                        If Trim(ds_mail.Tables(0).Rows(j).Item("appmt_email").ToString) = "" Then

                            Continue For

                        Else

                            no = no + 1
                            str = str & Trim(ds_mail.Tables(0).Rows(j).Item("appmt_email").ToString & "")
                            str = str & ","

                        End If
                    Next
                End If
                ' With no address to mail, the jump also skips the "Appointments Cancelled"
                ' message, although the update has already run.
                If no = 0 Then
                    GoTo close_panel
                End If
                ' i is one less than the length, so Left removes the final comma. "a@x,b@y," (8
                ' characters) becomes "a@x,b@y". MailAddressCollection.Add accepts the
                ' comma-separated list.
                i = Len(str)
                i = i - 1
                SmtpServer.Credentials = New Net.NetworkCredential(txt_senderid.Text, txt_senderpwd.Text)
                SmtpServer.Host = txt_hostname.Text
                If Trim(txt_portno.Text) <> "" Then
                    ' Port is an Integer property, so the text is converted implicitly.
                    ' Non-numeric text throws and is shown by the Catch.
                    SmtpServer.Port = txt_portno.Text
                End If
                ' If either host or port is blank, both are replaced by smtp.gmail.com on port
                ' 587, so a host given without a port is ignored as well.
                If SmtpServer.Host = "" Or Trim(txt_portno.Text) = "" Then
                    SmtpServer.Host = "smtp.gmail.com"
                    SmtpServer.Port = "587"
                End If
                ' mail and SmtpServer are form-level objects reused on every call. The recipient
                ' list is cleared so earlier recipients are not mailed again.
                mail.To.Clear()
                mail.To.Add(Microsoft.VisualBasic.Left(str, i))
                mail.From = New MailAddress(txt_senderid.Text)
                mail.Subject = Trim("Appointment Cancelation")
                mail.IsBodyHtml = True
                ' SSL is switched on for every send, including the default port 587 case.
                SmtpServer.EnableSsl = True
                mail.Body = txt_mssg.Text

                SmtpServer.Send(mail)

            End If
            MessageBox.Show("Appointments Cancelled")
' This label is reached both after a finished cancellation and from the early exits. It hides the
' panel, re-enables the grids and buttons, and reloads them through filldate and fill_appmt.
close_panel:
            gp_cancel_appmt.Visible = False
            gp_buttons.Enabled = True
            dgv_appmt.Enabled = True
            dgv_date.Enabled = True
            filldate()
            fill_appmt()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the shared panel in cancel mode. The reopen button, host and port fields, message and
    ''' sender fields are hidden, and all shift boxes are unticked. rb_false is selected, so no mail
    ''' goes out unless rb_true is chosen. The panel height and button tops are set for this layout,
    ''' and the doctor is copied from cmb_doctor1.
    ''' </summary>
    Private Sub btn_cancellation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancellation.Click
        lbl_portno.Visible = False
        lbl_hostname.Visible = False
        txt_portno.Visible = False
        txt_hostname.Visible = False
        gp_cancel_appmt.Visible = True
        gp_buttons.Enabled = False
        gp_block.Visible = False
        gp_newappmt.Visible = False
        dgv_appmt.Enabled = False
        dgv_date.Enabled = False
        BTN_REOPEN.Visible = False
        btn_appmt_cancelation.Visible = True
        txt_cancel_appmt.Focus()
        txt_cancel_appmt.Text = ""
        txt_mssg.Text = ""
        LBL_CA.Text = "CANCEL APPOINTMENT"
        chl_all.Checked = False
        chk_m.Checked = False
        chk_noon.Checked = False
        chk_night.Checked = False
        chk_eveng.Checked = False
        gp_cancel_appmt.Height = 190
        BTN_REOPEN.Top = 158
        btn_appmt_cancelation.Top = 158
        btn_exit_cancelation.Top = 158
        lbl_messg.Visible = False
        txt_mssg.Visible = False
        lbl_senderid.Visible = False
        lbl_senderpwd.Visible = False
        txt_senderid.Visible = False
        txt_senderpwd.Visible = False
        lbl_note.Visible = False
        rb_false.Checked = True
        cmb_doctor2.Text = cmb_doctor1.Text
    End Sub

    ''' <summary>
    ''' Closes the panel without changing anything. It clears the date and message and restores the
    ''' same controls and reloads as close_panel does.
    ''' </summary>
    Private Sub btn_exit_cancelation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit_cancelation.Click
        txt_cancel_appmt.Text = ""
        txt_mssg.Text = ""
        gp_cancel_appmt.Visible = False
        gp_buttons.Enabled = True
        dgv_appmt.Enabled = True
        dgv_date.Enabled = True
        filldate()
        fill_appmt()
    End Sub

End Class
