Imports System.Data.SqlClient
Imports Scripting
Imports System.Net.Mail
Imports System.Net
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an Excel report of coded investigations (code_m rows with code_id 'T') from
    ''' Registration, Registration_d, Registration_gt, code_m and login, grouped by the checking
    ''' doctor. It writes either a summary of row counts per code or a detail list per record.
    ''' check_flag is set to True when the dates are too short or no rows match.
    ''' </summary>
    Sub Report_Diagnosis()
        Dim miwr_xlRowCtr, CurCol, ColCnt, ClickCount As Integer
        Dim str_query As String
        Dim ds_code, ds_registration, dataset As New DataSet

        ' Either date shorter than 10 characters stops the report here with a message. Nothing is
        ' queried or written.
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("Invalid Date")
            check_flag = True
        Else

            ' wherecls starts as " 1=1 " so each optional filter can be appended with "and"
            ' without checking whether it is the first condition.
            Dim wherecls As String = " 1=1 "
            Dim sortcls, strdoctorname, fromdate, todate, strdoctorcodeno, strdoctorcodename As String
            Dim intRow, intcol, patientcount, recordcnt, GrandTotOpen As Integer
            Dim i As Integer
            Dim Dr_cd, Dr_nm, spro_con As String
            sortcls = ""
            strdoctorname = ""
            fromdate = ""
            todate = ""
            strdoctorcodename = ""
            intRow = 0
            intcol = 0
            patientcount = 0
            GrandTotOpen = 0
            ' When any doctor text is present, the filter uses the combo's SelectedValue as the
            ' check_by key, not the displayed name.
            If Trim(cmb_doctor4.Text) <> "" Then wherecls = wherecls & "and registration_d.check_by=" & cmb_doctor4.SelectedValue & " "
            ' The date range applies only when both entries are exactly 10 characters. Both bounds
            ' are inclusive on gt.pg_examdate.
            If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then wherecls = wherecls & "and gt.pg_examdate >='" & Replace(Insert_Date(txt_rptfrom.Text), "'", "''") & "' and gt.pg_examdate <='" & Replace(Insert_Date(txt_rpto.Text), "'", "''") & "'"
            ' Item 0 of cmb_rp_diag adds no filter. Only an index above 0 limits the rows to that
            ' code_srno.
            If Trim(cmb_rp_diag.SelectedIndex) > 0 Then wherecls = wherecls + " and c.code_srno =" & Trim(cmb_rp_diag.SelectedValue) & ""
            If Trim(cmb_rp_dc.Text) <> "" Then wherecls = wherecls + " and gt.pg_regdc='" & Replace(Trim(cmb_rp_dc.Text), "'", "''") & "'"

            ' The loops below find group boundaries by comparing consecutive rows, so the order
            ' must put check_by first. With rdb_test, rows are then ordered by code name. With
            ' rdb_date, they are ordered by reg_no and exam date within each doctor.
            If chk_detail.Checked Then
                If rdb_test.Checked Then
                    sortcls = "registration_d.check_by,c.code_name,gt.reg_no"
                ElseIf rdb_date.Checked = True Then
                    sortcls = "registration_d.check_by,gt.reg_no,gt.pg_examdate"
                End If
            End If

            ' This sort replaces any detail sort. When both boxes are ticked, the summary loop
            ' runs to the last row and jumps to exit_loop, so only the summary is written.
            If chk_summary.Checked = True Then
                sortcls = "registration_d.check_by,c.code_name"
            End If
            ' Registration_d is joined to the investigation rows through dsrno = pg_checkby. The
            ' doctor's name comes from login through check_by.
            str_query = "select reg.*,registration_d.*,gt.pg_examdate,gt.pg_checkby,gt.pg_regdc,c.code_name,c.code_srno,login.doctor_name from Registration as reg,Registration_d,Registration_gt as gt,code_m as c,login where registration_d.dsrno=gt.pg_checkby and registration_d.check_by=login.login_srno and " & wherecls & " and gt.reg_no = reg.reg_no and gt.pg_code = c.code_srno and c.code_id ='T' order by " & sortcls

            dataset = New DataSet
            dataset = Getdata(str_query)
            heading = "Periodical Ivestigation"

            If dataset.Tables(0).Rows.Count <= 0 Then
                MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
                check_flag = True
                Exit Sub
            Else
                ' Picks the first unused name: Details.xls, then Details1.xls, Details2.xls and so
                ' on. For example, if Details.xls and Details1.xls exist, the report goes to
                ' Details2.xls.
                tmp_ReportPath = "C:\Reports\Details.xls"
                Dim FSOLog As Scripting.FileSystemObject
                FSOLog = New Scripting.FileSystemObject
                Dim no_of_files As Integer
                no_of_files = 0
                Do Until FSOLog.FileExists(tmp_ReportPath) = False
                    no_of_files = no_of_files + 1
                    tmp_ReportPath = "C:\Reports\Details" & no_of_files & ".xls"
                Loop

                ' Opening file number 12 for output and closing it creates an empty file at the
                ' chosen path, which Excel then opens as the workbook.
                FileSystem.FileOpen(12, tmp_ReportPath, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
                FileSystem.FileClose()

                wb = App_Excel.Workbooks.Open(tmp_ReportPath)
                wb.Worksheets(1).Activate()
                ws = wb.ActiveSheet

                ' Every write below first advances CurrentRow_No, starting from whatever value
                ' remains after the headings are written.
                CurrentRow_No = 1
                Write_Headings_Diagnosis()
                Dim ptno, Codename, doctorname, registration_no As String
                Dim patientcnt, reg_dept, i3 As Integer
                If chk_summary.Checked = True Then
                    ' For each doctor, a bold merged A:B row holds the doctor's name, then one row
                    ' per code holds the code name in A and a running count in B. Column B is
                    ' overwritten on every matching record, so three records with the same doctor
                    ' and code leave 3.
                    Do While i3 < dataset.Tables(0).Rows.Count
                        patientcnt = 0
                        doctorname = Trim(dataset.Tables(0).Rows(i3).Item("check_by").ToString & "")
                        CurrentRow_No = CurrentRow_No + 1
                        ws.Range("A" & CurrentRow_No & ":" & "B" & CurrentRow_No).MergeCells = True
                        ws.Range("A" & CurrentRow_No).Font.Bold = True
                        ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("doctor_name") & "")
                        Do While doctorname = Trim(dataset.Tables(0).Rows(i3).Item("check_by").ToString & "")
                            ' registration_no holds code_srno here, so each inner group is one
                            ' code under one doctor.
                            registration_no = Trim(dataset.Tables(0).Rows(i3).Item("code_srno") & "")
                            CurrentRow_No = CurrentRow_No + 1
                            patientcnt = 0
                            Do While registration_no = Trim(dataset.Tables(0).Rows(i3).Item("code_srno") & "") And doctorname = Trim(dataset.Tables(0).Rows(i3).Item("check_by").ToString & "")
                                patientcnt = patientcnt + 1
                                ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("code_name") & "")
                                ws.Range("B" & CurrentRow_No).FormulaR1C1 = patientcnt
                                i3 = i3 + 1
                                ' On the last row the jump to exit_loop leaves all three loops at
                                ' once, so no comparison reads past the end of the table.
                                If i3 = dataset.Tables(0).Rows.Count Then GoTo exit_loop
                            Loop
                        Loop


                        If i3 = dataset.Tables(0).Rows.Count Then Exit Do

                    Loop
                End If

                ' For each doctor, a bold merged A:F row holds the doctor's name. With rdb_test, a
                ' bold "Diagnosis :" row heads each code group. Each record row then holds the
                ' exam date, registration number, name, address and contact.
                If chk_detail.Checked Then
                    Dim examdate As DateTime
                    Dim reg_name, str_query1, reg_add, reg_contact, Code_Test As String
                    Do While i3 < dataset.Tables(0).Rows.Count
                        doctorname = Trim(dataset.Tables(0).Rows(i3).Item("check_by").ToString & "")
                        CurrentRow_No = CurrentRow_No + 1
                        ws.Range("A" & CurrentRow_No & ":" & "F" & CurrentRow_No).MergeCells = True
                        ws.Range("A" & CurrentRow_No).Font.Bold = True
                        ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("doctor_name") & "")
                        Do While doctorname = Trim(dataset.Tables(0).Rows(i3).Item("check_by").ToString & "")
                            registration_no = Trim(dataset.Tables(0).Rows(i3).Item("code_srno") & "")
                            CurrentRow_No = CurrentRow_No + 1
                            If chk_detail.Checked Then
                                If rdb_test.Checked Then
                                    ws.Range("A" & CurrentRow_No & ":" & "F" & CurrentRow_No).MergeCells = True
                                    ws.Range("A" & CurrentRow_No).Font.Bold = True
                                    ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Diagnosis :" & Trim(dataset.Tables(0).Rows(i3).Item("code_name") & "")
                                ElseIf rdb_date.Checked = True Then
                                    ' Steps back the row advanced above, so date-ordered output
                                    ' has no blank line where a diagnosis heading would otherwise
                                    ' go.
                                    CurrentRow_No = CurrentRow_No - 1
                                End If
                            End If
                            patientcnt = 0
                            Do While registration_no = Trim(dataset.Tables(0).Rows(i3).Item("code_srno") & "") And doctorname = Trim(dataset.Tables(0).Rows(i3).Item("check_by").ToString & "")
                                If chk_detail.Checked Then
                                    If rdb_test.Checked Then
                                        CurrentRow_No = CurrentRow_No + 1
                                        ' Text format keeps the formatted date string as written
                                        ' instead of letting Excel convert it.
                                        ws.Range("A" & CurrentRow_No).NumberFormat = "@"
                                        ws.Range("A" & CurrentRow_No).FormulaR1C1 = Select_Date(Trim(dataset.Tables(0).Rows(i3).Item("pg_examdate") & ""))
                                        ' The leading apostrophe makes Excel store the value as
                                        ' text, so a numeric-looking number keeps its exact
                                        ' characters.
                                        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "'" & Trim(dataset.Tables(0).Rows(i3).Item("reg.reg_no") & "")
                                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("reg_name") & "")
                                        ws.Range("D" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("reg_address") & "")
                                        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "'" & Trim(dataset.Tables(0).Rows(i3).Item("reg_contactno") & "")
                                    ElseIf rdb_date.Checked = True Then
                                        CurrentRow_No = CurrentRow_No + 1
                                        ws.Range("A" & CurrentRow_No).NumberFormat = "@"
                                        ws.Range("A" & CurrentRow_No).FormulaR1C1 = Select_Date(Trim(dataset.Tables(0).Rows(i3).Item("pg_examdate") & ""))
                                        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "'" & Trim(dataset.Tables(0).Rows(i3).Item("reg.reg_no") & "")
                                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("reg_name") & "")
                                        ws.Range("D" & CurrentRow_No).FormulaR1C1 = Trim(dataset.Tables(0).Rows(i3).Item("reg_address") & "")
                                        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "'" & Trim(dataset.Tables(0).Rows(i3).Item("reg_contactno") & "")
                                        ' In date order there is no per-code heading row, so the
                                        ' code name goes in column F of each record instead.
                                        ws.Range("F" & CurrentRow_No).FormulaR1C1 = "'" & Trim(dataset.Tables(0).Rows(i3).Item("code_name") & "")
                                    End If
                                End If
                                i3 = i3 + 1
                                If i3 = dataset.Tables(0).Rows.Count Then GoTo exit_loop
                            Loop
                        Loop
                        If i3 = dataset.Tables(0).Rows.Count Then Exit Do
                    Loop
                End If
