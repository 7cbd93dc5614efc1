Imports System.Globalization
Imports System.Data.SqlClient

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

#Region "GRID"
    ''' <summary>
    ''' Rebuilds dgv_today with the appointments for global_date under the chosen shift filter.
    ''' Index 0 of cmb_shift follows the login shift and takes the first branch, while any other
    ''' index filters on one shift letter. Staff users see every doctor's appointments; other users
    ''' get an extra appmt_drname = drsrno condition. Every query joins Appointment to Login on the
    ''' doctor's serial number and orders by date, then serial.
    ''' </summary>
    Private Sub cmb_shift_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_shift.SelectedIndexChanged
        Dim str, shiftx As String
        str = ""
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim ID As Integer
        ID = cmb_shift.SelectedIndex

        Dim temp_date As String
        temp_date = Insert_Date(global_date)
        shiftx = frm_login.cmb_login_shift.Text

        ' For index 0 the login shift decides which shift codes are included. Morning adds no
        ' shift condition, After Noon keeps A, E and N, Evening keeps E and N, and Night keeps
        ' only N. If the login shift text matches none of the four cases, str stays empty.
        If ID = 0 Then
            If drworkas = "Staff" Then
                Select Case shiftx
                    Case "Morning"
                        ' The status test keeps every status except 'C' and also keeps rows whose
                        ' appmt_status is NULL. The explicit IS NULL is needed because a
                        ' comparison with NULL is never true in SQL.
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL)  order by appmt_date,appmt_srno"
                    Case "After Noon"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and (appmt_shift='A' or appmt_shift='E' or appmt_shift='N')  order by appmt_date,appmt_srno"
                    Case "Evening"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and (appmt_shift='E' or appmt_shift='N')  order by appmt_date,appmt_srno"
                    Case "Night"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_shift='N' order by appmt_date,appmt_srno"
                End Select
            Else
                Select Case shiftx
                    Case "Morning"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                    Case "After Noon"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and (appmt_shift='A' or appmt_shift='E' or appmt_shift='N') and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                    Case "Evening"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and (appmt_shift='E' or appmt_shift='N') and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                    Case "Night"
                        str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_shift='N' and appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
                End Select
            End If
        Else
            ' str_shift is the first character of the combo text, so a text starting with "E"
            ' filters on appmt_shift = 'E'. It is a form-level value and stays set after this
            ' handler.
            str_shift = Microsoft.VisualBasic.Left(cmb_shift.Text, 1)
            If drworkas = "Staff" Then
                str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_shift='" & str_shift & "' order by appmt_date,appmt_srno"
            Else
                str = "SELECT Appointment.*,login.* FROM Appointment,Login where appointment.appmt_drname=login.login_srno and  appmt_date = '" & temp_date & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_shift='" & str_shift & "' and  appmt_drname=" & drsrno & " order by appmt_date,appmt_srno"
            End If
        End If
        ds = New DataSet
        ds = Getdata(str)
        ' Rows are cleared before the loop, so each Rows.Add puts the new row at index l, and the
        ' data row and the grid row share that index.
        dgv_today.Rows.Clear()
        Dim l As Integer
        For l = 0 To ds.Tables(0).Rows.Count - 1
            dgv_today.Rows.Add()
            ' An empty time is copied as it is; only non-empty times go through select_time.
            If Trim(ds.Tables(0).Rows(l).Item("appmt_time").ToString & "") = "" Then
                dgv_today.Rows(l).Cells(0).Value = ds.Tables(0).Rows(l).Item("appmt_time").ToString & ""
            Else
                dgv_today.Rows(l).Cells(0).Value = select_time(ds.Tables(0).Rows(l).Item("appmt_time").ToString & "")
            End If
            dgv_today.Rows(l).Cells(1).Value = ds.Tables(0).Rows(l).Item("appmt_with").ToString & ""
            dgv_today.Rows(l).Cells(2).Value = ds.Tables(0).Rows(l).Item("appmt_contact").ToString & ""
            dgv_today.Rows(l).Cells(3).Value = ds.Tables(0).Rows(l).Item("appmt_email").ToString & ""
            dgv_today.Rows(l).Cells(4).Value = Select_Date(ds.Tables(0).Rows(l).Item("appmt_date").ToString & "")
            dgv_today.Rows(l).Cells(5).Value = ds.Tables(0).Rows(l).Item("appmt_id").ToString & ""
            dgv_today.Rows(l).Cells(6).Value = Trim(ds.Tables(0).Rows(l).Item("appmt_type").ToString & "")
            dgv_today.Rows(l).Cells(7).Value = Trim(ds.Tables(0).Rows(l).Item("appmt_srno").ToString & "")
            dgv_today.Rows(l).Cells(9).Value = ds.Tables(0).Rows(l).Item("appmt_regno").ToString & ""
            dgv_today.Rows(l).Cells(11).Value = Trim(ds.Tables(0).Rows(l).Item("appmt_shift").ToString & "")
            ' appmt_join, appmt_chkup and appmt_final_chkup count as true only when stored as 'T'.
            ' Any other value, including NULL, leaves the box unchecked in cells 8, 10 and 12.
            If Trim(ds.Tables(0).Rows(l).Item("appmt_join").ToString & "") = "T" Then
                dgv_today.Rows(l).Cells(8).Value = True
            Else
                dgv_today.Rows(l).Cells(8).Value = False
            End If
            If Trim(ds.Tables(0).Rows(l).Item("appmt_chkup").ToString & "") = "T" Then
                dgv_today.Rows(l).Cells(10).Value = True
            Else
                dgv_today.Rows(l).Cells(10).Value = False
            End If
            If Trim(ds.Tables(0).Rows(l).Item("appmt_final_chkup").ToString & "") = "T" Then
                dgv_today.Rows(l).Cells(12).Value = True
            Else
                dgv_today.Rows(l).Cells(12).Value = False
            End If
            ' Row colour follows the shift code: M is Lavender, A MistyRose, E Cornsilk and N
            ' Wheat. Any other code keeps the default colour.
            If Trim(ds.Tables(0).Rows(l).Item("appmt_shift").ToString & "") = "M" Then
                dgv_today.Rows(l).DefaultCellStyle.BackColor = Color.Lavender
            End If
            If Trim(ds.Tables(0).Rows(l).Item("appmt_shift").ToString & "") = "A" Then
                dgv_today.Rows(l).DefaultCellStyle.BackColor = Color.MistyRose
            End If
            If Trim(ds.Tables(0).Rows(l).Item("appmt_shift").ToString & "") = "E" Then
                dgv_today.Rows(l).DefaultCellStyle.BackColor = Color.Cornsilk
            End If
            If Trim(ds.Tables(0).Rows(l).Item("appmt_shift").ToString & "") = "N" Then
                dgv_today.Rows(l).DefaultCellStyle.BackColor = Color.Wheat
            End If
            ' Cell 15 holds the doctor's name and the appmt_drname value in one string, separated
            ' by a fixed run of spaces.
            dgv_today.Rows(l).Cells(15).Value = Trim(ds.Tables(0).Rows(l).Item("doctor_name").ToString & "") & "                                    " & Trim(ds.Tables(0).Rows(l).Item("appmt_drname").ToString & "")
            dgv_today.Rows(l).Cells(16).Value = Trim(ds.Tables(0).Rows(l).Item("appmt_gender").ToString & "")
        Next
    End Sub
    ''' <summary>
    ''' Apostrophes are swallowed at the keyboard. Enter is turned into Tab so focus leaves the box
    ''' and Validating runs.
    ''' </summary>
    Private Sub txt_cancel_appmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_cancel_appmt.KeyPress
        If e.KeyChar = "'"c Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' An empty box or a four-character value is accepted without checking, and anything shorter
    ''' than ten characters is rejected and cleared. A ten-character value is parsed as day, month
    ''' and year from positions 1-2, 4-5 and 7-10. A day that does not exist makes ParseExact throw
    ''' into the Catch.
    ''' </summary>
    Private Sub txt_cancel_appmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_cancel_appmt.Validating
        Try
            If txt_cancel_appmt.Text = "" Then Exit Sub
            If Len(Trim(txt_cancel_appmt.Text)) = 4 Then Exit Sub

            If Len(Trim(txt_cancel_appmt.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_cancel_appmt.Focus()
                txt_cancel_appmt.Text = ""
                Exit Sub
            End If
            If Len(txt_cancel_appmt.Text) = 10 Then
                If Not IsDate(DateTime.ParseExact(Mid(txt_cancel_appmt.Text, 1, 2) & Mid(txt_cancel_appmt.Text, 4, 2) & Mid(txt_cancel_appmt.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_cancel_appmt.Text = ""
            txt_cancel_appmt.Focus()
        End Try
        ' The lookup below runs whenever no Exit Sub was taken above, and that includes the path
        ' through the Catch after the box was cleared.
        Dim cmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim existdate, str As String

        existdate = Insert_Date(txt_cancel_appmt.Text)
        If con.State = ConnectionState.Closed Then con.Open()
        cmd.Connection = con
        ds.Clear()
        ' OleDb binds parameters by position, so the single added value fills the one placeholder
        ' whatever its name.
        str = "select * from Appointment where appmt_date= @appmt_date"
        cmd.CommandText = str
        cmd.Parameters.AddWithValue("@appmt_date", existdate)
        ds = New DataSet
        da.SelectCommand = cmd
        da.Fill(ds)
        ' The cancellation button is enabled only when at least one appointment exists on that
        ' date. Otherwise the box is cleared and the button's state is left as it was.
        If ds.Tables(0).Rows.Count > 0 Then
            btn_appmt_cancelation.Enabled = True
        Else
            MessageBox.Show("No Appointments of this day")
            txt_cancel_appmt.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Runs after each cell edit in the new-appointment grid and keeps its columns in step. Cell 9
    ''' holds the registration number, cell 6 the visit type, cells 1-3 name, contact and email, and
    ''' cell 13 sex; a blank cell 12 is defaulted to "Y". A non-zero registration number fills in
    ''' the patient's details and works out the visit type. A number already used on another row
    ''' clears the current row.
    ''' </summary>
    Private Sub dgv_appmt_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_appmt.CellEndEdit
        If Trim(dgv_appmt.CurrentRow.Cells(12).Value & "") = "" Then
            dgv_appmt.CurrentRow.Cells(12).Value = "Y"
        End If

        Dim ds As New DataSet
        Dim str As String
        ' Choosing "New" or blanking the type resets cell 9 to 0, which the check below then turns
        ' back into "New".
        If e.ColumnIndex = 6 Then
            If Trim(dgv_appmt.CurrentRow.Cells(6).Value) = "New" Or Trim(dgv_appmt.CurrentRow.Cells(6).Value) = "" Then
                dgv_appmt.CurrentRow.Cells(9).Value = 0
            Else
            End If
        End If

        If e.ColumnIndex = 1 Then
            If Not Trim(dgv_appmt.CurrentRow.Cells(1).Value) = "" Then
                callpatient_new()
            End If
        End If
        ' Zero or non-numeric text in cell 9 (Val gives 0) always means a new patient.
        If Val(dgv_appmt.CurrentRow.Cells(9).Value & "") = 0 Then
            dgv_appmt.CurrentRow.Cells(6).Value = "New"
        End If

        If Not Val(dgv_appmt.CurrentRow.Cells(9).Value & "") = 0 Then
            str = "select * from Registration where reg_no=" & Val(dgv_appmt.CurrentRow.Cells(9).Value & "") & ""
            ds = New DataSet
            ds = Getdata(str)
            If ds.Tables(0).Rows.Count > 0 Then
                dgv_appmt.CurrentRow.Cells(1).Value = ds.Tables(0).Rows(0).Item("reg_name") & ""
                dgv_appmt.CurrentRow.Cells(2).Value = ds.Tables(0).Rows(0).Item("reg_contactno") & ""
                dgv_appmt.CurrentRow.Cells(3).Value = ds.Tables(0).Rows(0).Item("reg_emailid") & ""
                dgv_appmt.CurrentRow.Cells(9).Value = Val(ds.Tables(0).Rows(0).Item("reg_no") & "")
                dgv_appmt.CurrentRow.Cells(13).Value = Trim(ds.Tables(0).Rows(0).Item("reg_sex") & "")
                '=========================================To check appointment Status New or OLD===============================================================
                str = ""
                ds.Clear()
                ' Takes only this patient's latest visit (highest dsrno) with the doctor selected
                ' in cmb_doctor, so visits to other doctors do not count.
                str = "select top 1 * from Registration_d where reg_no=" & Val(dgv_appmt.CurrentRow.Cells(9).Value & "") & " and check_by=" & cmb_doctor.SelectedValue & " order by dsrno desc "
                ds = New DataSet
                ds = Getdata(str)
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim examdate As String
                    ' The Select_Date result is read by position, so characters 1-2, 4-5 and 7-10
                    ' must hold day, month and year.
                    examdate = Select_Date(ds.Tables(0).Rows(0).Item("examination_date"))
                    Dim dateval As DateTime = DateTime.ParseExact(Mid(examdate, 1, 2) & Mid(examdate, 4, 2) & Mid(examdate, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)
                    Dim difference As Integer
                    ' Counts calendar days from the last examination to dat1; the week argument
                    ' has no effect for "d". For example, examined 01/03/2024 with dat1 11/03/2024
                    ' gives 10. That is "Old-New" when rec_days is 7, and "Old-Review" when
                    ' rec_days is 10 or more.
                    difference = DateDiff("d", dateval, dat1, FirstDayOfWeek.Sunday)
                    If difference > rec_days Then
                        dgv_appmt.CurrentRow.Cells(6).Value = "Old-New"
                    Else
                        dgv_appmt.CurrentRow.Cells(6).Value = "Old-Review"
                    End If
                Else
                    dgv_appmt.CurrentRow.Cells(6).Value = "New"
                End If
            Else
                ' An unknown registration number resets cell 9 to 0 and leaves before the
                ' duplicate check and the key sends.
                MessageBox.Show("No Record Found of this Regno & Name")
                dgv_appmt.CurrentRow.Cells(9).Value = 0
                Exit Sub
            End If
        End If
        Dim currow As Integer
        currow = dgv_appmt.CurrentRow.Index()
        Dim p As Integer
        ' Compares the current row's registration number with every other row's. After a match the
        ' current row's cell 9 becomes 0, and rows holding 0 are skipped, so no later row can
        ' match again in the same pass.
        For p = 0 To dgv_appmt.Rows.Count() - 1
            If Trim(dgv_appmt.CurrentRow.Cells(9).Value) = Trim(dgv_appmt.Rows(p).Cells(9).Value) And Not Val(CStr(dgv_appmt.Rows(p).Cells(9).Value)) = 0 And p <> currow Then
                MessageBox.Show("Record Already Exist")
                dgv_appmt.CurrentRow.Cells(1).Value = ""
                dgv_appmt.CurrentRow.Cells(2).Value = ""
                dgv_appmt.CurrentRow.Cells(3).Value = ""
                dgv_appmt.CurrentRow.Cells(6).Value = ""
                dgv_appmt.CurrentRow.Cells(9).Value = 0
            End If
        Next
        SendKeys.Send("{up}")
        SendKeys.Send("{TAB}")
        dgv_appmt.Focus()
    End Sub
    ''' <summary>
    ''' Only columns 0 to 3 get the shared TextBox_KeyPress handler, and the cast expects their
    ''' editing control to be a TextBox. The grid reuses one editing control, so removing the
    ''' handler before adding it keeps a single subscription however often an editor opens.
    ''' </summary>
    Private Sub dgv_appmt_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_appmt.EditingControlShowing
        If ((dgv_appmt.CurrentCell.ColumnIndex = 0 Or dgv_appmt.CurrentCell.ColumnIndex = 1 Or dgv_appmt.CurrentCell.ColumnIndex = 2 Or dgv_appmt.CurrentCell.ColumnIndex = 3) And e.Control IsNot Nothing) Then
            Dim explicitTextBox As TextBox = CType(e.Control, TextBox)
            RemoveHandler explicitTextBox.KeyPress, New KeyPressEventHandler(AddressOf TextBox_KeyPress)
            AddHandler explicitTextBox.KeyPress, New KeyPressEventHandler(AddressOf TextBox_KeyPress)
            gridname = "appmt"
        Else
            Exit Sub
        End If
    End Sub
#End Region

#Region "To display previous data"
    ''' <summary>
    ''' Loads the patient given by global_reg into the form. It fills txt_srno with the latest visit
    ''' serial, the text boxes with registration fields, TPKG and tpend with package totals, and
    ''' cmb_exam_date with past examination dates. It then selects the first date and runs that
    ''' combo's change handler directly.
    ''' </summary>
    Public Sub fill_reg()
        Dim m As String
        m = ""
        Dim ds As New DataSet
        Dim str As String
        str = ""
        '=============================================To get information about last DSRNO=============================================================================
        str = "select top 1 * from registration_d where reg_no=" & global_reg & " order by dsrno desc"
        ds = New DataSet
        ds = Getdata(str)
        If ds.Tables(0).Rows.Count > 0 Then
            ' If the patient has no visit rows, txt_srno keeps its previous text, and current_srno
            ' below is taken from it.
            Me.txt_srno.Text = Val(ds.Tables(0).Rows(0).Item("dsrno") & "")
        End If
        '=============================================To get information from Registration table=====================================================================
        m = "select * from Registration where reg_no=" & global_reg & ""
        ds = New DataSet
        ds = Getdata(m)
        If ds.Tables(0).Rows.Count > 0 Then
            current_srno = Val(txt_srno.Text)
            Me.txt_regno.Text = Trim(ds.Tables(0).Rows(0).Item("reg_no").ToString & "")
            txt_regdate.Text = Select_Date(ds.Tables(0).Rows(0).Item("reg_date").ToString & "")
            txt_dob.Text = Select_Date(ds.Tables(0).Rows(0).Item("reg_dob").ToString & "")
            txt_age.Text = Trim(ds.Tables(0).Rows(0).Item("reg_age").ToString & "")
            txt_contact.Text = Trim(ds.Tables(0).Rows(0).Item("reg_contactno").ToString & "")
            txt_address.Text = Trim(ds.Tables(0).Rows(0).Item("reg_address").ToString & "")
            txt_city.Text = Trim(ds.Tables(0).Rows(0).Item("reg_city").ToString & "")
            Me.txt_name.Text = Trim(ds.Tables(0).Rows(0).Item("reg_name").ToString & "")
            txt_familyhistory.Text = Trim(ds.Tables(0).Rows(0).Item("reg_family_history").ToString & "")
            txt_pasthistory.Text = Trim(ds.Tables(0).Rows(0).Item("reg_past_history").ToString & "")
            txt_emailid.Text = Trim(ds.Tables(0).Rows(0).Item("reg_emailid").ToString & "")
            cmb_inital.Text = Trim(ds.Tables(0).Rows(0).Item("reg_initial").ToString & "")
            cmb_gender.Text = Trim(ds.Tables(0).Rows(0).Item("reg_sex").ToString & "")
            TPKG = Val(Trim(ds.Tables(0).Rows(0).Item("reg_package") & ""))
            ' tpend is the package minus receipts: reg_package 5000 and reg_receipt 3000 give
            ' 2000. Blank values count as 0 through Val.
            tpend = Val(Trim(ds.Tables(0).Rows(0).Item("reg_package") & "")) - Val(Trim(ds.Tables(0).Rows(0).Item("reg_receipt") & ""))
        End If
        '=============================================To get the Previous Doctor name and Examination date============================================================
        ds.Clear()
        m = ""
        Dim labdate, ExDate As String
        labdate = global_date
        cmb_exam_date.Items.Clear()
        m = "select examination_date,dsrno,check_by,shift from Registration_d where reg_no=" & Val(txt_regno.Text) & " order by dsrno desc"
        ds = New DataSet
        ds = Getdata(m)
        cmb_exam_date.Items.Clear()
        cmb_exam_date.Text = ""
        ' global_date goes first, as the entry for a visit not yet saved. Each saved visit
        ' follows, newest first, as its date and dsrno separated by spaces.
        cmb_exam_date.Items.Add(labdate)
        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ExDate = Select_Date(ds.Tables(0).Rows(i).Item("examination_date").ToString) & "             " & Val(ds.Tables(0).Rows(i).Item("dsrno").ToString)
            ' A saved visit with the same date, login shift letter and doctor means today's visit
            ' already exists, so the item at index 0 is removed. That item is the global_date
            ' entry unless an earlier row has already removed it.
            If ds.Tables(0).Rows(i).Item("examination_date").ToString = Insert_Date(global_date) And Microsoft.VisualBasic.Left(global_shift, 1) = ds.Tables(0).Rows(i).Item("shift").ToString And drsrno = ds.Tables(0).Rows(i).Item("check_by") Then
                cmb_exam_date.Items.RemoveAt(0)
            End If
            cmb_exam_date.Items.Add(ExDate)
        Next
        ds.Clear()
        If Not cmb_exam_date.Items.Count <= 0 Then
            cmb_exam_date.SelectedIndex = 0
            ' The handler is called with Nothing for sender and e, so it must not rely on either.
            cmb_exam_date_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so focus moves on.
    ''' </summary>
    Private Sub cmb_exam_date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_exam_date.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
#End Region
End Class
