' Event handlers for the main patient form: tab switching, appointment grid editing, date entry
' checks, key handling and medicine record navigation. The handlers share form-level state.
' dgv_today_SelectionChanged records the selected row's registration number (rowno) and serial
' (row_srno, curr_srno), and the register tab (index 2) reads them when it loads. Opening that tab
' sets check_registerflag, so the next tab change first tries to save the registration.
' Active_form holds the one MDI child opened from a tab, and it is closed before another child is
' shown.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Math
Imports System.Object
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Globalization
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

#Region "Panel"

    ''' <summary>
    ''' Runs on every tab switch. Any pending registration save comes first, then the step for the
    ''' newly selected index runs. Indexes not listed in the Select (0 and 6) only get the save
    ''' step. Any exception is reported in a message box, and the rest of the handler is skipped.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try

            ' check_registerflag is True only after the register tab has been opened (see Case 2).
            ' Leaving that tab therefore tries to save the registration once. save_from_other is
            ' "Y" only while btn_save_reg_Click runs from here, and is cleared afterwards.
            If check_registerflag = True Then
                save_from_other = "Y"
                If Trim(txt_name.Text) <> "" And Trim(cmb_gender.Text <> "") Then
                    btn_save_reg_Click(Nothing, Nothing)
                End If
                save_from_other = ""
            End If
            ' The flag is cleared on every switch so the save does not repeat. Case 2 sets it
            ' again if the register tab is chosen.
            check_registerflag = False

            Select Case TabControl1.SelectedIndex
                Case 1
                    ' In demo appointment mode, the add button is disabled and the handler stops.
                    If demo_appmt = True Then
                        btn_add.Enabled = False
                        Exit Sub
                    End If
                Case 3
                    ' Each tab that opens a child form follows the same pattern. It closes the
                    ' current child unless that child is this form, records the new child in
                    ' Active_form, shows it inside MDI and places it at a fixed position. Two
                    ' code-master tabs in a row close frm_codemaster before it is shown again with
                    ' the new code.
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_Contact
                    frm_Contact.MdiParent = MDI
                    frm_Contact.Show()
                    frm_Contact.Left = 5
                    frm_Contact.Top = 60
                Case 4
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_diary
                    frm_diary.MdiParent = MDI
                    frm_diary.Show()
                    frm_diary.Left = 5
                    frm_diary.Top = 60
                Case 5
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_email
                    frm_email.MdiParent = MDI
                    frm_email.Show()
                    frm_email.Left = 5
                    frm_email.Top = 60
                Case 7
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_codemaster
                    ' code_id is assigned before Show in every code-master case, so frm_codemaster
                    ' sees the code for the chosen tab while it is being shown.
                    code_id = "MT"
                    frm_codemaster.MdiParent = MDI
                    frm_codemaster.Show()
                    frm_codemaster.Left = 10
                    frm_codemaster.Top = 60
                    ' This narrow layout (grid at 307, width 370, column 1 hidden) is shared with
                    ' Case 13. Cases 8, 9 and 10 use the wider layout: grid at 250, width 515,
                    ' column 1 shown.
                    frm_codemaster.dgv_codemaster.Left = 307
                    frm_codemaster.dgv_codemaster.Columns(4).Width = 100
                    frm_codemaster.dgv_codemaster.Columns(1).Visible = False
                    frm_codemaster.dgv_codemaster.Width = 370
                Case 8
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_codemaster
                    code_id = "D"
                    frm_codemaster.MdiParent = MDI
                    frm_codemaster.Show()
                    frm_codemaster.Left = 10
                    frm_codemaster.Top = 60
                    frm_codemaster.dgv_codemaster.Left = 250
                    frm_codemaster.dgv_codemaster.Columns(4).Width = 45
                    frm_codemaster.dgv_codemaster.Columns(1).Visible = True
                    frm_codemaster.dgv_codemaster.Width = 515

                Case 9
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_codemaster

                    frm_codemaster.MdiParent = MDI
                    code_id = "DQ"
                    frm_codemaster.Show()
                    frm_codemaster.Left = 10
                    frm_codemaster.Top = 60
                    frm_codemaster.dgv_codemaster.Left = 250
                    frm_codemaster.dgv_codemaster.Columns(4).Width = 45
                    frm_codemaster.dgv_codemaster.Columns(1).Visible = True
                    frm_codemaster.dgv_codemaster.Width = 515

                Case 10
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_codemaster
                    code_id = "P"
                    frm_codemaster.MdiParent = MDI
                    frm_codemaster.Show()
                    frm_codemaster.Left = 10
                    frm_codemaster.Top = 60
                    frm_codemaster.dgv_codemaster.Left = 250
                    frm_codemaster.dgv_codemaster.Columns(4).Width = 45
                    frm_codemaster.dgv_codemaster.Columns(1).Visible = True
                    frm_codemaster.dgv_codemaster.Width = 515

                Case 11
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    frm_medicine.MdiParent = MDI
                    Active_form = frm_medicine
                    frm_medicine.Show()
                    frm_medicine.Left = 10
                    frm_medicine.Top = 60

                Case 12
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_codemaster
                    frm_codemaster.MdiParent = MDI
                    code_id = "T"
                    frm_codemaster.Show()
                    frm_codemaster.Left = 10
                    frm_codemaster.Top = 60
                    frm_codemaster.dgv_codemaster.Left = 250
                    ' This tab widens column 0 to 270 and makes columns 5 and 6 visible. It does
                    ' not set column 1.
                    frm_codemaster.dgv_codemaster.Columns(0).Width = 270
                    frm_codemaster.dgv_codemaster.Columns(4).Width = 45
                    frm_codemaster.dgv_codemaster.Columns(5).Visible = True
                    frm_codemaster.dgv_codemaster.Columns(6).Visible = True
                    frm_codemaster.dgv_codemaster.Width = 515
                Case 13
                    If Active_form IsNot Nothing Then
                        If Not Active_form Is Me Then
                            Active_form.close()
                        End If
                    End If
                    Active_form = frm_codemaster
                    code_id = "G"
                    frm_codemaster.MdiParent = MDI
                    frm_codemaster.Show()
                    frm_codemaster.Left = 10
                    frm_codemaster.Top = 60
                    frm_codemaster.dgv_codemaster.Left = 307
                    frm_codemaster.dgv_codemaster.Columns(4).Width = 100
                    frm_codemaster.dgv_codemaster.Columns(1).Visible = False
                    frm_codemaster.dgv_codemaster.Width = 370

                Case 14
                    End
                Case 2
                    ' In demo registration mode, nothing is loaded.
                    If demo_reg = True Then
                        Exit Sub
                    End If
                    ' Column 9 is read again only when the current row is actually selected.
                    ' Otherwise rowno keeps the value the last SelectionChanged stored.
                    If dgv_today.SelectedCells.Count > 0 Then
                        If dgv_today.CurrentRow.Selected = True Then
                            global_reg = Trim(dgv_today.CurrentRow.Cells(9).Value)
                            rowno = Val(dgv_today.CurrentRow.Cells(9).Value)
                        End If
                    End If
                    check_registerflag = True
                    ' A nonzero rowno means the row already has a registration, so its stored
                    ' record is loaded with fill_reg. Zero means a new patient: the appointment's
                    ' contact data is loaded with fill_contact.
                    If rowno <> 0 Then
                        ' This replaces the trimmed text read from column 9 with the numeric value
                        ' of rowno.
                        global_reg = rowno
                        clearcontrol()
                        fill_test()
                        fill_symptoms()
                        fill_final_diagnose()
                        fill_checkup()
                        fill_reg()
                        fill_parameter()
                        txt_dob.Focus()
                        Dim sql As String
                        ' The login row for drsrno has its login_mode set to 'N'. The SQL is built
                        ' by joining strings and run through IUD.
                        sql = "update login set login_mode='N' where login_srno=" & drsrno & " "
                        IUD(sql)
                    Else

                        ' row_srno is the column 5 serial that dgv_today_SelectionChanged stored
                        ' for a row with no registration number.
                        curr_srno = row_srno
                        clearcontrol()
                        fill_test()
                        fill_symptoms()
                        fill_final_diagnose()
                        fill_checkup()
                        fill_contact()
                        fill_parameter()
                        ' Drops the separators from global_date. For example, text shaped as
                        ' dd/mm/yyyy becomes ddmmyyyy: the first 2 characters, characters 4 and 5,
                        ' then the last 4.
                        txt_regdate.Text = Strings.Left(global_date, 2) & Mid(global_date, 4, 2) & Strings.Right(global_date, 4)
                        txt_dob.Focus()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

