' Loads and saves the clinic's setup record: clinic and doctor details, the print font, four daily
' shift windows and the SMS reminder options. On load, show_data reads the setup table, fills the
' controls, sets the shared font_name and font_size values and records in current_no whether a row
' exists. btn_Save_Click uses current_no to choose between an insert and an update, then reloads
' through show_data. KeyPress handlers limit what can be typed in numeric boxes and turn Enter
' into Tab. Validating and Validated handlers on the shift boxes check HH:MM times and the order
' of the shifts, and the title-bar close box is disabled.
Option Explicit On
Public Class frm_SetUp
    ''' <summary>
    ''' Holds the last SQL text built, whether it is a query or an insert or update statement;
    ''' show_data and btn_Save_Click both overwrite it.
    ''' </summary>
    Dim sqry As String
    ''' <summary>
    ''' Set to 0 when no setup row was read and 1 when one was, and btn_Save_Click branches on it.
    ''' Because save ends by calling show_data, a successful first insert flips it to 1, so the next
    ''' save becomes an update.
    ''' </summary>
    Dim current_no As Integer
    Private Sub frm_SetUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' show_data resets this itself, so this assignment only matters if show_data fails before
        ' reaching its own reset.
        current_no = 0

        show_data()
    End Sub

    ''' <summary>
    ''' Adds the CS_NOCLOSE window class style (0x200), which disables the close command in the
    ''' title bar and system menu. The form is then left through btn_exit, which calls Me.Close.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Const CS_NOCLOSE As Integer = &H200
            ' Starts from the base parameters and ORs in the extra bit, so the styles the base
            ' form already sets are kept.
            Dim ocp As CreateParams = MyBase.CreateParams
            ocp.ClassStyle = ocp.ClassStyle Or CS_NOCLOSE
            Return ocp
        End Get
    End Property
    ''' <summary>
    ''' Fills every control from the first row of the setup table, when the table has one. It also
    ''' sets the shared font_name and font_size values and always finishes by giving them defaults,
    ''' whether or not a row was found.
    ''' </summary>
    Private Sub show_data()
        current_no = 0
        Dim Ser_rs As New DataSet
        sqry = "Select * from Setup "
        ' Getdata builds the DataSet from the query, and da.Fill then fills that same DataSet
        ' again. The rows are read only through Tables(0) and Rows(0).
        Ser_rs = Getdata(sqry)
        da.Fill(Ser_rs)
        ' With an empty table, current_no stays 0 and the controls keep their current contents, so
        ' the next save inserts a new row.
        If Ser_rs.Tables(0).Rows.Count > 0 Then
            current_no = 1
            ' Appending an empty string makes the field a string before Trim, so a null column
            ' shows as an empty box instead of raising an error. The same pattern is used for
            ' every column below.
            txtcname.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("company_name") & "")
            txtcadd1.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("add1") & "")
            txtcadd2.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("add2") & "")
            txtpin.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("add3") & "")
            txt_fname.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("font_name") & "")
            txt_fsize.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("font_size") & "")
            txtdname.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("doctor_name") & "")
            txtregno.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("dr_regno") & "")
            txtphno.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("phno") & "")
            txtmobno.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("mobno") & "")
            txtfees.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("fees") & "")
            txtdays.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("days") & "")
            txtqualification.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("qualification") & "")
            ' Shift times pass through select_time, which turns the stored value into the text
            ' shown in the shift box. btn_Save_Click converts them back with Insert_time.
            txt_shift1_from.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift1_from") & ""))
            txt_shift1_to.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift1_to") & ""))
            txt_shift2_from.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift2_from") & ""))
            txt_shift2_to.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift2_to") & ""))
            txt_shift3_from.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift3_from") & ""))
            txt_shift3_to.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift3_to") & ""))
            txt_shift4_from.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift4_from") & ""))
            txt_shift4_to.Text = select_time(Trim(Ser_rs.Tables(0).Rows(0).Item("shift4_to") & ""))
            txt_sms_uid.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("sms_uname") & "")
            txt_sms_upwd.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("sms_upwd") & "")
            txt_sms_sendid.Text = Trim(Ser_rs.Tables(0).Rows(0).Item("sms_id") & "")

            ' These are shared values outside this form, not control text. Val turns a non-numeric
            ' or empty font_size into 0, which the default at the end of this method then
            ' replaces.
            font_name = Trim(Ser_rs.Tables(0).Rows(0).Item("font_name") & "")
            font_size = Val(Trim(Ser_rs.Tables(0).Rows(0).Item("font_size") & ""))

            ' A flag of "T" turns the birthday reminder on. The inner flag "M" selects manual
            ' mode, and any other value, including an empty one, selects auto.
            If Ser_rs.Tables(0).Rows(0).Item("bday_sms").ToString = "T" Then
                chk_Birthday.Checked = True
                If Ser_rs.Tables(0).Rows(0).Item("bd_auto").ToString = "M" Then
                    rb_bday_man.Checked = True
                Else : rb_bd_auto.Checked = True
                End If
                ' Val reduces the stored days-before value to a number, so "3 days" shows as 3 and
                ' an empty value shows as 0.
                txt_bday.Text = Val("" & Ser_rs.Tables(0).Rows(0).Item("bd_bfdays").ToString & "")
                txt_bdmssg.Text = Trim("" & Ser_rs.Tables(0).Rows(0).Item("bd_mssg").ToString & "")
            Else
                chk_Birthday.Checked = False
                gp_bday.Enabled = False
                txt_bday.Enabled = False
                txt_bdmssg.Enabled = False
            End If
            ' Same pattern as the birthday block, using the appointment columns and controls.
            If Ser_rs.Tables(0).Rows(0).Item("appmt_sms").ToString = "T" Then
                chk_appmt.Checked = True
                If Ser_rs.Tables(0).Rows(0).Item("appmt_auto").ToString = "M" Then
                    rb_appmt_man.Checked = True
                Else : rb_appmt_auto.Checked = True
                End If
                txt_appmt.Text = Val("" & Ser_rs.Tables(0).Rows(0).Item("appmt_bfdays").ToString & "")
                txt_appmt_mssg.Text = Trim("" & Ser_rs.Tables(0).Rows(0).Item("appmt_mssg").ToString & "")
            Else
                chk_appmt.Checked = False
                gp_appmt.Enabled = False
                txt_appmt.Enabled = False
                txt_appmt_mssg.Enabled = False
            End If
            ' Same pattern again, for the follow-up reminder columns and controls.
            If Ser_rs.Tables(0).Rows(0).Item("follow_sms").ToString = "T" Then
                chk_followup.Checked = True
                If Ser_rs.Tables(0).Rows(0).Item("follow_auto").ToString = "M" Then
                    rb_follow_man.Checked = True
                Else : rb_follow_auto.Checked = True
                End If
                txt_follow.Text = Val("" & Ser_rs.Tables(0).Rows(0).Item("follow_bfdays").ToString & "")
                txt_follow_mssg.Text = Trim("" & Ser_rs.Tables(0).Rows(0).Item("follow_mssg").ToString & "")
            Else
                chk_followup.Checked = False
                gp_follow.Enabled = False
                txt_follow.Enabled = False
                txt_follow_mssg.Enabled = False
            End If
        End If
        ' The DataSet and da are cleared and disposed here, so later code cannot reuse this
        ' result.
        Ser_rs.Clear()
        da.Dispose()
        Ser_rs.Dispose()

        ' These defaults apply even when the table has no row. For example, a stored font_size of
        ' "abc" gives Val 0, and the size becomes 13.
        If font_name = "" Then font_name = "Kruti Dev 030"
        If font_size = 0 Then font_size = 13
    End Sub

    ''' <summary>
    ''' Returns True and shows one message box when a required field is blank after trimming. Only
    ''' the clinic name and first address line are checked.
    ''' </summary>
    Private Function Check_Empty() As Boolean
        Dim Empty As Boolean
        Dim Count As Integer
        Dim Msg As String = ""
        Dim mhead As String = ""
        Msg = ""
        If Trim(txtcname.Text) = "" Then
            Count = Count + 1
            ' Count is placed directly before the label with no separator. With both fields blank,
            ' the list reads "1Clinic Name" and then "2Clinic Address" on separate lines.
            Msg = Msg & Count & "Clinic Name" & vbCrLf
            Empty = True
        End If
        If Trim(txtcadd1.Text) = "" Then
            Count = Count + 1
            Msg = Msg & Count & "Clinic Address" & vbCrLf
            Empty = True
        End If
        If Empty = True Then
            ' mhead is always empty here, so the message opens with a blank line.
            MsgBox(mhead & vbCrLf & "Please Check/Enter Following Data" & vbCrLf & vbCrLf & Msg, MsgBoxStyle.Critical, "Empty")
        End If
        Return Empty
    End Function

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal. For example,
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Function Sql_Text(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' Stops before any SQL is built when Check_Empty has already shown its message.
        Dim msign As Boolean = Check_Empty()
        If msign = True Then
            Exit Sub
        End If
        ' current_no 0 means show_data found no row, so a new row is inserted. Only the 24 listed
        ' columns are written, and the reminder flag and message columns read by show_data are not
        ' among them.
        If current_no = 0 Then
            ' Text values are trimmed and quote-escaped, several are upper-cased, font size goes
            ' through Val, and each shift time goes through Insert_time. Every value, numeric ones
            ' included, is written as a quoted literal.
            sqry = "insert into setup(company_name,doctor_name,add1,add2,add3,dr_regno,phno,mobno,fees,days,qualification,font_name,font_size,shift1_from,shift1_to,shift2_from,shift2_to,shift3_from,shift3_to,shift4_from,shift4_to,sms_uname,sms_upwd,sms_id) " & _
                    "values ('" & Sql_Text(Trim(txtcname.Text)) & "','" & Sql_Text(Trim(txtdname.Text)) & "','" & Sql_Text(Trim(txtcadd1.Text)) & "','" & Sql_Text(Trim(txtcadd2.Text)) & "','" & Sql_Text(UCase(Trim(txtpin.Text))) & "','" & Sql_Text(UCase(Trim(txtregno.Text))) & "','" & Sql_Text(UCase(Trim(txtphno.Text))) & "','" & Sql_Text(UCase(Trim(txtmobno.Text))) & "','" & Sql_Text(UCase(Trim(txtfees.Text))) & "','" & Sql_Text(UCase(Trim(txtdays.Text))) & "','" & Sql_Text(UCase(Trim(txtqualification.Text))) & "','" & Sql_Text(Trim(txt_fname.Text)) & "','" & Val(txt_fsize.Text) & "','" & Insert_time(txt_shift1_from.Text) & "','" & Insert_time(txt_shift1_to.Text) & "','" & Insert_time(txt_shift2_from.Text) & "','" & Insert_time(txt_shift2_to.Text) & "','" & Insert_time(txt_shift3_from.Text) & "','" & Insert_time(txt_shift3_to.Text) & "','" & Insert_time(txt_shift4_from.Text) & "','" & Insert_time(txt_shift4_to.Text) & "','" & Sql_Text(Trim(txt_sms_uid.Text)) & "','" & Sql_Text(Trim(txt_sms_upwd.Text)) & "','" & Sql_Text(Trim(txt_sms_sendid.Text)) & "') "


        Else
            ' The update has no WHERE clause, so it applies to every row in setup; show_data only
            ' ever reads the first. Unlike the insert, it writes fees and days through Val and
            ' does not upper-case dr_regno or mobno.
            sqry = "update setup set company_name='" & Sql_Text(Trim(txtcname.Text)) & "',doctor_name='" & Sql_Text(Trim(txtdname.Text)) & "',add1='" & Sql_Text(Trim(txtcadd1.Text)) & "',add2='" & Sql_Text(Trim(txtcadd2.Text)) & "',add3='" & Sql_Text(UCase(Trim(txtpin.Text))) & "',dr_regno='" & Sql_Text(Trim(txtregno.Text)) & "',phno='" & Sql_Text(UCase(Trim(txtphno.Text))) & "',mobno='" & Sql_Text(Trim(txtmobno.Text)) & "',fees='" & Val(Trim(txtfees.Text)) & "',days='" & Val(Trim(txtdays.Text)) & "',qualification='" & Sql_Text(UCase(Trim(txtqualification.Text))) & "',font_name='" & Sql_Text(Trim(txt_fname.Text)) & "',font_size='" & Val(txt_fsize.Text) & "',shift1_from='" & Insert_time(txt_shift1_from.Text) & "',shift2_from='" & Insert_time(txt_shift2_from.Text) & "',shift3_from='" & Insert_time(txt_shift3_from.Text) & "',shift4_from='" & Insert_time(txt_shift4_from.Text) & "',shift1_to='" & Insert_time(txt_shift1_to.Text) & "',shift2_to='" & Insert_time(txt_shift2_to.Text) & "',shift3_to='" & Insert_time(txt_shift3_to.Text) & "',shift4_to='" & Insert_time(txt_shift4_to.Text) & "',sms_uname='" & Sql_Text(Trim(txt_sms_uid.Text)) & "',sms_upwd='" & Sql_Text(Trim(txt_sms_upwd.Text)) & "',sms_id='" & Sql_Text(Trim(txt_sms_sendid.Text)) & "'"

        End If
        ' IUD runs the statement, frm_SetupInstall.Setup_connection is called, and show_data then
        ' reloads the form from the table, setting current_no to 1 once a row exists.
        IUD(sqry)
        frm_SetupInstall.Setup_connection()
        MessageBox.Show("Save Record")
        show_data()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub txt_fname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fname.KeyPress
        ' Enter sends a Tab keystroke, so focus moves to the next control in tab order. Most text
        ' boxes and option controls on the form repeat this handler.
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_fsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fsize.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtcadd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcadd1.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtcadd2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcadd2.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtcname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcname.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtdays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdays.KeyPress
        ' Every key starts out rejected, and the checks that follow re-allow some of them. The net
        ' set is backspace, space, '-' and the digits 0 to 9, and Enter is turned into Tab. The
        ' later rejects for '.', '/', '(', ')' and the apostrophe keep those characters out of the
        ' allowed range. The same filter is copied to fees, mobile, phone, pin, the shift boxes
        ' and the reminder-day boxes.
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        ' Chr(45) to Chr(57) covers '-', '.', '/' and the digits. The two lines that reject
        ' Chr(46) and Chr(47) narrow it back to '-' and the digits.
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtdname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdname.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtfees_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfees.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtmobno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmobno.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtphno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtphno.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtpin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpin.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtqualification_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqualification.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txtregno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtregno.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub


    ''' <summary>
    ''' Moves focus onward on Enter, like the other plain text boxes.
    ''' </summary>
    Private Sub txttaxcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttaxcode.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_shift1_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift1_from.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_shift2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_shift2_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift2_from.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' One handler serves both the first and second shift to-time boxes through its Handles list,
    ''' using the same numeric filter as the other shift boxes.
    ''' </summary>
    Private Sub txt_shift1_to_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift2_to.KeyPress, txt_shift1_to.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' Checks the morning from-time. A single leftover character is quietly cleared, and two to
    ''' four characters are rejected with focus kept in the box. A five-character value must have
    ''' hours up to 24 and minutes up to 59, and 24 is allowed only as 24:00, so 24:30 is rejected
    ''' and 24:00 passes.
    ''' </summary>
    Private Sub txt_shift1_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift1_from.Validating
        If Len(Trim(txt_shift1_from.Text)) = 1 Then
            txt_shift1_from.Text = ""
            Exit Sub
        End If
        If Len(Trim(txt_shift1_from.Text)) < 5 And Trim(txt_shift1_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift1_from.Focus()
            e.Cancel = True : Exit Sub
        End If
        If Len(txt_shift1_from.Text) = 5 And Trim(txt_shift1_from.Text) <> "" Then
            ' And binds tighter than Or, so the last term reads as hour 24 with minutes above
            ' zero.
            If Trim(txt_shift1_from.Text) = "" Or CInt(Mid(txt_shift1_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift1_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift1_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift1_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift1_from.Focus()
                e.Cancel = True : Exit Sub
            End If
        End If

        ' The first shift must start between 07 and 12 inclusive. Here the box is cleared without
        ' setting e.Cancel, so focus can still move on. For example, 06:45 and 13:00 are cleared,
        ' while 12:59 is kept.
        If CInt(Mid(txt_shift1_from.Text, 1, 2)) < 7 Or CInt(Mid(txt_shift1_from.Text, 1, 2)) > 12 Then
            MessageBox.Show("Invalid Time")
            txt_shift1_from.Text = "" : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Runs after txt_shift1_to_Validating has passed. It compares the two times as numbers with
    ''' the colon removed, so 09:30 becomes 930 and 13:15 becomes 1315. A to-time equal to or
    ''' earlier than the from-time is cleared and refocused.
    ''' </summary>
    Private Sub txt_shift1_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift1_to.Validated
        If Len(txt_shift1_from.Text) = 5 Then
            If Val(Replace(txt_shift1_to.Text, ":", "")) < Val(Replace(txt_shift1_from.Text, ":", "")) Or Val(Replace(txt_shift1_to.Text, ":", "")) = Val(Replace(txt_shift1_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift1_to.Text = ""
                txt_shift1_to.Focus()
            Else : Exit Sub
            End If
        Else : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The to-time is checked only once the from-time has five characters, and otherwise it is
    ''' cleared. Unlike the from-time checks, a bad value is cleared here as well as being
    ''' cancelled.
    ''' </summary>
    Private Sub txt_shift1_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift1_to.Validating
        If Len(txt_shift1_from.Text) = 5 Then
            If Len(Trim(txt_shift1_to.Text)) = 1 Then
                txt_shift1_to.Text = ""
                Exit Sub
            End If

            If Len(Trim(txt_shift1_to.Text)) < 5 And Trim(txt_shift1_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift1_to.Text = ""
                e.Cancel = True : Exit Sub
            End If
            If Len(txt_shift1_to.Text) = 5 And Trim(txt_shift1_to.Text) <> "" Then
                If Trim(txt_shift1_to.Text) = "" Or CInt(Mid(txt_shift1_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift1_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift1_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift1_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift1_to.Text = ""
                    e.Cancel = True : Exit Sub
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        Else
            txt_shift1_to.Text = ""
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Applies the same format checks as the first shift from-time, but with no hour-range limit.
    ''' It then requires the start to be after the first shift's end, as the next comment explains.
    ''' </summary>
    Private Sub txt_shift2_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift2_from.Validating
        If Len(Trim(txt_shift2_from.Text)) = 1 Then
            txt_shift2_from.Text = ""
            Exit Sub
        End If
        If Len(Trim(txt_shift2_from.Text)) < 5 And Trim(txt_shift2_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift2_from.Focus()
            e.Cancel = True : Exit Sub
        End If
        If Len(txt_shift2_from.Text) = 5 And Trim(txt_shift2_from.Text) <> "" Then
            If Trim(txt_shift2_from.Text) = "" Or CInt(Mid(txt_shift2_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift2_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift2_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift2_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift2_from.Focus()
                e.Cancel = True : Exit Sub
            End If
        End If
        ' The check runs only once the first shift to-time holds five characters. It compares the
        ' strings Insert_time returns, not numbers.
        If Len(txt_shift1_to.Text) = 5 Then
            Dim from12 As String
            from12 = ""
            from12 = Insert_time(txt_shift2_from.Text)
            If from12 <= Insert_time(txt_shift1_to.Text) Then
                MessageBox.Show("after noon from time must be greater than morning to time")
                ' The box is cleared and refocused without e.Cancel, so an empty second shift can
                ' still be saved.
                txt_shift2_from.Text = ""
                txt_shift2_from.Focus() : Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same numeric comparison as txt_shift1_to_Validated, for the second shift. It clears the
    ''' to-time without moving focus back.
    ''' </summary>
    Private Sub txt_shift2_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift2_to.Validated
        If Len(txt_shift2_from.Text) = 5 Then
            If Val(Replace(txt_shift2_to.Text, ":", "")) < Val(Replace(txt_shift2_from.Text, ":", "")) Or Val(Replace(txt_shift2_to.Text, ":", "")) = Val(Replace(txt_shift2_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift2_to.Text = ""
            Else : Exit Sub
            End If
        Else : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Mirrors txt_shift1_to_Validating for the second shift. One difference is that an
    ''' out-of-range five-character value keeps its text and focus, instead of being cleared.
    ''' </summary>
    Private Sub txt_shift2_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift2_to.Validating

        If Len(txt_shift2_from.Text) = 5 Then
            If Len(Trim(txt_shift2_to.Text)) = 1 Then
                txt_shift2_to.Text = ""
                Exit Sub
            End If
            If Len(Trim(txt_shift2_to.Text)) < 5 And Trim(txt_shift2_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift2_to.Text = ""
                e.Cancel = True : Exit Sub
            End If
            If Len(txt_shift2_to.Text) = 5 And Trim(txt_shift2_to.Text) <> "" Then
                If Trim(txt_shift2_to.Text) = "" Or CInt(Mid(txt_shift2_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift2_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift2_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift2_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift2_to.Focus()
                    e.Cancel = True : Exit Sub
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        Else
            txt_shift2_to.Text = ""
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Format checks match the other from-times. The ordering check runs when either earlier
    ''' to-time is complete.
    ''' </summary>
    Private Sub txt_shift3_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift3_from.Validating
        If Len(Trim(txt_shift3_from.Text)) = 1 Then
            txt_shift3_from.Text = ""
            Exit Sub
        End If
        If Len(Trim(txt_shift3_from.Text)) < 5 And Trim(txt_shift3_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift3_from.Focus()
            e.Cancel = True : Exit Sub
        End If
        If Len(txt_shift3_from.Text) = 5 And Trim(txt_shift3_from.Text) <> "" Then
            If Trim(txt_shift3_from.Text) = "" Or CInt(Mid(txt_shift3_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift3_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift3_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift3_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift3_from.Focus()
                e.Cancel = True : Exit Sub
            End If
        End If

        If Len(txt_shift2_to.Text) = 5 Or Len(txt_shift1_to.Text) = 5 Then
            Dim asd As String
            asd = ""
            asd = Insert_time(txt_shift3_from.Text)
            ' These are string comparisons of the Insert_time results, and failing against either
            ' earlier shift's end clears the box. An earlier to-time box that is empty is still
            ' compared, through whatever Insert_time returns for empty text.
            If asd <= Insert_time(txt_shift2_to.Text) Or asd <= Insert_time(txt_shift1_to.Text) Then
                MessageBox.Show("Third shift time must be greater than first and second shift time")
                txt_shift3_from.Text = ""
                txt_shift3_from.Focus() : Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same numeric to-after-from check as the other shifts, applied to the third shift.
    ''' </summary>
    Private Sub txt_shift3_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift3_to.Validated
        If Len(txt_shift3_from.Text) = 5 Then
            If Val(Replace(txt_shift3_to.Text, ":", "")) < Val(Replace(txt_shift3_from.Text, ":", "")) Or Val(Replace(txt_shift3_to.Text, ":", "")) = Val(Replace(txt_shift3_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift3_to.Text = ""
                txt_shift3_to.Focus()
            Else : Exit Sub
            End If
        Else : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the first shift's to-time validation, keyed on the third shift from-time being
    ''' complete.
    ''' </summary>
    Private Sub txt_shift3_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift3_to.Validating
        If Len(txt_shift3_from.Text) = 5 Then
            If Len(Trim(txt_shift3_to.Text)) = 1 Then
                txt_shift3_to.Text = ""
                Exit Sub
            End If
            If Len(Trim(txt_shift3_to.Text)) < 5 And Trim(txt_shift3_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift3_to.Text = ""
                e.Cancel = True : Exit Sub
            End If

            If Len(txt_shift3_to.Text) = 5 And Trim(txt_shift3_to.Text) <> "" Then
                If Trim(txt_shift3_to.Text) = "" Or CInt(Mid(txt_shift3_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift3_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift3_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift3_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift3_to.Text = ""
                    e.Cancel = True : Exit Sub
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        Else
            txt_shift3_to.Text = ""
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Format checks match the other from-times. The fourth shift start is then compared with every
    ''' earlier shift end as soon as any one of them is complete.
    ''' </summary>
    Private Sub txt_shift4_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift4_from.Validating
        If Len(Trim(txt_shift4_from.Text)) = 1 Then
            txt_shift4_from.Text = ""
            Exit Sub
        End If
        If Len(Trim(txt_shift4_from.Text)) < 5 And Trim(txt_shift4_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift4_from.Focus()
            e.Cancel = True : Exit Sub
        End If
        If Len(txt_shift4_from.Text) = 5 And Trim(txt_shift4_from.Text) <> "" Then
            If Trim(txt_shift4_from.Text) = "" Or CInt(Mid(txt_shift4_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift4_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift4_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift4_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift4_from.Focus()
                e.Cancel = True : Exit Sub
            End If
        End If
        If Len(txt_shift3_to.Text) = 5 Or Len(txt_shift2_to.Text) = 5 Or Len(txt_shift1_to.Text) = 5 Then
            Dim asd As String
            asd = ""
            asd = Insert_time(txt_shift4_from.Text)
            ' Rejected when the start is at or before any of the three earlier ends, using the
            ' same string comparison as the third shift.
            If asd <= Insert_time(txt_shift3_to.Text) Or asd <= Insert_time(txt_shift2_to.Text) Or asd <= Insert_time(txt_shift1_to.Text) Then
                MessageBox.Show("Fourth shift time must be greater than first,second and third shift time")
                txt_shift4_from.Text = ""
                txt_shift4_from.Focus() : Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same numeric to-after-from check, applied to the fourth shift.
    ''' </summary>
    Private Sub txt_shift4_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift4_to.Validated
        If Len(txt_shift4_from.Text) = 5 Then
            If Val(Replace(txt_shift4_to.Text, ":", "")) < Val(Replace(txt_shift4_from.Text, ":", "")) Or Val(Replace(txt_shift4_to.Text, ":", "")) = Val(Replace(txt_shift4_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift4_to.Text = ""
                txt_shift4_to.Focus()
            Else : Exit Sub
            End If
        Else : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the first shift's to-time validation, keyed on the fourth shift from-time being
    ''' complete.
    ''' </summary>
    Private Sub txt_shift4_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift4_to.Validating
        If Len(txt_shift4_from.Text) = 5 Then
            If Len(Trim(txt_shift4_to.Text)) = 1 Then
                txt_shift4_to.Text = ""
                Exit Sub
            End If
            If Len(Trim(txt_shift4_to.Text)) < 5 And Trim(txt_shift4_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift4_to.Text = ""
                e.Cancel = True : Exit Sub
            End If
            If Len(txt_shift4_to.Text) = 5 And Trim(txt_shift4_to.Text) <> "" Then
                If Trim(txt_shift4_to.Text) = "" Or CInt(Mid(txt_shift4_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift4_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift4_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift4_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift4_to.Text = ""
                    e.Cancel = True : Exit Sub
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        Else
            txt_shift4_to.Text = ""
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Ticking the box enables the birthday mode group, days box and message box. Unticking
    ''' disables them and also clears both text boxes, so the earlier days and message are gone if
    ''' the box is ticked again.
    ''' </summary>
    Private Sub chk_Birthday_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Birthday.CheckedChanged
        If chk_Birthday.Checked = True Then
            gp_bday.Enabled = True
            txt_bday.Enabled = True
            txt_bdmssg.Enabled = True
        Else
            gp_bday.Enabled = False
            txt_bday.Enabled = False
            txt_bdmssg.Enabled = False
            txt_bdmssg.Text = ""
            txt_bday.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same enable and clear behaviour as the birthday checkbox, for the appointment reminder
    ''' controls.
    ''' </summary>
    Private Sub chk_appmt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_appmt.CheckedChanged
        If chk_appmt.Checked = True Then
            gp_appmt.Enabled = True
            txt_appmt_mssg.Enabled = True
            txt_appmt.Enabled = True
        Else
            gp_appmt.Enabled = False
            txt_appmt.Enabled = False
            txt_appmt_mssg.Enabled = False
            txt_appmt.Text = ""
            txt_appmt_mssg.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same enable and clear behaviour again, for the follow-up reminder controls.
    ''' </summary>
    Private Sub chk_followup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_followup.CheckedChanged
        If chk_followup.Checked = True Then
            gp_follow.Enabled = True
            txt_follow.Enabled = True
            txt_follow_mssg.Enabled = True
        Else
            gp_follow.Enabled = False
            txt_follow.Enabled = False
            txt_follow_mssg.Enabled = False
            txt_follow.Text = ""
            txt_follow_mssg.Text = ""
        End If
    End Sub

    Private Sub txtpin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpin.TextChanged

    End Sub

    ''' <summary>
    ''' Reminder-day boxes use the same numeric filter as the phone and fee boxes.
    ''' </summary>
    Private Sub txt_bday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_bday.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_bday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_bday.TextChanged

    End Sub

    Private Sub txt_appmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_appmt.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_follow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_follow.KeyPress
        e.Handled = True
        If e.KeyChar = Chr(8) Then e.Handled = False
        If e.KeyChar >= Chr(45) And e.KeyChar <= Chr(57) Then e.Handled = False
        If e.KeyChar = Chr(32) Then e.Handled = False
        If e.KeyChar >= Chr(40) And e.KeyChar <= Chr(41) Then e.Handled = True
        If e.KeyChar = Chr(46) Then e.Handled = True
        If e.KeyChar = Chr(47) Then e.Handled = True
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' Checkboxes and option buttons also move focus on Enter, so the whole form can be filled in
    ''' from the keyboard.
    ''' </summary>
    Private Sub chk_Birthday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_Birthday.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub chk_appmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_appmt.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub chk_followup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_followup.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub rb_bday_man_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_bday_man.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub rb_bd_auto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_bd_auto.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' Message boxes accept any text except the apostrophe, and Enter moves focus onward instead of
    ''' starting a new line.
    ''' </summary>
    Private Sub txt_bdmssg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_bdmssg.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_appmt_mssg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_appmt_mssg.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_follow_mssg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_follow_mssg.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub rb_appmt_man_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_appmt_man.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub rb_appmt_auto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_appmt_auto.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub rb_follow_man_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_follow_man.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub rb_follow_auto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rb_follow_auto.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub


    Private Sub txt_sms_uid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_sms_uid.TextChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
