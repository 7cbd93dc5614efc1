Imports System.Diagnostics.FileVersionInfo
Imports System.Management
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO


Partial Public Class frm_new
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the fixed boxes TextBox1 to TextBox11 with one doctor each, in the order the query
    ''' returns them. Each box shows the number and name joined by " - ", so login_srno 7 with name
    ''' X gives "7 - X". Doctors after the eleventh get no box, and boxes beyond the row count keep
    ''' their old text.
    ''' </summary>
    Sub create_doctor_list()
        Dim sql As String = ""
        Dim ds As New DataSet

        Dim new_textbox As New TextBox

        Dim dr_left As Integer = 20
        Dim dr_top As Integer = 16



        ' UCase on the column makes the match on DOCTOR ignore case.
        sql = "select * from login where Ucase(work_as)='DOCTOR'"

        ds = Getdata(sql)
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To (ds.Tables(0).Rows.Count - 1)
                Select Case i
                    Case 0
                        TextBox1.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 1
                        TextBox2.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 2
                        TextBox3.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 3
                        TextBox4.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 4
                        TextBox5.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 5
                        TextBox6.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 6
                        TextBox7.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 7
                        TextBox8.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 8
                        TextBox9.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 9
                        TextBox10.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                    Case 10
                        TextBox11.Text = Val("" & ds.Tables(0).Rows(i).Item("login_srno").ToString & "") & " - " & Trim("" & ds.Tables(0).Rows(i).Item("doctor_name").ToString & "")
                End Select
            Next

        End If


    End Sub
    ''' <summary>
    ''' Repaints the doctor board. Each tick re-reads every doctor and colours the box at the same
    ''' position green when login_mode is Y in any case, and red otherwise.
    ''' </summary>
    Private Sub timer_dr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_dr.Tick

        ' Setting the interval inside the handler means every later tick comes 2000 ms, or two
        ' seconds, after the previous one, whatever the designer interval was.
        timer_dr.Interval = 2000

        Dim sql As String = ""
        Dim ds As New DataSet
        Dim login_mode As String = ""
        Dim i As Integer



        ' This is the same query as in create_doctor_list, with no ORDER BY. A box's colour
        ' matches its name only while the database returns the doctors in the same order both
        ' times.
        sql = "Select * from login where Ucase(work_as)='DOCTOR'"
        ds = Getdata(sql)
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To (ds.Tables(0).Rows.Count - 1)
                login_mode = ds.Tables(0).Rows(i).Item("login_mode").ToString


                Select Case i
                    Case 0
                        If UCase(login_mode) = "Y" Then
                            TextBox1.BackColor = Color.Green
                        Else
                            TextBox1.BackColor = Color.Red
                        End If
                    Case 1
                        If UCase(login_mode) = "Y" Then
                            TextBox2.BackColor = Color.Green
                        Else
                            TextBox2.BackColor = Color.Red
                        End If
                    Case 2
                        If UCase(login_mode) = "Y" Then
                            TextBox3.BackColor = Color.Green
                        Else
                            TextBox3.BackColor = Color.Red
                        End If

                    Case 3
                        If UCase(login_mode) = "Y" Then
                            TextBox4.BackColor = Color.Green
                        Else
                            TextBox4.BackColor = Color.Red
                        End If
                    Case 4
                        If UCase(login_mode) = "Y" Then
                            TextBox5.BackColor = Color.Green
                        Else
                            TextBox5.BackColor = Color.Red
                        End If
                    Case 5
                        If UCase(login_mode) = "Y" Then
                            TextBox6.BackColor = Color.Green
                        Else
                            TextBox6.BackColor = Color.Red
                        End If
                    Case 6
                        If UCase(login_mode) = "Y" Then
                            TextBox7.BackColor = Color.Green
                        Else
                            TextBox7.BackColor = Color.Red
                        End If

                    Case 7
                        If UCase(login_mode) = "Y" Then
                            TextBox8.BackColor = Color.Green
                        Else
                            TextBox8.BackColor = Color.Red
                        End If
                    Case 8
                        If UCase(login_mode) = "Y" Then
                            TextBox9.BackColor = Color.Green
                        Else
                            TextBox9.BackColor = Color.Red
                        End If
                    Case 9
                        If UCase(login_mode) = "Y" Then
                            TextBox10.BackColor = Color.Green
                        Else
                            TextBox10.BackColor = Color.Red
                        End If
                    Case 10
                        If UCase(login_mode) = "Y" Then
                            TextBox11.BackColor = Color.Green
                        Else
                            TextBox11.BackColor = Color.Red
                        End If



                End Select
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sets login_mode to Y for the doctor whose key is in drsrno, and the board timer shows that
    ''' doctor green on its next tick.
    ''' </summary>
    Private Sub btn_pt_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pt_next.Click

        Dim sql As String = ""
        sql = "update login set login_mode='Y' where login_srno= " & drsrno & ""

        IUD(sql)


    End Sub

    ''' <summary>
    ''' Filters keys by character code. Every key is blocked first, then backspace (8), space (32)
    ''' and codes 45 to 57 are let through; that range covers '-', '.', '/' and the digits. The
    ''' later lines block '.' (46) and the apostrophe (39). The parentheses (40, 41) lie outside 45
    ''' to 57 and are blocked either way. The box therefore takes digits, '-', '/', space and
    ''' backspace.
    ''' </summary>
    Private Sub txt_cost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_cost.KeyPress

        ' msave is set to 1 on every key press, including keys that are then blocked.
        msave = 1
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False

        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        ' Enter stays blocked as a character and is replaced by a Tab key press, so focus moves to
        ' the next control.
        If e.KeyChar = Chr(13) Then SendKeys.Send(vbTab)


    End Sub

    ''' <summary>
    ''' TPKG holds the cost last added into pending. Both lines read the old pending, so the balance
    ''' must be computed before pending changes, and TPKG must be updated last. For example, pending
    ''' 500, TPKG 200, cost 300 and receipt 100 give a balance of (500 - 200) + 300 - 100 = 500 and
    ''' a new pending of 600, and TPKG then becomes 300.
    ''' </summary>
    Private Sub txt_cost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_cost.Validating
        txt_bal.Text = (Val(txt_pending.Text) - TPKG) + Val(txt_cost.Text) - Val(txt_recpt.Text)
        txt_pending.Text = (Val(txt_pending.Text) - TPKG) + Val(txt_cost.Text)


        TPKG = Val(txt_cost.Text)

    End Sub

    ''' <summary>
    ''' Applies the same key filter as txt_cost_KeyPress: digits, '-', '/', space and backspace
    ''' pass, and Enter becomes Tab.
    ''' </summary>
    Private Sub txt_recpt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_recpt.KeyPress

        msave = 1
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False

        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(vbTab)

    End Sub

    ''' <summary>
    ''' Uses the same formula without changing pending. Once txt_cost_Validating has run, pending -
    ''' TPKG + cost equals pending. So pending 600, TPKG and cost 300, and receipt 150 give a
    ''' balance of 450.
    ''' </summary>
    Private Sub txt_recpt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_recpt.Validating
        txt_bal.Text = (Val(txt_pending.Text) - TPKG) + Val(txt_cost.Text) - Val(txt_recpt.Text)


    End Sub

    ''' <summary>
    ''' Sends the birthday SMS to each non-empty number in column 1 of dgv_bday by an HTTP GET, then
    ''' records the batch in the Sms table under id BD. It sends at once when the first five
    ''' characters of the first row's date match today's, and schedules otherwise.
    ''' </summary>
    Private Sub btn_bday_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_bday_send.Click


        Dim sql As String = ""
        Dim ds As New DataSet
        Dim SrReader As StreamReader
        Dim i As Integer
        Dim str_to As String = ""
        Dim taburl As String
        Dim todate As String = ""

        Dim istr As Stream
        Dim wreq As WebRequest

        Dim ii As Integer


        Dim istr1 As Stream
        Dim wreq1 As WebRequest

        Dim key As String
        Dim l As Integer




        ' Only row 0's date is compared, so the first listed birthday decides the branch for every
        ' row.
        If Strings.Left(dgv_bday.Rows(0).Cells(4).Value, 5) = Strings.Left(global_date, 5) Then
            ' A BD row for today's date means this batch was already sent, so nothing goes out
            ' again.
            sql = "select * from sms where sms_id='BD' and sms_date='" & Insert_Date(global_date) & "'"
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("SMS Already Send")
                Exit Sub
            End If
            For i = 0 To dgv_bday.Rows.Count - 1
                If Not Trim(dgv_bday.Rows(i).Cells(1).Value) = "" Then
                    str_to = dgv_bday.Rows(i).Cells(1).Value
                    ' The login values and the number go through Uri.EscapeDataString, and the
                    ' message text is appended as written.
                    taburl = "http://cp.indiasms.com/pushsms.php?username=" & Uri.EscapeDataString(sms_uname) & "&password=" & Uri.EscapeDataString(sms_pwd) & "&sender=" & Uri.EscapeDataString(sms_uid) & "&to=" & Uri.EscapeDataString(str_to) & "&message=Many Many Happy Returns of the day &priority=4"
                    Try
                        ' The response stream is opened and closed without being read, so only an
                        ' exception counts as a failed send. On an exception the message is shown
                        ' and the sub exits. No Sms row is written and the panel stays open, even
                        ' if earlier numbers were already sent.
                        wreq = System.Net.WebRequest.Create(taburl)
                        istr = wreq.GetResponse().GetResponseStream
                        SrReader = New StreamReader(istr)
                        SrReader.Close()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try

                End If
            Next


            ' Quotes in the date are doubled before it goes into the SQL literal.
            sql = "insert into Sms(sms_id,sms_date)values('BD','" & Replace(CStr(Insert_Date(global_date)), "'", "''") & "')"
            IUD(sql)
        Else
            ' In the scheduled branch, each number gets its own request carrying a send time.
            For l = 0 To dgv_bday.Rows.Count - 1
                If Not Trim(dgv_bday.Rows(l).Cells(1).Value) = "" Then
                    str_to = dgv_bday.Rows(l).Cells(1).Value
                    ' The target date is the first row's first five characters joined to the last
                    ' five characters of global_date. If those first five are empty, today's date
                    ' is used as it is.
                    todate = Strings.Left(dgv_bday.Rows(0).Cells(4).Value, 5)
                    If todate = "" Then
                        todate = global_date
                    Else
                        todate = todate & Strings.Right(global_date, 5)
                    End If
                    key = Insert_Date(todate)

                    ' A target that sorts before today, compared as strings, moves one year on.
                    ' The first four characters of key are read as a number, raised by one, and
                    ' joined again to the last four characters.
                    If key < Insert_Date(global_date) Then

                        ii = Strings.Left(key, 4)
                        ii = ii + 1
                        key = ii & Strings.Right(key, 4)
                        key = Insert_Date(key)
                    End If


                    ' shtime is the key, a dash and 10.
                    taburl = "http://cp.indiasms.com/pushsms.php?username=" & Uri.EscapeDataString(sms_uname) & "&password=" & Uri.EscapeDataString(sms_pwd) & "&sender=" & Uri.EscapeDataString(sms_uid) & "&to=" & Uri.EscapeDataString(str_to) & "&message=Many Many Happy Returns of the day &shtime=" & key & "-" & 10 & "&priority=4"
                    Try
                        wreq1 = System.Net.WebRequest.Create(taburl)
                        istr1 = wreq1.GetResponse().GetResponseStream
                        SrReader = New StreamReader(istr1)
                        SrReader.Close()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try
                End If

            Next

            ' The row is stored under key, the scheduled value from the last number processed, not
            ' under today's date. The check at the top finds it only when key equals
            ' Insert_Date(global_date).
            sql = "insert into Sms(sms_id,sms_date)values('BD','" & key & "')"
            IUD(sql)

        End If



        ' Hides the panel and re-enables the controls that fill_bday disabled. cmb_doctor5 comes
        ' back only when drworkas is "Staff".
        gp_bday.Visible = False

        dgv_today.Enabled = True
        btn_todays_new_appmt.Enabled = True
        If drworkas = "Staff" Then cmb_doctor5.Enabled = True
        btn_reload.Enabled = True
        cmb_shift.Enabled = True
        btn_alert.Enabled = True
        gp_todays_new_appmt.Visible = False


    End Sub

    ''' <summary>
    ''' Replaces the yes/no pair with the send and cancel buttons, on the same row at Top 404.
    ''' </summary>
    Private Sub btn_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_no.Click

        btn_yes.Visible = False
        btn_no.Visible = False

        btn_bday_send.Visible = True
        btn_cancel_sms.Visible = True
        btn_bday_send.Left = 193
        btn_cancel_sms.Left = 287

        btn_bday_send.Top = 404
        btn_cancel_sms.Top = 404

    End Sub

    ''' <summary>
    ''' Replaces yes/no with the immediate, later and back buttons on row 404.
    ''' </summary>
    Private Sub btn_yes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_yes.Click
        btn_imm.Visible = True
        btn_later.Visible = True
        btn_imm_back.Visible = True
        btn_imm.Left = 154
        btn_later.Left = 240
        btn_imm_back.Left = 326

        btn_imm.Top = 404
        btn_later.Top = 404
        btn_imm_back.Top = 404

        btn_yes.Visible = False
        btn_no.Visible = False

    End Sub

    ''' <summary>
    ''' Returns from the three-button row to the yes/no pair.
    ''' </summary>
    Private Sub btn_imm_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_imm_back.Click

        btn_yes.Visible = True
        btn_no.Visible = True
        btn_imm_back.Visible = False
        btn_imm.Visible = False
        btn_later.Visible = False
        btn_yes.Top = 404
        btn_no.Top = 404
        btn_yes.Left = 193
        btn_no.Left = 287


    End Sub

    ''' <summary>
    ''' Opens the schedule inputs. The panel grows from 443 to 483 so the date and time boxes fit at
    ''' Top 420 to 423, with the ok, cancel and back buttons at 444.
    ''' </summary>
    Private Sub btn_later_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_later.Click

        btn_imm.Visible = False
        btn_later.Visible = False
        btn_imm_back.Visible = False

        gp_bday.Height = 483

        lbl_cal_date.Visible = True
        lbl_cal_time.Visible = True
        txt_cal_date.Visible = True
        txt_cal_time.Visible = True
        lbl_cal_date.Left = 151
        lbl_cal_date.Top = 423
        txt_cal_date.Left = 188
        txt_cal_date.Top = 420
        lbl_cal_time.Left = 295
        lbl_cal_time.Top = 423
        txt_cal_time.Left = 336
        txt_cal_time.Top = 420

        btn_cal_ok.Visible = True
        btn_cal_cancel.Visible = True
        btn_cal_back.Visible = True
        btn_cal_cancel.Left = 190
        btn_cal_ok.Left = 262
        btn_cal_back.Left = 312

        btn_cal_cancel.Top = 444
        btn_cal_ok.Top = 444
        btn_cal_back.Top = 444

    End Sub

    ''' <summary>
    ''' Undoes btn_later_Click, restoring the three-button row and the 443 height that fill_bday
    ''' also sets.
    ''' </summary>
    Private Sub btn_cal_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cal_back.Click
        btn_imm.Visible = True
        btn_later.Visible = True
        btn_imm_back.Visible = True
        btn_imm.Left = 154
        btn_later.Left = 240
        btn_imm_back.Left = 326

        btn_imm.Top = 404
        btn_later.Top = 404
        btn_imm_back.Top = 404
        gp_bday.Height = 443
        lbl_cal_date.Visible = False
        lbl_cal_time.Visible = False
        txt_cal_date.Visible = False
        txt_cal_time.Visible = False
        btn_cal_back.Visible = False
        btn_cal_ok.Visible = False
        btn_cal_cancel.Visible = False

    End Sub

    ''' <summary>
    ''' Schedules a single request for all numbers, using the date and time text exactly as typed,
    ''' then records today's date under BD and closes the panel. It refuses to send when a BD row
    ''' for today already exists.
    ''' </summary>
    Private Sub btn_cal_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cal_ok.Click

        Dim SrReader As StreamReader
        Dim istr1 As Stream

        Dim wreq1 As WebRequest
        Dim key As String = ""
        Dim taburl As String
        Dim sql As String = ""
        Dim ds As New DataSet
        Dim str_to As String = ""
        Dim i As Integer


        sql = "select * from sms where sms_id='BD' and sms_date='" & Insert_Date(global_date) & "'"
        ds = Getdata(sql)
        If ds.Tables(0).Rows.Count > 0 Then
            MessageBox.Show("SMS Already Send")
            Exit Sub
        Else

            ' Each non-empty number is added with a trailing comma, and the last comma is then
            ' cut, so "111," and "222," give "111,222". With no numbers, key stays empty.
            For i = 0 To dgv_bday.Rows.Count - 1
                If Not Trim(dgv_bday.Rows(i).Cells(1).Value) = "" Then
                    str_to = str_to + dgv_bday.Rows(i).Cells(1).Value + ","
                End If
            Next

            If (Len(str_to) > 1) Then
                key = Strings.Left(str_to, (Len(str_to) - 1))

            End If

            taburl = "http://cp.indiasms.com/pushsms.php?username=sample_user&api_password=YOUR_API_PASSWORD&sender=SAMPLE&to=" & Uri.EscapeDataString(key) & "&message=Hello happy bday &shtime=" & txt_cal_date.Text & "-" & txt_cal_time.Text & "&priority=4"
            ' On a failure the message is shown and the sub exits before the Sms row is written,
            ' so the panel stays open.
            Try
                wreq1 = System.Net.WebRequest.Create(taburl)
                istr1 = wreq1.GetResponse().GetResponseStream
                SrReader = New StreamReader(istr1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            sql = ""

            ' The row records today's date, not the scheduled one. The checks at the top of this
            ' sub and of btn_bday_send_Click look for exactly that date.
            sql = "insert into Sms(sms_id,sms_date)values('BD','" & Replace(CStr(Insert_Date(global_date)), "'", "''") & "')"
            IUD(sql)

            gp_bday.Visible = False
            dgv_today.Enabled = True
            btn_todays_new_appmt.Enabled = True
            If drworkas = "Staff" Then cmb_doctor5.Enabled = True
            btn_reload.Enabled = True
            cmb_shift.Enabled = True
            btn_alert.Enabled = True
            gp_todays_new_appmt.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Loads today's birthdays: registrations whose reg_dob ends in the same four characters as
    ''' Insert_Date(global_date). The grid columns are 0 name, 1 contact number (the one the send
    ''' code uses), 2 email, 3 reg_srno, and 4 reg_dob through Select_Date, which
    ''' btn_bday_send_Click compares with global_date.
    ''' </summary>
    Sub fill_bday()


        Dim sql As String = ""
        Dim ds As New DataSet
        Dim i As Integer

        sql = "select * from registration where Right(reg_dob,4)='" & Strings.Right(Insert_Date(global_date), 4) & "'"

        ds = Getdata(sql)
        ' Clearing the grid first keeps each added row at index i.
        dgv_bday.Rows.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To (ds.Tables(0).Rows.Count - 1)
                dgv_bday.Rows.Add()
                dgv_bday.Rows(i).Cells(0).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("reg_name").ToString & ""))
                dgv_bday.Rows(i).Cells(1).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("reg_contactno").ToString & ""))
                dgv_bday.Rows(i).Cells(2).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("reg_emailid").ToString & ""))
                dgv_bday.Rows(i).Cells(3).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("reg_srno").ToString & ""))
                dgv_bday.Rows(i).Cells(4).Value = Select_Date(Trim("" & ds.Tables(0).Rows(i).Item("reg_dob").ToString & ""))

            Next
        End If


        ' The main screen controls stay disabled until btn_bday_send_Click or btn_cal_ok_Click
        ' finishes and re-enables them.
        dgv_today.Enabled = False
        btn_todays_new_appmt.Enabled = False
        cmb_doctor5.Enabled = False
        btn_reload.Enabled = False
        cmb_shift.Enabled = False
        btn_alert.Enabled = False
        gp_bday.Height = 443

        gp_todays_new_appmt.Visible = False


    End Sub


    ''' <summary>
    ''' Each of these links sets msave to 1 and opens its own panel.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        msave = 1

        gp_symptom.Visible = True
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        msave = 1

        gp_diagnose.Visible = True
    End Sub

    ''' <summary>
    ''' Opens the repeat prescription panel. With no patient number, where Val gives 0, only the
    ''' previous-user option is offered and current_regtno is fetched. Otherwise the same-patient
    ''' option is chosen, the first exam date is selected and current_examdate is fetched.
    ''' show_user_medicine then fills the list in either case.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        msave = 1

        dgv_repeat.Rows.Clear()
        If Val(txt_regno.Text) = 0 Then
            txt_rep_date.Text = ""
            txt_rep_regno.Text = ""
            gp_repeat.Visible = True
            rb_same_pt.Visible = False
            rb_same_pt.Checked = False
            rb_prev_user.Checked = True
            current_regtno = CInt(Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "L"))



        Else
            txt_rep_date.Text = ""
            txt_rep_regno.Text = ""
            gp_repeat.Visible = True
            rb_same_pt.Visible = True
            rb_same_pt.Checked = True
            rb_prev_user.Checked = False
            cmb_exam_date.SelectedIndex = 0
            current_examdate = CStr(Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "L"))

        End If

        show_user_medicine()
    End Sub

    ''' <summary>
    ''' Enter moves focus on as a Tab would. The key press itself is not marked handled.
    ''' </summary>
    Private Sub cmb_sex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_sex.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(vbTab)

    End Sub

    Private Sub txt_followup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_followup.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(vbTab)

    End Sub
End Class