#End Region

#Region "Appointment"

    ''' <summary>
    ''' Writes an edited appointment row back to the Appointment table when the grid leaves the row.
    ''' </summary>
    Private Sub dgv_appmt_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgv_appmt.RowValidating
        Dim appcheck As String


        ' Rows with both column 12 and column 1 blank are skipped. Appending an empty string turns
        ' a null cell value into text before Trim.
        If Trim(dgv_appmt.CurrentRow.Cells(12).Value & "") = "" And Trim(dgv_appmt.CurrentRow.Cells(1).Value & "") = "" Then
            Exit Sub
        End If
        appcheck = ""
        ' Only rows with a nonzero serial in column 7 are updated. Val gives 0 for blank or
        ' non-numeric text, so such rows are not written here.
        If Val(Trim(dgv_appmt.CurrentRow.Cells(7).Value) & "") <> 0 Then
            ' Columns are mapped as follows: 0 time, 1 with, 2 contact, 3 email, 4 date, 6 type, 9
            ' regno, 13 gender, and only the first character of 11 as the shift. The row is
            ' matched on id (column 5) and serial (column 7). Each single quote in the text is
            ' doubled so it stays inside the SQL string literal.
            appcheck = "update Appointment set appmt_time='" & Replace(Insert_time(dgv_appmt.CurrentRow.Cells(0).Value) & "", "'", "''") & "',appmt_with='" & Replace(Trim(dgv_appmt.CurrentRow.Cells(1).Value), "'", "''") & _
            "',appmt_contact='" & Replace(Trim(dgv_appmt.CurrentRow.Cells(2).Value & ""), "'", "''") & "',appmt_email='" & Replace(Trim(dgv_appmt.CurrentRow.Cells(3).Value & ""), "'", "''") & _
            "',appmt_date='" & Replace(Insert_Date(dgv_appmt.CurrentRow.Cells(4).Value) & "", "'", "''") & "',appmt_type='" & Replace(Trim(dgv_appmt.CurrentRow.Cells(6).Value & ""), "'", "''") & "',appmt_shift='" & Replace(Strings.Left(dgv_appmt.CurrentRow.Cells(11).Value, 1), "'", "''") & "'," & _
            "appmt_regno=" & Val(Trim(dgv_appmt.CurrentRow.Cells(9).Value)) & " ,appmt_gender='" & Replace(Trim(dgv_appmt.CurrentRow.Cells(13).Value & ""), "'", "''") & "' where appmt_id=" & Val(Trim(dgv_appmt.CurrentRow.Cells(5).Value)) & " and appmt_srno=" & Val(Trim(dgv_appmt.CurrentRow.Cells(7).Value)) & ""
            IUD(appcheck)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Stores the current grid row's index and serial for other handlers, and for the register tab
    ''' in TabControl1_SelectedIndexChanged. Nothing changes while the grid has one row or none.
    ''' </summary>
    Private Sub dgv_today_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_today.SelectionChanged
        If dgv_today.Rows.Count > 1 Then
            curr_rowno = dgv_today.CurrentRow.Index
            curr_srno = dgv_today.CurrentRow.Cells(5).Value
            ' A row with a registration number in column 9 sets rowno. Otherwise rowno is 0 and
            ' row_srno holds the column 5 serial, so the register tab opens as a new patient.
            If Val(dgv_today.CurrentRow.Cells(9).Value) <> 0 Then
                rowno = Val(dgv_today.CurrentRow.Cells(9).Value)
            Else
                rowno = 0
                row_srno = dgv_today.CurrentRow.Cells(5).Value
            End If
        End If
    End Sub

#Region "Lab appmt"
    Private Sub txt_from_blokday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_from_blokday.KeyPress
        ' The Enter key moves focus to the next control by sending a Tab.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    ''' <summary>
    ''' Checks the "from" date after focus leaves the box. A bad date shows "Invalid Date", and the
    ''' box is cleared and refocused.
    ''' </summary>
    Private Sub txt_from_blokday_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_from_blokday.Validated
        Try

            If txt_from_blokday.Text = "" Then
                Exit Sub
            End If


            ' Trimmed text of exactly 4 characters is accepted without a date check.
            If Len(Trim(txt_from_blokday.Text)) = 4 Then
                Exit Sub
            End If
            If Len(Trim(txt_from_blokday.Text)) < 10 Then

                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_from_blokday.Focus()
                txt_from_blokday.Text = ""
                Exit Sub

            End If


            ' The day (characters 1 and 2), month (4 and 5) and year (7 to 10) are parsed as
            ' ddMMyyyy, whatever the separators at positions 3 and 6 are. An impossible date, such
            ' as day 31 with month 02, makes ParseExact throw, and the Catch below reports it.
            ' Text longer than 10 characters is not parsed.
            If Len(txt_from_blokday.Text) = 10 Then
                If IsDate(DateTime.ParseExact(Mid(txt_from_blokday.Text, 1, 2) & Mid(txt_from_blokday.Text, 4, 2) & Mid(txt_from_blokday.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)) = True Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_from_blokday.Text = ""
            txt_from_blokday.Focus()
        End Try
    End Sub
    Private Sub txt_to_blockday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_to_blockday.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub


    ''' <summary>
    ''' Applies the same rules as txt_from_blokday_Validated to the "to" date: empty or 4 characters
    ''' passes, under 10 is rejected, and exactly 10 must parse as ddMMyyyy.
    ''' </summary>
    Private Sub txt_to_blockday_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_to_blockday.Validated
        Try

            If txt_to_blockday.Text = "" Then
                Exit Sub
            End If


            If Len(Trim(txt_to_blockday.Text)) = 4 Then
                Exit Sub
            End If
            If Len(Trim(txt_to_blockday.Text)) < 10 Then

                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_to_blockday.Focus()
                txt_to_blockday.Text = ""
                Exit Sub

            End If


            If Len(txt_to_blockday.Text) = 10 Then
                If IsDate(DateTime.ParseExact(Mid(txt_to_blockday.Text, 1, 2) & Mid(txt_to_blockday.Text, 4, 2) & Mid(txt_to_blockday.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)) = True Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_to_blockday.Text = ""
            txt_to_blockday.Focus()
        End Try
    End Sub


    Private Sub cmb_pttype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_pttype.SelectedIndexChanged
        ' A registration number can only be typed for patient types other than "New". Picking
        ' "New" clears and disables the box.
        If Trim(cmb_pttype.Text) <> "New" Then
            txt_appmt_regno.Enabled = True
        Else
            txt_appmt_regno.Text = ""
            txt_appmt_regno.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads today's appointment grid.
    ''' </summary>
    Private Sub btn_reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reload.Click
        fill_today_appmt()
    End Sub

