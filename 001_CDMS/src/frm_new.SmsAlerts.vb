Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after focus has left the box. Empty or four-character text passes, and text shorter
    ''' than ten characters is rejected, cleared and refocused. Ten characters are parsed as
    ''' ddMMyyyy from positions 1-2, 4-5 and 7-10, and a day that does not exist is caught and
    ''' cleared. Text longer than ten characters is not checked.
    ''' </summary>
    Private Sub txt_followup_Validated(sender As Object, e As System.EventArgs) Handles txt_followup.Validated
        Try
            If txt_followup.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_followup.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_followup.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_followup.Focus()
                txt_followup.Text = ""
                Exit Sub
            ElseIf Len(txt_followup.Text) = 10 Then
                If Not IsDate(DateTime.ParseExact(Mid(txt_followup.Text, 1, 2) + Mid(txt_followup.Text, 4, 2) + Mid(txt_followup.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_followup.Text = ""
            txt_followup.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Closes the birthday panel and the new-appointment panel and re-enables the appointment
    ''' controls. cmb_doctor5 is re-enabled only for Staff users.
    ''' </summary>
    Private Sub btn_cancel_sms_Click(sender As Object, e As System.EventArgs) Handles btn_cancel_sms.Click
        gp_bday.Visible = False
        dgv_today.Enabled = True
        btn_todays_new_appmt.Enabled = True
        If drworkas = "Staff" Then
            cmb_doctor5.Enabled = True
        End If
        btn_reload.Enabled = True
        cmb_shift.Enabled = True
        btn_alert.Enabled = True
        gp_todays_new_appmt.Visible = False
    End Sub

    ''' <summary>
    ''' Sends one birthday greeting to every number in dgv_bday in a single request. It is guarded
    ''' by an Sms row with sms_id 'BD' and today's stored date. That row is written only after the
    ''' request returns without an exception, so a failed send can be tried again while a successful
    ''' one blocks a second send that day.
    ''' </summary>
    Private Sub btn_imm_Click(sender As Object, e As System.EventArgs) Handles btn_imm.Click
        Dim phone As String = ""
        Dim ds As New DataSet
        Dim url As String
        Dim sqry As String
        Dim strupdate As String
        Dim responseStream As Stream
        Dim webReq As WebRequest
        Dim receiveStream As StreamReader
        sqry = ""
        sqry = "select * from sms where sms_id='BD' and sms_date='" & Insert_Date(global_date) & "'"
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            MessageBox.Show("SMS Already Send")
            Exit Sub
        End If
        ' Numbers are joined with a trailing comma, such as "111,222,", and the last character is
        ' then dropped to give "111,222".
        For i As Integer = 0 To dgv_bday.Rows.Count - 1
            If Trim(dgv_bday.Rows(i).Cells(1).Value) <> "" Then
                phone = phone + dgv_bday.Rows(i).Cells(1).Value + ","
            End If
        Next
        Dim to_numbers As String = ""
        ' With no numbers the list stays empty, and the request is still made with an empty
        ' recipient.
        If Len(phone) > 1 Then
            to_numbers = Microsoft.VisualBasic.Left(phone, Len(phone) - 1)
        End If
        ' The whole recipient list is escaped, so its commas travel as %2C; the account values are
        ' escaped the same way.
        url = "http://cp.indiasms.com/pushsms.php?username=" + Uri.EscapeDataString(sms_uname) + "&api_password=" + Uri.EscapeDataString(sms_pwd) + "&sender=" + Uri.EscapeDataString(sms_uid) + "&to=" + Uri.EscapeDataString(to_numbers) + "&message=Many Many Happy Returns of the day &priority=4"
        Try
            webReq = WebRequest.Create(url)
            ' GetResponse is what sends the request. The reader is closed without reading the
            ' reply, so only an exception counts as a failure.
            responseStream = webReq.GetResponse.GetResponseStream()
            receiveStream = New StreamReader(responseStream)
            receiveStream.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        strupdate = ""
        strupdate = "insert into Sms(sms_id,sms_date)values('BD','" & Insert_Date(global_date) & "')"
        IUD(strupdate)
        gp_bday.Visible = False
        dgv_today.Enabled = True
        btn_todays_new_appmt.Enabled = True
        If drworkas = "Staff" Then
            cmb_doctor5.Enabled = True
        End If
        btn_reload.Enabled = True
        cmb_shift.Enabled = True
        btn_alert.Enabled = True
        gp_todays_new_appmt.Visible = False
    End Sub

    Private Sub txt_cal_date_Validated(sender As Object, e As System.EventArgs) Handles txt_cal_date.Validated
        Try
            If txt_cal_date.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_cal_date.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_cal_date.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_cal_date.Focus()
                txt_cal_date.Text = ""
                Exit Sub
            ElseIf Len(txt_cal_date.Text) = 10 Then
                If Not IsDate(DateTime.ParseExact(Mid(txt_cal_date.Text, 1, 2) + Mid(txt_cal_date.Text, 4, 2) + Mid(txt_cal_date.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_cal_date.Text = ""
            txt_cal_date.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Time is expected as HH:MM in five characters. One character is cleared as if empty, and two
    ''' to four are rejected with e.Cancel so focus stays. Five are checked by range: "24:00"
    ''' passes, while "24:01", "25:00" and "23:60" are rejected. More than five characters is not
    ''' checked.
    ''' </summary>
    Private Sub txt_cal_time_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_cal_time.Validating
        If Len(Trim(txt_cal_time.Text)) = 1 Then
            txt_cal_time.Text = ""
        ElseIf Len(Trim(txt_cal_time.Text)) < 5 And Trim(txt_cal_time.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_cal_time.Focus()

            e.Cancel = True
        ElseIf Len(txt_cal_time.Text) = 5 And Trim(txt_cal_time.Text) <> "" Then
            If Trim(txt_cal_time.Text) = "" Or CInt(Mid(txt_cal_time.Text, 1, 2)) > 24 Or CInt(Mid(txt_cal_time.Text, 4, 2)) > 59 _
           Or (CInt(Mid(txt_cal_time.Text, 1, 2)) = 24 And CInt(Mid(txt_cal_time.Text, 4, 2)) > 0) Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_cal_time.Focus()

                e.Cancel = True
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the send button off when a 'BD' row already exists for the chosen date. It then lists
    ''' every registration whose reg_dob ends in the same four characters as the stored form of that
    ''' date.
    ''' </summary>
    Private Sub cmb_bday_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb_bday.SelectedIndexChanged
        Dim sqry As String = ""
        Dim ds As New DataSet
        sqry = "select * from sms where sms_date='" & Replace(Insert_Date(cmb_bday.Text), "'", "''") & "' and sms_id='BD'"
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            btn_bday_send.Enabled = False
        Else
            btn_bday_send.Enabled = True
        End If

        ds.Clear()
        ' Right here runs in the database on the stored reg_dob text, so both sides must use the
        ' same stored date format for their last four characters to line up.
        sqry = "select * from registration where Right(reg_dob,4)='" + Replace(Microsoft.VisualBasic.Right(Insert_Date(cmb_bday.Text), 4), "'", "''") + "'"
        ds = Getdata(sqry)
        dgv_bday.Rows.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                dgv_bday.Rows.Add()
                ' Name, contact and email are upper-cased; cell 3 holds reg_srno and cell 4 the
                ' date of birth in display form.
                dgv_bday.Rows(i).Cells(0).Value = UCase(Trim((ds.Tables(0).Rows(i)("reg_name").ToString + "")))
                dgv_bday.Rows(i).Cells(1).Value = UCase(Trim((ds.Tables(0).Rows(i)("reg_contactno").ToString + "")))
                dgv_bday.Rows(i).Cells(2).Value = UCase(Trim((ds.Tables(0).Rows(i)("reg_emailid").ToString + "")))
                dgv_bday.Rows(i).Cells(3).Value = UCase(Trim((ds.Tables(0).Rows(i)("reg_srno").ToString + "")))
                dgv_bday.Rows(i).Cells(4).Value = Select_Date((ds.Tables(0).Rows(i)("reg_dob").ToString + ""))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the birthday panel in its list mode: fill_bday fills it, and the send and cancel
    ''' buttons show. The buttons and fields for the panel's other modes are hidden. dgv_today stays
    ''' disabled until a cancel handler re-enables it.
    ''' </summary>
    Private Sub btn_alert_Click(sender As Object, e As System.EventArgs) Handles btn_alert.Click
        fill_bday()
        gp_bday.Height = 443
        gp_bday.Visible = True
        dgv_today.Enabled = False
        gp_todays_new_appmt.Visible = False
        btn_bday_send.Visible = True
        btn_cancel_sms.Visible = True
        btn_yes.Visible = False
        btn_no.Visible = False
        btn_imm.Visible = False
        btn_later.Visible = False
        btn_imm_back.Visible = False
        lbl_cal_date.Visible = False
        lbl_cal_time.Visible = False
        txt_cal_date.Visible = False
        txt_cal_time.Visible = False
        btn_cal_back.Visible = False
        btn_cal_ok.Visible = False
        btn_cal_cancel.Visible = False
    End Sub

    ''' <summary>
    ''' Performs the same restore as btn_cancel_sms_Click.
    ''' </summary>
    Private Sub btn_cal_cancel_Click(sender As Object, e As System.EventArgs) Handles btn_cal_cancel.Click
        gp_bday.Visible = False
        dgv_today.Enabled = True
        btn_todays_new_appmt.Enabled = True
        If drworkas = "Staff" Then
            cmb_doctor5.Enabled = True
        End If
        btn_reload.Enabled = True
        cmb_shift.Enabled = True
        btn_alert.Enabled = True
        gp_todays_new_appmt.Visible = False
    End Sub

    ''' <summary>
    ''' Looks up the Login row whose doctor_name equals the combo text. It copies that doctor's four
    ''' shift start and end times into the time boxes through select_time. Only the first matching
    ''' row is used, and with no match the boxes keep their previous values.
    ''' </summary>
    Private Sub cmb_doctor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmb_doctor.Validating
        Dim myCommandOrd As New SqlCommand
        Dim daOrd As New SqlDataAdapter
        Dim dsOrd As New DataSet
        Dim ssql As String
        dsOrd.Clear()
        ssql = "select * from Login where doctor_name='" & Replace(cmb_doctor.Text, "'", "''") & "' "
        dsOrd = New DataSet
        dsOrd = Getdata(ssql)

        If dsOrd.Tables(0).Rows.Count > 0 Then

            txt_fromtime.Text = select_time((dsOrd.Tables(0).Rows(0)("shift1_from").ToString + ""))
            txt_totime.Text = select_time((dsOrd.Tables(0).Rows(0)("shift1_to").ToString + ""))
            txt_fromnoon.Text = select_time((dsOrd.Tables(0).Rows(0)("shift2_from").ToString + ""))
            txt_tonoon.Text = select_time((dsOrd.Tables(0).Rows(0)("shift2_to").ToString + ""))
            txt_fromeve.Text = select_time((dsOrd.Tables(0).Rows(0)("shift3_from").ToString + ""))
            txt_toeve.Text = select_time((dsOrd.Tables(0).Rows(0)("shift3_to").ToString + ""))
            txt_fromnight.Text = select_time((dsOrd.Tables(0).Rows(0)("shift4_from").ToString + ""))
            txt_tonight.Text = select_time((dsOrd.Tables(0).Rows(0)("shift4_to").ToString + ""))

        End If

    End Sub

    ''' <summary>
    ''' Opens Form1 modally for the current patient, passing the registration and doctor numbers
    ''' through tmpp_regno and tmpp_drno. Afterwards it clears the form and reloads the latest
    ''' visit. Nothing happens when txt_regno is 0 or not numeric.
    ''' </summary>
    Private Sub prof_img_DoubleClick(sender As Object, e As System.EventArgs) Handles prof_img.DoubleClick
        ' Only the value "F" continues; any other value shows the no-device message.
        If Video_Device = "F" Then
            Dim sqry As String
            If Val(txt_regno.Text) > 0 Then

                tmpp_regno = Val(txt_regno.Text)
                tmpp_drno = Val(drsrno)
                Form1.ShowDialog()
                srno_new = Convert.ToInt32(txt_regno.Text)
                clearcontrol()
                sqry = "select top 1 * from Registration_d where reg_no=" & srno_new & " order by dsrno desc "
                ds = New DataSet
                ds = Getdata(sqry)
                If ds.Tables(0).Rows.Count > 0 Then
                    ' ds here is the form-level DataSet. If the patient has no visit rows,
                    ' current_srno keeps the value it held after clearcontrol. show_data runs only
                    ' when that value is positive.
                    current_srno = Val(ds.Tables(0).Rows(0)("dsrno") & "")
                End If
                If current_srno > 0 Then
                    show_data()

                End If

            End If
        Else
            MessageBox.Show("No Capture Device Found")
        End If
    End Sub

    Private Sub btn_appmt_alert_Click(sender As Object, e As System.EventArgs) Handles btn_appmt_alert.Click
        gp_app_alert.Visible = True
    End Sub

    Private Sub btn_can_app_Click(sender As Object, e As System.EventArgs) Handles btn_can_app.Click
        gp_app_alert.Visible = False
    End Sub

    ''' <summary>
    ''' Enter becomes Tab so focus leaves and the Validated check runs.
    ''' </summary>
    Private Sub txt_app_alert_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_app_alert.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' After the usual date-format check, a complete ten-character date earlier than global_date is
    ''' refused. The comparison uses string ordering on the two Insert_Date strings. A date cleared
    ''' by the Catch has length 0 and skips this check.
    ''' </summary>
    Private Sub txt_app_alert_Validated(sender As Object, e As System.EventArgs) Handles txt_app_alert.Validated
        Try
            If txt_app_alert.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_app_alert.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_app_alert.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_app_alert.Focus()
                txt_app_alert.Text = ""
                Exit Sub
            ElseIf Len(txt_app_alert.Text) = 10 Then
                If Not IsDate(DateTime.ParseExact(Mid(txt_app_alert.Text, 1, 2) + Mid(txt_app_alert.Text, 4, 2) + Mid(txt_app_alert.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_app_alert.Text = ""
            txt_app_alert.Focus()
        End Try
        If Len(txt_app_alert.Text) = 10 Then
            If Insert_Date(txt_app_alert.Text) < Insert_Date(global_date) Then
                MessageBox.Show("Appointment of this Date is Closed")
                txt_app_alert.Text = ""
                txt_app_alert.Select()
                Exit Sub
            Else

            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Sends a reminder to each appointment's contact for the date in txt_app_alert, one request
    ''' per appointment. It then records an Sms row with sms_id 'AP' for that date, and that row
    ''' blocks a second send. Cancelled appointments (status 'C') are skipped, while a NULL status
    ''' counts as active.
    ''' </summary>
    Private Sub btn_ok_app_Click(sender As Object, e As System.EventArgs) Handles btn_ok_app.Click
        Dim ds As New DataSet
        Dim Responsestream As System.IO.Stream
        Dim webReq As System.Net.WebRequest
        Dim ReceiveStream As System.IO.StreamReader

        Try
            Dim date_find As String
            date_find = Replace(Insert_Date(txt_app_alert.Text), "'", "''")
            Dim url, phone, strqry As String
            ' sqry is not declared in this method, so this is a form-level field.
            sqry = "select * from sms where sms_id='AP' and sms_date='" + date_find + "'"
            ds = Getdata(sqry)
            If ds.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("SMS Already Send")
                Exit Sub
            End If
            Dim i As Integer
            strqry = "Select * from Appointment where appmt_date='" & date_find & "' and (appmt_status <>'C' or appmt_status is NULL) order by appmt_time"

            ds = New DataSet
            ds = Getdata(strqry)
            ' With no appointments the loop is skipped, but the 'AP' row is still written.
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count() - 1

                    If Trim(ds.Tables(0).Rows(i)("appmt_contact").ToString + "") <> "" Then
                        phone = Trim(ds.Tables(0).Rows(i)("appmt_contact").ToString + "")
                        ' Only the patient name is escaped in the message; the date, the time and
                        ' the spaces around them are appended as they are.
                        url = "http://cp.indiasms.com/pushsms.php?username=" + Uri.EscapeDataString(sms_uname) + "&password=" + Uri.EscapeDataString(sms_pwd) + "&sender=" + Uri.EscapeDataString(sms_uid) + "&to=" + Uri.EscapeDataString(phone) + "&message=We are pleased to inform you that appointment of " + Uri.EscapeDataString(Trim(ds.Tables(0).Rows(i)("appmt_with").ToString + "")) + " are having at " & Select_Date((ds.Tables(0).Rows(i)("appmt_date").ToString + "")) & "   " & select_time((ds.Tables(0).Rows(i)("appmt_time").ToString + "")) & " &priority=4"
                        webReq = WebRequest.Create(url)
                        Responsestream = webReq.GetResponse.GetResponseStream()
                        ReceiveStream = New StreamReader(Responsestream)
                        ReceiveStream.Close()
                    End If
                Next
            End If
            ' The 'AP' row is written after the loop. Any exception inside the loop goes to the
            ' Catch first, so no row is written and a later click sends to every contact again.
            strqry = "insert into Sms(sms_id,sms_date)values('AP','" + date_find + "')"
            IUD(strqry)
            ds.Clear()
            ds.Dispose()
            gp_app_alert.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btn_folo_exit_Click(sender As Object, e As System.EventArgs) Handles btn_folo_exit.Click
        gp_folo_alert.Visible = False
    End Sub

    Private Sub btn_followup_alert_Click(sender As Object, e As System.EventArgs) Handles btn_followup_alert.Click
        gp_folo_alert.Visible = True
    End Sub

    Private Sub txt_folo_alert_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_folo_alert.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same checks as txt_app_alert_Validated: the format check, then refusal of dates
    ''' earlier than global_date.
    ''' </summary>
    Private Sub txt_folo_alert_Validated(sender As Object, e As System.EventArgs) Handles txt_folo_alert.Validated
        Try
            If txt_folo_alert.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_folo_alert.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_folo_alert.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_folo_alert.Focus()
                txt_folo_alert.Text = ""
                Exit Sub
            ElseIf Len(txt_folo_alert.Text) = 10 Then
                If Not IsDate(DateTime.ParseExact(Mid(txt_folo_alert.Text, 1, 2) + Mid(txt_folo_alert.Text, 4, 2) + Mid(txt_folo_alert.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_folo_alert.Text = ""
            txt_folo_alert.Focus()
        End Try
        If Len(txt_folo_alert.Text) = 10 Then
            If Insert_Date(txt_folo_alert.Text) < Insert_Date(global_date) Then
                MessageBox.Show("Appointment of this Date is Closed")
                txt_folo_alert.Text = ""
                txt_folo_alert.Select()
                Exit Sub
            Else

            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Sends a follow-up reminder for every visit whose follow_up equals the chosen date, one
    ''' request per non-empty contact number, then records an 'NF' row for that date. A patient with
    ''' several visits sharing that follow_up date gets one message per visit. As with the
    ''' appointment alert, a failure during sending skips the 'NF' row.
    ''' </summary>
    Private Sub btn_folo_alert_Click(sender As Object, e As System.EventArgs) Handles btn_folo_alert.Click
        Dim ds As New DataSet
        Dim Responsestream As System.IO.Stream
        Dim webReq As System.Net.WebRequest
        Dim ReceiveStream As System.IO.StreamReader

        Try
            Dim date_find As String
            date_find = Replace(Insert_Date(txt_folo_alert.Text), "'", "''")
            Dim url, phone, strqry As String
            sqry = "select * from sms where sms_id='NF' and sms_date='" + date_find + "'"
            ds = Getdata(sqry)
            If ds.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("SMS Already Send")
                Exit Sub
            End If
            Dim i As Integer
            ' The join pairs each visit row with its registration row on reg_no, and that row
            ' supplies reg_contactno.
            strqry = "Select Registration_d.*,registration.* from registration_d,registration where registration_d.follow_up='" & date_find & "' and registration_d.reg_no=registration.reg_no"

            ds = New DataSet
            ds = Getdata(strqry)
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count() - 1

                    If Trim(ds.Tables(0).Rows(i)("reg_contactno").ToString + "") <> "" Then
                        phone = Trim(ds.Tables(0).Rows(i)("reg_contactno").ToString + "")
                        url = "http://cp.indiasms.com/pushsms.php?username=" + Uri.EscapeDataString(sms_uname) + "&password=" + Uri.EscapeDataString(sms_pwd) + "&sender=" + Uri.EscapeDataString(sms_uid) + "&to=" + Uri.EscapeDataString(phone) + "&message=We are pleased to inform you that as per your health record your re-examine date is  " & Select_Date((ds.Tables(0).Rows(i)("follow_up").ToString + "")) & " .So you may plan your checkup accordingly.&priority=4"
                        webReq = WebRequest.Create(url)
                        Responsestream = webReq.GetResponse.GetResponseStream()
                        ReceiveStream = New StreamReader(Responsestream)
                        ReceiveStream.Close()
                    End If
                Next
            End If
            strqry = "insert into Sms(sms_id,sms_date)values('NF','" + date_find + "')"
            IUD(strqry)
            ds.Clear()
            ds.Dispose()
            gp_folo_alert.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any validated edit of the remark sets the form-level msave flag to 1.
    ''' </summary>
    Private Sub txt_remark_Validated(sender As Object, e As System.EventArgs) Handles txt_remark.Validated
        msave = 1
    End Sub

    ''' <summary>
    ''' When the follow-up option is checked, hides the prescription and patient groups and moves
    ''' GroupBox15 and GroupBox14 up to GroupBox16's top. Nothing here restores the layout when it
    ''' is unchecked.
    ''' </summary>
    Private Sub rdb_FUP_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdb_FUP.CheckedChanged
        If rdb_FUP.Checked = True Then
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

End Class
