Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class frm_newuser

    ''' <summary>
    ''' Runs when the form opens and picks its mode from the shared user_mode value. "Add" unlocks
    ''' and blanks every field for a new account. Any other value loads the current login's record
    ''' through fill_record.
    ''' </summary>
    Private Sub frm_newuser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If user_mode = "Add" Then
            txt_user_name.Enabled = True
            txt_user_pwd.Enabled = True
            cmb_work_as.Enabled = True
            txt_user_name.Text = ""
            txt_user_pwd.Text = ""
            cmb_work_as.Text = ""
            txt_drname.Text = ""
            txtregno.Text = ""
            txt_shift1_from.Text = ""
            txt_shift1_to.Text = ""
            txt_shift2_from.Text = ""
            txt_shift2_to.Text = ""
            txt_shift3_from.Text = ""
            txt_shift3_to.Text = ""
            txt_shift4_from.Text = ""
            txt_shift4_to.Text = ""
            txtqualification.Text = ""
            txtfees.Text = ""
            txtdays.Text = ""
            txtmobno.Text = ""
            txtphno.Text = ""
        Else

            fill_record()
        End If


    End Sub
''' <summary>
''' Loads the row of the user who signed in on frm_login. It looks the row up by that form's name
''' and password boxes, not by anything typed here, so edit mode always shows the logged-in account.
''' </summary>
Public Sub fill_record()

    Dim ds As New DataSet, sql As String
    ' Each single quote in the login text is doubled, so a name such as O'Neil stays inside its
    ' quoted SQL literal.
    sql = "select * from Login where user_name='" & Replace(frm_login.txt_uname.Text, "'", "''") & "' and pass_word='" & Replace(frm_login.txt_pwd.Text, "'", "''") & "'"

    ds = Getdata(sql)
    ' If no row matches, the fields keep whatever they held and the key boxes stay enabled. If
    ' several rows match, only the first (Rows(0)) is shown.
    If ds.Tables(0).Rows.Count > 0 Then
        ' Wrapping ToString in empty strings keeps each text box a plain string. A database null
        ' gives an empty box.
        txt_user_name.Text = "" & ds.Tables(0).Rows(0).Item("user_name").ToString & ""
        txt_user_pwd.Text = "" & ds.Tables(0).Rows(0).Item("pass_word").ToString & ""
        txt_drname.Text = "" & ds.Tables(0).Rows(0).Item("doctor_name").ToString & ""
        cmb_work_as.Text = "" & ds.Tables(0).Rows(0).Item("work_as").ToString & ""
        txtregno.Text = "" & ds.Tables(0).Rows(0).Item("dr_regno").ToString & ""
        ' The stored shift times pass through select_time before display. On save, btn_login turns
        ' the displayed text back through Insert_time.
        txt_shift1_from.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift1_from").ToString & ""))
        txt_shift2_from.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift2_from").ToString & ""))
        txt_shift3_from.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift3_from").ToString & ""))
        txt_shift4_from.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift4_from").ToString & ""))
        txt_shift1_to.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift1_to").ToString & ""))
        txt_shift2_to.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift2_to").ToString & ""))
        txt_shift3_to.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift3_to").ToString & ""))
        txt_shift4_to.Text = (select_time("" & ds.Tables(0).Rows(0).Item("shift4_to").ToString & ""))
        txtqualification.Text = "" & ds.Tables(0).Rows(0).Item("qualification").ToString & ""
        txtmobno.Text = "" & ds.Tables(0).Rows(0).Item("mobno").ToString & ""
        ' Val keeps only the leading number and Text receives its string form. For example, "15
        ' days" shows as 15, and an empty or null column shows as 0.
        txtdays.Text = Val("" & ds.Tables(0).Rows(0).Item("days").ToString & "")
        txtfees.Text = Val("" & ds.Tables(0).Rows(0).Item("fees").ToString & "")
        txtphno.Text = "" & ds.Tables(0).Rows(0).Item("phno").ToString & ""

        ' These three boxes are locked in edit mode because btn_login's UPDATE finds the row by
        ' user name, password and work-as. Editing them would make the WHERE clause miss the
        ' stored row.
        txt_user_name.Enabled = False
        txt_user_pwd.Enabled = False
        cmb_work_as.Enabled = False

    End If
End Sub
    ''' <summary>
    ''' Returns True when validation fails, which is the reverse of a pass flag. Only doctor name,
    ''' user name, password and work-as are required. Each blank one is added to a numbered list, so
    ''' blank name and password give "1.Doctor Name" and "2.User Password".
    ''' </summary>
    Private Function Check_login() As Boolean
        Dim ts As Boolean
        Dim tcount As Integer
        Dim tStr As String = ""
        Dim tMsg As String = ""
        tStr = ""

        If Trim(txt_drname.Text) = "" Then
            tcount = tcount + 1
            tStr = tStr & tcount & ".Doctor Name" & vbCrLf
            ts = True
        End If
        If Trim(txt_user_name.Text) = "" Then
            tcount = tcount + 1
            tStr = tStr & tcount & ".User Name" & vbCrLf
            ts = True
        End If
        If Trim(txt_user_pwd.Text) = "" Then
            tcount = tcount + 1
            tStr = tStr & tcount & ".User Password" & vbCrLf
            ts = True
        End If
        If Trim(cmb_work_as.Text) = "" Then
            tcount = tcount + 1
            tStr = tStr & tcount & ".Work As" & vbCrLf
            ts = True
        End If
        ' One message lists every missing field at once, rather than stopping at the first.
        If ts = True Then MsgBox(tMsg & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & tStr, MsgBoxStyle.Critical, "Empty")
        Return ts
    End Function
    ''' <summary>
    ''' Saves the form. A failed Check_login stops here. Add mode inserts a new Login row and any
    ''' other mode updates the loaded one. Both paths then show the same notice and close the form.
    ''' </summary>
    Private Sub btn_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_login.Click
        Dim cmd As SqlCommand, ds As New DataSet, sql As String
        cmd = New SqlCommand

        ' Check_login has already shown its list of missing fields, so the handler simply returns
        ' and nothing is written.
        If Check_login() Then
            Exit Sub
        End If
        If user_mode = "Add" Then

            ' Text fields are trimmed or quote-doubled and wrapped in quotes. Days and fees go
            ' through Val and are written unquoted as numbers, so blank boxes store 0. Shift times
            ' are written as whatever Insert_time returns for each box, and blank shifts are
            ' included too.
            sql = "insert into Login(user_name,pass_word,doctor_name,work_as,dr_regno,mobno,days,fees,qualification,shift1_from,shift1_to,shift2_from,shift2_to,shift3_from,shift3_to,shift4_from,shift4_to,phno)values('" & Replace(Trim(txt_user_name.Text), "'", "''") & "','" & Replace(Trim(txt_user_pwd.Text), "'", "''") & "','" & Replace(Trim(txt_drname.Text), "'", "''") & "','" & Replace(Trim(cmb_work_as.Text), "'", "''") & "','" & Replace(txtregno.Text, "'", "''") & "','" & Replace(txtmobno.Text, "'", "''") & "'," & Val(txtdays.Text) & "," & Val(txtfees.Text) & ",'" & Replace(txtqualification.Text, "'", "''") & "','" & Insert_time(txt_shift1_from.Text) & "','" & Insert_time(txt_shift1_to.Text) & "','" & Insert_time(txt_shift2_from.Text) & "','" & Insert_time(txt_shift2_to.Text) & "','" & Insert_time(txt_shift3_from.Text) & "','" & Insert_time(txt_shift3_to.Text) & "','" & Insert_time(txt_shift4_from.Text) & "','" & Insert_time(txt_shift4_to.Text) & "','" & Replace(txtphno.Text, "'", "''") & "') "
            IUD(sql)
            ' Add mode ends with the save: the name box, validated again as the form closes, is not taken.
            user_mode = ""
        Else

            ' Only the profile and shift columns change. The row is chosen by the locked user
            ' name, password and work-as boxes that fill_record loaded. If those no longer match a
            ' stored row, the update changes nothing, and the success notice below still appears.
            sql = "update Login set doctor_name='" & Replace(Trim(txt_drname.Text), "'", "''") & "',dr_regno='" & Replace(txtregno.Text, "'", "''") & "',mobno='" & Replace(txtmobno.Text, "'", "''") & "',days=" & Val(txtdays.Text) & ",fees=" & Val(txtfees.Text) & ",qualification='" & Replace(txtqualification.Text, "'", "''") & "',shift1_from='" & Insert_time(txt_shift1_from.Text) & "',shift1_to='" & Insert_time(txt_shift1_to.Text) & "',shift2_from='" & Insert_time(txt_shift2_from.Text) & "',shift2_to='" & Insert_time(txt_shift2_to.Text) & "',shift3_from ='" & Insert_time(txt_shift3_from.Text) & "',shift3_to='" & Insert_time(txt_shift3_to.Text) & "',shift4_from ='" & Insert_time(txt_shift4_from.Text) & "',shift4_to='" & Insert_time(txt_shift4_to.Text) & "',phno='" & Replace(txtphno.Text, "'", "''") & "' where user_name ='" & Replace(Trim(txt_user_name.Text), "'", "''") & "' and pass_word = '" & Replace(Trim(txt_user_pwd.Text), "'", "''") & "'and work_as='" & Replace(Trim(cmb_work_as.Text), "'", "''") & "' "
            IUD(sql)

        End If
        ' The same notice is shown after an update as after an insert.
        MessageBox.Show("User Created")
        Me.Close()

    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so the user moves through the fields with Enter. Chr(39), the
    ''' single quote, is swallowed so it cannot be typed here. The later KeyPress handlers repeat
    ''' this pair.
    ''' </summary>
    Private Sub txt_user_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_user_name.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_user_pwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_user_pwd.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Only Enter is mapped here. A quote can still reach the combo box, and the Replace on save
    ''' doubles it.
    ''' </summary>
    Private Sub cmb_work_as_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_work_as.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub


    ''' <summary>
    ''' Rejects a user name that is already in the Login table, but only while adding. In edit mode
    ''' the box is locked and holds the existing name, so the check would always find a match.
    ''' </summary>
    Private Sub txt_user_name_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_user_name.Validated
        If Trim(txt_user_name.Text) = "" Or user_mode <> "Add" Then Exit Sub
        Dim sql As String = "", ds As DataSet = New DataSet
        sql = "Select * from login where user_name='" & Replace(Trim(txt_user_name.Text), "'", "''") & "' "
        ds = New DataSet
        ds = Getdata(sql)
        ' On a duplicate, the box is cleared and focus goes back to it. Clearing the box also
        ' makes Check_login's required-field check fail if the user tries to save.
        If ds.Tables(0).Rows.Count > 0 Then
            sql = ""
            MessageBox.Show("This user already exits")
            txt_user_name.Text = ""
            txt_user_name.Focus()
        End If
        ds.Clear()
        ds = Nothing

    End Sub


    ''' <summary>
    ''' Closes without writing anything.
    ''' </summary>
    Private Sub btn_cancel_user_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel_user.Click
        Me.Close()

    End Sub


    Private Sub txt_drname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_drname.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txtregno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtregno.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txtphno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtphno.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txtmobno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmobno.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txtfees_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfees.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txtdays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdays.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txtqualification_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqualification.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_shift1_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift1_from.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_shift1_to_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift1_to.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub


    Private Sub txt_shift2_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift2_from.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_shift2_to_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift2_to.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub


    Private Sub txt_shift3_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift3_from.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_shift3_to_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift3_to.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub


    Private Sub txt_shift4_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift4_from.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub txt_shift4_to_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_shift4_to.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Checks the first shift's start, which is expected as five characters with the hours at
    ''' positions 1–2 and the minutes at 4–5. A single character is cleared silently. Two to four
    ''' characters are rejected, and e.Cancel keeps focus in the box with the text left in place.
    ''' </summary>
    Private Sub txt_shift1_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift1_from.Validating
        If Len(Trim(txt_shift1_from.Text)) = 1 Then
            txt_shift1_from.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_shift1_from.Text)) < 5 And Trim(txt_shift1_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift1_from.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_shift1_from.Text) = 5 And Trim(txt_shift1_from.Text) <> "" Then
            ' In VB, And binds tighter than Or, so the last test is "hour is 24 and minutes are
            ' above 0". As a result, "24:00" passes while "24:01", "25:00" and "10:60" are
            ' rejected.
            If Trim(txt_shift1_from.Text) = "" Or CInt(Mid(txt_shift1_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift1_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift1_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift1_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift1_from.Focus()
                e.Cancel = True
                Exit Sub
            End If

        End If
        ' The first shift must start between 07 and 12 by hour, so "06:45" and "13:00" are
        ' refused. This failure only clears the box and does not cancel, so focus may still move
        ' on.
        If CInt(Mid(txt_shift1_from.Text, 1, 2)) < 7 Or CInt(Mid(txt_shift1_from.Text, 1, 2)) > 12 Then
            MessageBox.Show("Invalid Time")
            txt_shift1_from.Text = ""
            Exit Sub

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The second shift's start uses the same format checks as the first shift's start, but with no
    ''' hour window. It then has to come after the first shift's end.
    ''' </summary>
    Private Sub txt_shift2_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift2_from.Validating
        If Len(Trim(txt_shift2_from.Text)) = 1 Then
            txt_shift2_from.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_shift2_from.Text)) < 5 And Trim(txt_shift2_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift2_from.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_shift2_from.Text) = 5 And Trim(txt_shift2_from.Text) <> "" Then
            If Trim(txt_shift2_from.Text) = "" Or CInt(Mid(txt_shift2_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift2_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift2_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift2_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift2_from.Focus()
                e.Cancel = True
                Exit Sub
            End If

        End If
        ' The order check runs only when the first shift has a complete end time. With no first
        ' shift, any valid start is accepted.
        If Len(txt_shift1_to.Text) = 5 Then

            Dim tf As String = ""

            tf = Insert_time(txt_shift2_from.Text)

            ' Both times go through Insert_time and are compared as strings. A start equal to or
            ' earlier than the first shift's end is cleared.
            If tf <= Insert_time(txt_shift1_to.Text) Then
                MessageBox.Show("Second shift from time must be greater than first shift to time")
                txt_shift2_from.Text = ""
                txt_shift2_from.Focus()
                Exit Sub
            Else
                Exit Sub
            End If

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' An end time is accepted only after its start is complete. If the start box is not five
    ''' characters, the end is cleared instead of checked. Bad end text is cleared and the move is
    ''' cancelled.
    ''' </summary>
    Private Sub txt_shift1_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift1_to.Validating
        If Len(txt_shift1_from.Text) = 5 Then
            If Len(Trim(txt_shift1_to.Text)) = 1 Then
                txt_shift1_to.Text = ""
                Exit Sub
            ElseIf Len(Trim(txt_shift1_to.Text)) < 5 And Trim(txt_shift1_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift1_to.Text = ""
                e.Cancel = True
                Exit Sub

            ElseIf Len(txt_shift1_to.Text) = 5 And Trim(txt_shift1_to.Text) <> "" Then
                If Trim(txt_shift1_to.Text) = "" Or CInt(Mid(txt_shift1_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift1_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift1_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift1_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift1_to.Text = ""
                    e.Cancel = True
                    Exit Sub
                Else

                End If
            End If


        Else
            ' An end without a start is dropped, so a shift is never saved with only its end
            ' filled.
            txt_shift1_to.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Runs only after Validating passes. It compares the two times as numbers by removing the
    ''' colon, so "09:30" becomes 930 and "13:00" becomes 1300, and the end must be greater. An
    ''' empty end reads as 0, so leaving it blank after a start also triggers the message.
    ''' </summary>
    Private Sub txt_shift1_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift1_to.Validated
        If Len(txt_shift1_from.Text) = 5 Then
            If Val(Replace(txt_shift1_to.Text, ":", "")) <= Val(Replace(txt_shift1_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift1_to.Text = ""
                txt_shift1_to.Focus()
            Else
            End If
        Else
        End If
    End Sub



    ''' <summary>
    ''' Uses the same numeric end-after-start check as the first shift. Here a rejected end is
    ''' cleared, but focus is not sent back to the box.
    ''' </summary>
    Private Sub txt_shift2_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift2_to.Validated
        If Len(txt_shift2_from.Text) = 5 Then
            If Val(Replace(txt_shift2_to.Text, ":", "")) <= Val(Replace(txt_shift2_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift2_to.Text = ""

            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the first shift's end check, with one difference: an out-of-range five-character
    ''' time keeps its text and takes focus back instead of being cleared.
    ''' </summary>
    Private Sub txt_shift2_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift2_to.Validating
        If Len(txt_shift2_from.Text) = 5 Then
            If Len(Trim(txt_shift2_to.Text)) = 1 Then
                txt_shift2_to.Text = ""
                Exit Sub
            ElseIf Len(Trim(txt_shift2_to.Text)) < 5 And Trim(txt_shift2_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift2_to.Text = ""
                e.Cancel = True
                Exit Sub

            ElseIf Len(txt_shift2_to.Text) = 5 And Trim(txt_shift2_to.Text) <> "" Then
                ' Uses the same hour and minute limits as the start boxes: hours up to 24, minutes
                ' up to 59, and 24 only with 00 minutes.
                If Trim(txt_shift2_to.Text) = "" Or CInt(Mid(txt_shift2_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift2_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift2_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift2_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift2_to.Focus()
                    e.Cancel = True
                    Exit Sub
                Else

                End If
            Else

            End If
        Else
            txt_shift2_to.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The third shift's start gets the same format checks. It must then come after the end of
    ''' whichever earlier shifts are filled in.
    ''' </summary>
    Private Sub txt_shift3_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift3_from.Validating
        If Len(Trim(txt_shift3_from.Text)) = 1 Then
            txt_shift3_from.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_shift3_from.Text)) < 5 And Trim(txt_shift3_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift3_from.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_shift3_from.Text) = 5 And Trim(txt_shift3_from.Text) <> "" Then
            If Trim(txt_shift3_from.Text) = "" Or CInt(Mid(txt_shift3_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift3_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift3_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift3_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift3_from.Focus()
                e.Cancel = True
                Exit Sub
            End If

        End If

        ' The comparison runs if either earlier shift has a complete end. The start is then
        ' compared against both ends with Or, so being at or before either one clears it.
        If Len(txt_shift2_to.Text) = 5 Or Len(txt_shift1_to.Text) = 5 Then
            Dim tf As String = ""
            tf = Insert_time(txt_shift3_from.Text)
            If tf <= Insert_time(txt_shift2_to.Text) Or tf <= Insert_time(txt_shift1_to.Text) Then
                MessageBox.Show("from time must be greater than First and Second Shift to time")
                txt_shift3_from.Text = ""
                txt_shift3_from.Focus()
                Exit Sub
            Else
                Exit Sub
            End If

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The third shift's end is dropped unless its start is complete. A malformed or out-of-range
    ''' value is cleared and focus stays in the box.
    ''' </summary>
    Private Sub txt_shift3_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift3_to.Validating
        If Len(txt_shift3_from.Text) = 5 Then
            If Len(Trim(txt_shift3_to.Text)) = 1 Then
                txt_shift3_to.Text = ""
                Exit Sub
            ElseIf Len(Trim(txt_shift3_to.Text)) < 5 And Trim(txt_shift3_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift3_to.Text = ""
                e.Cancel = True
                Exit Sub

            ElseIf Len(txt_shift3_to.Text) = 5 And Trim(txt_shift3_to.Text) <> "" Then
                If Trim(txt_shift3_to.Text) = "" Or CInt(Mid(txt_shift3_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift3_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift3_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift3_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift3_to.Text = ""
                    e.Cancel = True
                    Exit Sub
                Else

                End If
            Else

            End If
        Else
            txt_shift3_to.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Uses the same numeric check as the earlier shifts. With 18:00 as the start, "17:30" (1730 ≤
    ''' 1800) is cleared and "20:00" (2000) is kept.
    ''' </summary>
    Private Sub txt_shift3_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift3_to.Validated
        If Len(txt_shift3_from.Text) = 5 Then
            If Val(Replace(txt_shift3_to.Text, ":", "")) <= Val(Replace(txt_shift3_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift3_to.Text = ""
                txt_shift3_to.Focus()
            Else
            End If
        Else
        End If

    End Sub


    ''' <summary>
    ''' The fourth shift's start is format-checked like the others and must come after every earlier
    ''' shift end that applies.
    ''' </summary>
    Private Sub txt_shift4_from_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift4_from.Validating
        If Len(Trim(txt_shift4_from.Text)) = 1 Then
            txt_shift4_from.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_shift4_from.Text)) < 5 And Trim(txt_shift4_from.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_shift4_from.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_shift4_from.Text) = 5 And Trim(txt_shift4_from.Text) <> "" Then
            If Trim(txt_shift4_from.Text) = "" Or CInt(Mid(txt_shift4_from.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift4_from.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift4_from.Text, 1, 2)) = 24 And CInt(Mid(txt_shift4_from.Text, 4, 2)) > 0 Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift4_from.Focus()
                e.Cancel = True
                Exit Sub
            End If

        End If
        ' If any earlier shift has a complete end, the start is compared with all three ends.
        ' Being at or before any one of them clears the box and returns focus.
        If Len(txt_shift3_to.Text) = 5 Or Len(txt_shift2_to.Text) = 5 Or Len(txt_shift1_to.Text) = 5 Then
            Dim tf As String = ""
            tf = Insert_time(txt_shift4_from.Text)
            If tf <= Insert_time(txt_shift3_to.Text) Or tf <= Insert_time(txt_shift2_to.Text) Or tf <= Insert_time(txt_shift1_to.Text) Then
                MessageBox.Show("Fourth shift from time must be greater than First,second & Third to time")
                txt_shift4_from.Text = ""
                txt_shift4_from.Focus()
                Exit Sub
            Else
                Exit Sub
            End If

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The fourth shift's end must be numerically greater than its start, compared with the colon
    ''' removed. Otherwise it is cleared and refocused.
    ''' </summary>
    Private Sub txt_shift4_to_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_shift4_to.Validated
        If Len(txt_shift4_from.Text) = 5 Then
            If Val(Replace(txt_shift4_to.Text, ":", "")) <= Val(Replace(txt_shift4_from.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_shift4_to.Text = ""
                txt_shift4_to.Focus()
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' The fourth shift's end is kept only when the start is complete. Partial or out-of-range text
    ''' is cleared and the focus change is cancelled.
    ''' </summary>
    Private Sub txt_shift4_to_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_shift4_to.Validating
        If Len(txt_shift4_from.Text) = 5 Then
            If Len(Trim(txt_shift4_to.Text)) = 1 Then
                txt_shift4_to.Text = ""
                Exit Sub
            ElseIf Len(Trim(txt_shift4_to.Text)) < 5 And Trim(txt_shift4_to.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_shift4_to.Text = ""
                e.Cancel = True
                Exit Sub

            ElseIf Len(txt_shift4_to.Text) = 5 And Trim(txt_shift4_to.Text) <> "" Then
                If Trim(txt_shift4_to.Text) = "" Or CInt(Mid(txt_shift4_to.Text, 1, 2)) > 24 Or CInt(Mid(txt_shift4_to.Text, 4, 2)) > 59 Or CInt(Mid(txt_shift4_to.Text, 1, 2)) = 24 And CInt(Mid(txt_shift4_to.Text, 4, 2)) > 0 Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_shift4_to.Text = ""
                    e.Cancel = True
                    Exit Sub
                Else

                End If
            Else
            End If
        Else
            txt_shift4_to.Text = ""
        End If
    End Sub

    Private Sub txt_user_name_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_user_name.TextChanged

    End Sub


End Class