#End Region

    Private Function Check_login() As Boolean
        Dim message1 As String = ""
        Dim message As String = ""
        Check_login = 0
        If Check_login = True Then
            MsgBox(message1 & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & message, MsgBoxStyle.Critical, "Empty")
        End If
    End Function

    Private Sub btn_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control. Apostrophe keystrokes are discarded so they never
    ''' reach the text.
    ''' </summary>
    Private Sub txt_user_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        If e.KeyChar = "'"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_user_pwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        If e.KeyChar = "'"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmb_work_as_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub


    ''' <summary>
    ''' A key gets through only if it passes both filters. The first allows digits, control
    ''' characters and ChrW(Keys.Delete), which is '.'. The second allows digits, space, letters and
    ''' control characters. Together, only digits and control characters remain. For example, "A"
    ''' passes the second filter but fails the first, so it is blocked.
    ''' </summary>
    Private Sub txt_appmt_regno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_appmt_regno.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Delete)) Then
            e.Handled = True
        End If
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Space) Or Char.IsLetter(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If

        ' Enter is a control character, so it passes both filters and then moves focus on with a
        ' Tab.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

#Region "Medicine"
    ''' <summary>
    ''' Jumps to the first medicine record, by patient or by exam date depending on the radio button
    ''' checked.
    ''' </summary>
    Private Sub btn_fst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_fst.Click
        If rb_prev_user.Checked = True Then
            ' The lookup result always replaces current_regtno. When it is 0, show_user_medicine
            ' is skipped, but current_regtno is left at 0.
            current_regtno = Current_Prescribed_Regno("Registration_medicine", "pm_regno", current_regtno, "F")
            If current_regtno <> 0 Then
                show_user_medicine()

            End If
        End If
        If rb_same_pt.Checked = True Then
            ' Same pattern for the same patient: the first prescription date replaces
            ' current_examdate, and the list is shown only when the date is nonzero.
            current_examdate = Current_Prescription_Date("Registration_medicine", "pm_examdate", current_examdate, "F")
            If current_examdate <> 0 Then
                show_user_medicine()
            End If
        End If
    End Sub

#End Region
End Class
