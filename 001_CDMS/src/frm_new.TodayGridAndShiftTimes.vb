' Handles today's appointment grid and the shift time boxes on frm_new. Double-clicking a grid row
' stores the row index and its appointment id (cell 5) in form-level fields. Then, depending on
' the column, it either loads that appointment from the Appointment table into the new-appointment
' group or moves to the registration tab with the row's fee. fill_contact later reuses the stored
' id to fill the registration contact fields. Each shift time box takes HH:MM text, checked on
' Validating for format and, for start times, for coming after the earlier shifts' end times,
' while Enter acts as Tab.
Imports System.Data.SqlClient
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The clicked column decides the action: columns 1–3 open the appointment editor for the row,
    ''' and columns 9 and 10 jump to the registration tab. The row index and cell 5 id are stored
    ''' first so fill_contact can use them after this handler returns.
    ''' </summary>
    Private Sub dgv_today_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_today.CellDoubleClick
        ' The editor fields are wiped before any branch, so a row with no stored appointment opens
        ' an empty editor rather than the previous row's data.
        clearcontrol()
        txt_appmt_regno.Text = ""
        txt_ptname.Text = ""

        curr_rowno = dgv_today.CurrentRow.Index
        curr_srno = dgv_today.CurrentRow.Cells(5).Value

        ' A nonzero filter shift maps to the appointment shift one position earlier (filter index
        ' 2 selects appointment index 1). Index 0 falls back to the shift chosen on the login
        ' form.
        If cmb_shift.SelectedIndex <> 0 Then
            cmb_appmt_shift.SelectedIndex = cmb_shift.SelectedIndex - 1
        Else
            cmb_appmt_shift.SelectedIndex = frm_login.cmb_login_shift.SelectedIndex
        End If

        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
            ' The grid, regno box and new-appointment button are disabled while the group is open,
            ' so no other row can be picked mid-edit.
            gp_todays_new_appmt.Visible = True
            dgv_today.Enabled = False
            txt_appmt_regno.Enabled = False
            btn_todays_new_appmt.Enabled = False

            Dim apmt_srno As String = dgv_today.CurrentRow.Cells(5).Value
            ' A blank id means the row has no Appointment record, and the group still opens with
            ' the cleared fields.
            If Trim(apmt_srno) <> "" Then
                Dim sql As String
                sql = "Select * from Appointment where appmt_id=" & CInt(apmt_srno) & ""
                ds = New DataSet
                ds = Getdata(sql)
                If ds.Tables(0).Rows.Count > 0 Then
                    gp_todays_new_appmt.Visible = True

                    txt_ptname.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_with").ToString & "")
                    txt_ptcontactno.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_contact").ToString & "")
                    txt_ptemailid.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_email").ToString & "")
                    cmb_pttype.Text = ds.Tables(0).Rows(0).Item("appmt_type").ToString & ""
                    txt_ptid.Text = ds.Tables(0).Rows(0).Item("appmt_id").ToString & ""
                    ' The regno box is re-enabled and filled only when the stored regno is numeric
                    ' and nonzero. Val of a blank or text value gives 0, so in that case the box
                    ' stays disabled and empty.
                    If Val(ds.Tables(0).Rows(0).Item("appmt_regno") & "") <> 0 Then
                        txt_appmt_regno.Enabled = True
                        txt_appmt_regno.Text = ds.Tables(0).Rows(0).Item("appmt_regno").ToString & ""
                    End If


                    ' Doctor and sex come from grid cells 15 and 16, not from the query result.
                    cmb_doctor6.Text = dgv_today.CurrentRow.Cells(15).Value
                    cmb_sex.Text = dgv_today.CurrentRow.Cells(16).Value
                End If
            End If
        End If

        ' A double-click on column 10 runs this block and also the ElseIf branch below. This block
        ' acts only when cell 9 is filled, and both paths take the fee from cell 13 and open tab
        ' 2.
        If dgv_today.CurrentCell.ColumnIndex = 10 Then
            If dgv_today.CurrentRow.Cells(9).Value <> "" Then
                global_reg = Trim(dgv_today.CurrentRow.Cells(9).Value)
                Dim sql As String
                ' The login row drsrno gets mode 'N' here and again in the column 9 branch.
                sql = "update login set login_mode='N' where login_srno=" & drsrno & " "
                IUD(sql)
                TabControl1.SelectTab(2)
                txt_dob.Focus()
                fee = dgv_today.CurrentRow.Cells(13).Value
                btn_save_reg.Enabled = True
                btn_cancel_reg.Enabled = True
                btn_add_reg.Enabled = True
                gp_checkup.Visible = True
            End If
        End If

        If dgv_today.CurrentCell.ColumnIndex = 9 Then
            ' On column 9, rowno takes the numeric value of cell 9, or 0 when the cell is blank or
            ' non-numeric. For example, '105' gives 105 and enables Button2, while 'abc' gives 0
            ' and leaves Button2 as it was.
            If Val(CStr(dgv_today.CurrentRow.Cells(9).Value)) <> 0 Then
                global_reg = Trim(dgv_today.CurrentRow.Cells(9).Value)
                rowno = Val(dgv_today.CurrentRow.Cells(9).Value)
                Button2.Enabled = True
                Dim sql As String
                sql = "update login set login_mode='N' where login_srno=" & drsrno & " "
                IUD(sql)
            Else
                rowno = 0
            End If
            fee = dgv_today.CurrentRow.Cells(13).Value
            TabControl1.SelectTab(2)
            txt_dob.Focus()
            btn_save_reg.Enabled = True
            btn_cancel_reg.Enabled = True
            btn_add_reg.Enabled = True
        ElseIf dgv_today.CurrentCell.ColumnIndex = 10 Then
            ' msave is reset to 0 on this path only.
            msave = 0
            TabControl1.SelectTab(2)
            txt_dob.Focus()
            fee = dgv_today.CurrentRow.Cells(13).Value
            gp_checkup.Visible = True
            btn_save_reg.Enabled = True
            btn_cancel_reg.Enabled = True
            btn_add_reg.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Depends on curr_srno from the last grid double-click. If no Appointment row matches, the
    ''' registration fields are left as they were.
    ''' </summary>
    Sub fill_contact()
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim sql As String
        sql = "select * from Appointment where appmt_id=" & curr_srno & ""
        ds = New DataSet
        ds = Getdata(sql)

        If ds.Tables(0).Rows.Count > 0 Then
            txt_name.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_with").ToString & "")
            txt_contact.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_contact").ToString & "")
            txt_emailid.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_email").ToString & "")
            cmb_gender.Text = Trim(ds.Tables(0).Rows(0).Item("appmt_gender").ToString & "")
            ' The registration date and exam date both take global_date, not any date stored on
            ' the appointment.
            txt_regdate.Text = global_date
            cmb_exam_date.Text = global_date
        End If
    End Sub
    ''' <summary>
    ''' The apostrophe (Chr 39) is swallowed and Enter (Chr 13) is sent on as Tab, which moves focus
    ''' to the next control. Every time box below uses the same pair of rules.
    ''' </summary>
    Private Sub txt_fromeve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fromeve.KeyPress
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_fromeve_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_fromeve.Validating
        ' One character clears the box and skips the order check. Two to four characters are
        ' rejected with focus kept through e.Cancel. Five characters are read as HH:MM, taking the
        ' hour from positions 1–2 and the minutes from 4–5.
        If Len(Trim(txt_fromeve.Text)) = 1 Then
            txt_fromeve.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_fromeve.Text)) < 5 And Trim(txt_fromeve.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_fromeve.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_fromeve.Text) = 5 And Trim(txt_fromeve.Text) <> "" Then
            ' Hours up to 24 and minutes up to 59 pass, but 24 only with 00: '24:00' is accepted,
            ' while '24:05' and '18:60' are rejected.
            If Trim(txt_fromeve.Text) = "" Or CInt(Mid$(txt_fromeve.Text, 1, 2)) > 24 Or CInt(Mid$(txt_fromeve.Text, 4, 2)) > 59 Or _
               (CInt(Mid$(txt_fromeve.Text, 1, 2)) = 24 And CInt(Mid$(txt_fromeve.Text, 4, 2)) > 0) Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_fromeve.Focus()
                e.Cancel = True
                Exit Sub
            End If

        End If

        ' The order check runs only if morning-to or afternoon-to holds a full five-character
        ' time. The values from Insert_time are compared as strings with <=, so the check relies
        ' on Insert_time producing text that sorts in time order.
        If Len(txt_tonoon.Text) = 5 Or Len(txt_totime.Text) = 5 Then
            Dim EVENINGFROM As String = ""
            EVENINGFROM = Insert_time(txt_fromeve.Text)

            If EVENINGFROM <= Insert_time(txt_tonoon.Text) Or EVENINGFROM <= Insert_time(txt_totime.Text) Then
                MessageBox.Show("Evening from time must be greater than Morning and Afternoon to time")
                ' A failed order check clears the box but does not set e.Cancel.
                txt_fromeve.Text = ""
                txt_fromeve.Focus()

            Else

            End If
        Else

        End If
    End Sub

    Private Sub txt_fromnight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fromnight.KeyPress
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_fromnight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_fromnight.Validating
        If Len(Trim(txt_fromnight.Text)) = 1 Then
            txt_fromnight.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_fromnight.Text)) < 5 And Trim(txt_fromnight.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_fromnight.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_fromnight.Text) = 5 And Trim(txt_fromnight.Text) <> "" Then
            If Trim(txt_fromnight.Text) = "" Or CInt(Mid$(txt_fromnight.Text, 1, 2)) > 24 Or CInt(Mid$(txt_fromnight.Text, 4, 2)) > 59 Or _
               (CInt(Mid$(txt_fromnight.Text, 1, 2)) = 24 And CInt(Mid$(txt_fromnight.Text, 4, 2)) > 0) Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_fromnight.Focus()
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Night-from is checked once any of evening-, afternoon- or morning-to is full, and it
        ' must exceed all three Insert_time values to be kept.
        If Len(txt_toeve.Text) = 5 Or Len(txt_tonoon.Text) = 5 Or Len(txt_totime.Text) = 5 Then
            Dim NIGHTFROM As String = ""
            NIGHTFROM = Insert_time(txt_fromnight.Text)

            If NIGHTFROM <= Insert_time(txt_toeve.Text) Or NIGHTFROM <= Insert_time(txt_tonoon.Text) Or _
                NIGHTFROM <= Insert_time(txt_totime.Text) Then
                MessageBox.Show("Night from time must be greater than Morning,Afternoon & Evening to time")
                txt_fromnight.Text = ""
                txt_fromnight.Focus()

            Else

            End If
        Else

        End If
    End Sub

    Private Sub txt_fromnoon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fromnoon.KeyPress
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_fromnoon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_fromnoon.Validating
        If Len(Trim(txt_fromnoon.Text)) = 1 Then
            txt_fromnoon.Text = ""
            Exit Sub
        ElseIf Len(Trim(txt_fromnoon.Text)) < 5 And Trim(txt_fromnoon.Text) <> "" Then
            MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
            txt_fromnoon.Focus()
            e.Cancel = True
            Exit Sub

        ElseIf Len(txt_fromnoon.Text) = 5 And Trim(txt_fromnoon.Text) <> "" Then
            If Trim(txt_fromnoon.Text) = "" Or CInt(Mid$(txt_fromnoon.Text, 1, 2)) > 24 Or CInt(Mid$(txt_fromnoon.Text, 4, 2)) > 59 Or _
               (CInt(Mid$(txt_fromnoon.Text, 1, 2)) = 24 And CInt(Mid$(txt_fromnoon.Text, 4, 2)) > 0) Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_fromnoon.Focus()
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Afternoon-from is compared only with morning-to.
        If Len(txt_totime.Text) = 5 Then
            Dim AFTERFROM As String = ""
            AFTERFROM = Insert_time(txt_fromnoon.Text)

            If AFTERFROM <= Insert_time(txt_totime.Text) Then
                MessageBox.Show("after noon from time must be greater than morning to time")
                txt_fromnoon.Text = ""
                txt_fromnoon.Focus()

            Else

            End If
        Else

        End If
    End Sub

    Private Sub txt_tonoon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_tonoon.KeyPress
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_tonoon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_tonoon.Validating
        ' Afternoon-to is kept only when afternoon-from holds a full five-character time.
        ' Otherwise whatever was typed is cleared and the box is accepted.
        If Len(txt_fromnoon.Text) = 5 Then
            If Len(Trim(txt_tonoon.Text)) = 1 Then
                txt_tonoon.Text = ""
                Exit Sub
            ElseIf Len(Trim(txt_tonoon.Text)) < 5 And Trim(txt_tonoon.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_tonoon.Text = ""
                e.Cancel = True
                Exit Sub

            ElseIf Len(txt_tonoon.Text) = 5 And Trim(txt_tonoon.Text) <> "" Then
                If Trim(txt_tonoon.Text) = "" Or CInt(Mid$(txt_tonoon.Text, 1, 2)) > 24 Or CInt(Mid$(txt_tonoon.Text, 4, 2)) > 59 Or _
                   (CInt(Mid$(txt_tonoon.Text, 1, 2)) = 24 And CInt(Mid$(txt_tonoon.Text, 4, 2)) > 0) Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_tonoon.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Else
            txt_tonoon.Text = ""
        End If
    End Sub

    Private Sub txt_tonight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_tonight.KeyPress
        If e.KeyChar = Chr(39) Then e.Handled = True
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub txt_tonight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_tonight.Validating
        ' Night-to follows the afternoon-to rules, keyed on night-from. An out-of-range
        ' five-character time is also cleared here, whereas afternoon-to keeps it.
        If Len(txt_fromnight.Text) = 5 Then
            If Len(Trim(txt_tonight.Text)) = 1 Then
                txt_tonight.Text = ""
                Exit Sub
            ElseIf Len(Trim(txt_tonight.Text)) < 5 And Trim(txt_tonight.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                txt_tonight.Text = ""
                e.Cancel = True
                Exit Sub

            ElseIf Len(txt_tonight.Text) = 5 And Trim(txt_tonight.Text) <> "" Then
                If Trim(txt_tonight.Text) = "" Or CInt(Mid$(txt_tonight.Text, 1, 2)) > 24 Or CInt(Mid$(txt_tonight.Text, 4, 2)) > 59 Or _
                   (CInt(Mid$(txt_tonight.Text, 1, 2)) = 24 And CInt(Mid$(txt_tonight.Text, 4, 2)) > 0) Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical, "Invalid Data")
                    txt_tonight.Text = ""
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Else
            txt_tonight.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Enter moves focus on from the shift filter as in the time boxes, but apostrophes are not
    ''' blocked here.
    ''' </summary>
    Private Sub cmb_shift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_shift.KeyPress
        If e.KeyChar = Chr(13) Then SendKeys.Send(Chr(9))
    End Sub

End Class