' Reached both after the loops finish and by the jumps from inside them.
exit_loop:

                App_Excel.ActiveWindow.Zoom = 100
                App_Excel.ActiveWindow.DisplayZeros = False 'For not getting '0'
                ws.PageSetup.Zoom = 85
                ' Wrapping covers only columns A to E of the first 1000 rows.
                ws.Range("A1:E1000").WrapText = True
                Page_SetUp_Diagnosis()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the 'C' status on the chosen doctor's appointments for the entered date and selected
    ''' shifts. When rb_true is chosen, it then emails the patients on that date.
    ''' </summary>
    Private Sub BTN_REOPEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_REOPEN.Click
        If Trim(cmb_doctor2.Text) = "" Then
            MessageBox.Show("Please select doctor name")
            Exit Sub
        End If

        ' A date shorter than 10 characters updates nothing, but control still reaches exit_loop,
        ' which closes the panel and refills the lists.
        If Len(Trim(txt_cancel_appmt.Text)) < 10 Then
        Else

            Dim ds As DataSet
            Dim i As Integer
            Dim appmt_dt As String
            Dim count As Integer
            Dim str_fromdate As String
            Dim srno_count As Integer
            Dim message As String
            Dim to_email As String
            message = ""
            to_email = ""

            Dim where_cls1 As String
            Dim str_query As String
            str_query = ""
            Dim wherecls, appmt_status As String
            ' Each unticked shift box excludes its shift code. For example, ticking only chk_m
            ' excludes E, N and A. chl_all resets the filter to every shift.
            wherecls = " 1=1 "
            If chk_m.Checked = False Then wherecls = wherecls & " and appmt_shift<>'M'"
            If chk_eveng.Checked = False Then wherecls = wherecls & " and appmt_shift<>'E'"
            If chk_night.Checked = False Then wherecls = wherecls & " and appmt_shift<>'N'"
            If chk_noon.Checked = False Then wherecls = wherecls & " and appmt_shift<>'A'"
            If chl_all.Checked = True Then wherecls = " 1=1 "
            srno_count = 0
            ds = New DataSet()
            str_fromdate = Replace(Insert_Date(txt_cancel_appmt.Text), "'", "''")
            ' wherecls begins with a space, so " and" joins it as "and 1=1 ...".
            str_query = "update Appointment set appmt_status='' where appmt_status='C' and appmt_date='" & str_fromdate & "'" & " and appmt_drname=" & cmb_doctor2.SelectedValue & " and" & wherecls
            IUD(str_query)
            count = 0
            If rb_true.Checked = True Then
                ' This selects every appointment with an empty status on that date, including any
                ' that were not cancelled before.
                str_query = "select appmt_email from Appointment where appmt_date='" & str_fromdate & "' and appmt_status='' and appmt_drname=" & cmb_doctor2.SelectedValue & " and" & wherecls
                ds = New DataSet
                ds = Getdata(str_query)
                If ds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        ' Blank addresses are skipped. Each other address is followed by a comma,
                        ' giving for example "a@x,b@y,".
                        If Trim(ds.Tables(0).Rows(i).Item("appmt_email").ToString) = "" Then
                            Continue For
                        End If
                        count = count + 1
                        to_email = to_email & Trim(ds.Tables(0).Rows(i).Item("appmt_email").ToString & "")
                        to_email = to_email & ","
                    Next

                End If
                ' With no addresses, both the mail and the confirmation message are skipped.
                If count = 0 Then
                    GoTo exit_loop
                End If
                ' Length minus one makes Left drop the trailing comma. For example, "a@x,b@y," has
                ' length 8, and Left(…, 7) gives "a@x,b@y", which MailAddressCollection.Add takes
                ' as two recipients.
                srno_count = Len(to_email)
                srno_count = srno_count - 1

                SmtpServer.Credentials = New Net.NetworkCredential(txt_senderid.Text, txt_senderpwd.Text)
                SmtpServer.Host = txt_hostname.Text
                ' The port text is converted to an integer on assignment.
                If Trim(txt_portno.Text) <> "" Then SmtpServer.Port = txt_portno.Text
                ' A blank host or blank port replaces both with smtp.gmail.com on port 587, even
                ' if only one of them was missing.
                If SmtpServer.Host = "" Or Trim(txt_portno.Text) = "" Then
                    SmtpServer.Host = "smtp.gmail.com"
                    SmtpServer.Port = 587
                End If

                mail.To.Clear()
                mail.To.Add(Microsoft.VisualBasic.Left(to_email, srno_count))
                mail.From = New MailAddress(txt_senderid.Text)
                mail.Subject = Trim("Appointment Reopen")
                mail.IsBodyHtml = True

                ' SSL is always enabled, and txt_mssg is sent as an HTML body to every collected
                ' address in a single message.
                SmtpServer.EnableSsl = True
                mail.Body = txt_mssg.Text
                SmtpServer.Send(mail)
            End If

            MessageBox.Show("Reopen Cancelled Appointment")

        End If
' Every path past the doctor check ends here: it hides the panel, re-enables the grids and
' buttons, and runs filldate and fill_appmt.
exit_loop:
        gp_cancel_appmt.Visible = False
        gp_buttons.Enabled = True
        dgv_appmt.Enabled = True
        dgv_date.Enabled = True
        filldate()
        fill_appmt()

    End Sub

    Private Sub dgv_appmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_appmt.KeyDown
        ' Sending Up then Tab offsets the row move a DataGridView makes on Enter and steps to the
        ' next cell, so Enter moves across the row.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{up}")
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Reuses the cancellation panel in reopen mode. It shows BTN_REOPEN in place of the cancel
    ''' button, hides the mail fields, clears the date and message, and copies the doctor choice
    ''' into cmb_doctor.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        lbl_portno.Visible = False
        lbl_hostname.Visible = False
        txt_portno.Visible = False
        txt_hostname.Visible = False
        cmb_doctor.Text = cmb_doctor1.Text
        gp_cancel_appmt.Visible = True
        gp_buttons.Enabled = False
        gp_block.Visible = False
        gp_newappmt.Visible = False
        dgv_appmt.Enabled = False
        dgv_date.Enabled = False
        txt_cancel_appmt.Focus()
        btn_appmt_cancelation.Visible = False
        BTN_REOPEN.Visible = True
        txt_cancel_appmt.Text = ""
        txt_mssg.Text = ""
        LBL_CA.Text = "REOPEN APPOINTMENT"
        ' All shift boxes start unticked. Until one is ticked, BTN_REOPEN excludes all four shift
        ' codes and reopens nothing.
        chl_all.Checked = False
        chk_m.Checked = False
        chk_noon.Checked = False
        chk_night.Checked = False
        chk_eveng.Checked = False
        gp_cancel_appmt.Height = 190

        ' Puts the three buttons on one line near the bottom of the 190-high panel.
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
        ' rb_false is selected, so reopening sends no mail unless the user picks rb_true. The mail
        ' fields stay hidden either way.
        rb_false.Checked = True


    End Sub

    ''' <summary>
    ''' Each report-type handler acts only when its own button becomes checked. The handler for the
    ''' button being unchecked does nothing, so the newly checked one sets the layout alone.
    ''' </summary>
    Private Sub rb_diag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_diag.CheckedChanged
        If rb_diag.Checked = True Then
            Labelpatient.Visible = False
            GroupBox5.Visible = True
            GroupBox12.Visible = False
            GroupBox7.Visible = True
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
    ''' Prescription mode shows the patient name and number boxes at fixed positions above the
    ''' filter group boxes.
    ''' </summary>
    Private Sub rb_pres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_pres.CheckedChanged
        If rb_pres.Checked = True Then
            Labelpatient.Visible = True
            GroupBox5.Visible = False
            GroupBox16.Visible = False
            gp_priscription.Visible = True
            txt_pat_name.Visible = True
            txt_ptno.Visible = True

            lbl_intro.Visible = True
            cmb_doctor4.Visible = True
            lbl_ptshift.Visible = True
            lbl_pttype.Visible = True
            cmb_rp_shift.Visible = True
            cmb_rp_type.Visible = True
            GroupBox14.Top = 133
            GroupBox15.Top = 133
            Labelpatient.Top = 105
            txt_pat_name.Top = 102
            txt_ptno.Top = 102
            cmb_gc.Visible = False
            cmb_para.Visible = False
            lbl_gc.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' This mode hides the patient-type label and combo, leaving only the doctor and shift filters.
    ''' </summary>
    Private Sub rb_dpr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_dpr.CheckedChanged
        If rb_dpr.Checked = True Then
            Labelpatient.Visible = False
            GroupBox12.Visible = False
            GroupBox5.Visible = False
            txt_pat_name.Visible = False
            txt_ptno.Visible = False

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

        End If

    End Sub

    ''' <summary>
    ''' Same layout as the rb_dpr mode, except that the patient-type filter stays visible.
    ''' </summary>
    Private Sub rb_appmt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_appmt.CheckedChanged
        If rb_appmt.Checked = True Then
            Labelpatient.Visible = False
            GroupBox12.Visible = False
            GroupBox5.Visible = False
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
            GroupBox16.Visible = False
            gp_priscription.Visible = False

        End If

    End Sub

    Private Sub txt_ptno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ptno.Validating
        If Trim(txt_ptno.Text) = "" Then

            Exit Sub
        Else
            ' HelpCode holds the typed number only for the Show_reg_patient call and is cleared
            ' afterwards, so a later lookup sees no pending selection.
            HelpCode = Trim(txt_ptno.Text)
            Show_reg_patient()

            HelpCode = ""
        End If


    End Sub

End Class
