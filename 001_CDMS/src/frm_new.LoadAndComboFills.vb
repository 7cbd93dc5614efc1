' Manages the form's appointment panel and its lookup lists. The save handler checks the patient
' fields, finds the next appointment id, and then inserts a new row into Appointment or updates
' the one whose id is in txt_ptid. It mirrors the values into dgv_today and then reloads that grid
' with fill_today_appmt. The radio handlers set msave and bring one history or checkup panel to
' the front. Load prepares the report workbook files, swaps a dgv_days column for a masked date
' column, and calls the fill routines that bind the combos from Code_m, Login and Registration.
' Closing or disposing the form ends the whole application.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Private Sub btn_todays_new_appmt_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_todays_new_appmt_save.Click
        Dim ds As New DataSet
        Dim qry As String
        Dim cnt, cnt_app As Integer
        Dim str_q As String
        Dim str_q_app As String
        Dim sel_date, sel_app_date, sel_regdate As String
        Dim seldate_app, app_monthid, app_year, app_day As String
        Dim i, j As Integer
        Dim empRow() As DataRow
        Dim k As Integer
        Dim mm, mm1 As Integer
        ' A patient name, gender and type are always required. A registration number is also
        ' required unless the type is "New".
        If Trim(cmb_pttype.Text) = "" Or Trim(cmb_sex.Text) = "" Or Trim(txt_ptname.Text) = "" Then
            MessageBox.Show("Fill Name,Gender and Type")
            Exit Sub
        ElseIf Trim(txt_appmt_regno.Text) = "" Then
            If cmb_pttype.Text <> "" Then
                If cmb_pttype.Text <> "New" Then
                    MessageBox.Show("Reg no. is required")
                    Exit Sub
                End If
            End If
        End If

        ' A returning patient must match an existing Registration row on both number and name. Val
        ' turns non-numeric number text into 0, which then fails the lookup unless such a row
        ' exists.
        If Trim(cmb_pttype.Text) <> "New" Then
            Dim qrychk = "Select * from Registration where reg_no=" & Val(txt_appmt_regno.Text) & " and reg_name='" & Replace(txt_ptname.Text, "'", "''") & "'"
            ds = New DataSet
            ds = Getdata(qrychk)
            If ds.Tables(0).Rows.Count > 0 Then

            Else
                MessageBox.Show("No Record Found of this Regno & Name")
                txt_appmt_regno.Text = ""
                txt_appmt_regno.Focus()
                Exit Sub
            End If

        End If
        ' Shifts earlier in the list than the login shift are closed. For example, a login shift
        ' at index 1 rejects an appointment shift at index 0.
        If cmb_appmt_shift.SelectedIndex < frm_login.cmb_login_shift.SelectedIndex Then
            MessageBox.Show("Appointment of this Shift is Closed Now")
            Exit Sub
        End If
        ' Appointments are always dated global_date, converted by Insert_Date to the stored form.
        ' The date is not taken from any field on the panel.
        sel_app_date = Insert_Date(global_date)


        sel_date = ""
        mode = "ADD"
        ' The next id is the largest appmt_id plus one, so a maximum of 41 gives 42. On an empty
        ' table maxid is NULL, its text is empty, and Val("") + 1 gives 1.
        qry = "select max(appmt_id) as maxid from Appointment"
        ds = Getdata(qry)
        If ds.Tables(0).Rows.Count > 0 Then
            If Trim(ds.Tables(0).Rows(0).ToString & "") = "" Then
                sel_date = "1"
            Else
                sel_date = Val(Trim(ds.Tables(0).Rows(0).Item("maxid").ToString & "")) + 1
            End If
        End If
        ds.Clear()
        Dim new_query As String
        ' An empty or zero txt_ptid means a new appointment. Any other value is the id of the row
        ' being edited.
        If Val(txt_ptid.Text) = 0 Then
            If Trim(txt_appmt_regno.Text) <> "" Then
                ' A registration number may appear only once in today's grid, and column 9 holds
                ' it. On a match the panel fields are cleared and nothing is saved.
                For i = 0 To dgv_today.Rows.Count - 1
                    If Trim(dgv_today.Rows(i).Cells(9).Value) = Trim(txt_appmt_regno.Text) Then
                        MessageBox.Show("Record Already Exist")
                        txt_ptname.Text = ""
                        txt_ptcontactno.Text = ""
                        txt_ptemailid.Text = ""
                        cmb_appmt_shift.Text = ""
                        cmb_pttype.Text = ""
                        txt_appmt_regno.Text = ""
                        Exit Sub
                    End If
                Next
            End If
            ' The name is stored in proper case and single quotes are doubled in every text value.
            ' Only the first character of the shift text is stored, the join flag starts as 'F',
            ' and the doctor comes from cmb_doctor6's selected login_srno.
            new_query = "insert into Appointment(appmt_id,appmt_with,appmt_contact,appmt_email,appmt_type,appmt_date,appmt_shift,appmt_join,appmt_regno,appmt_drname,appmt_gender)values(" & sel_date & ",'" & Replace(StrConv(Trim(txt_ptname.Text), VbStrConv.ProperCase), "'", "''") & "','" & Replace(txt_ptcontactno.Text, "'", "''") & "','" & Replace(txt_ptemailid.Text, "'", "''") & "','" & Replace(cmb_pttype.Text, "'", "''") & "','" & sel_app_date & "','" & Replace(Microsoft.VisualBasic.Left(cmb_appmt_shift.Text, 1), "'", "''") & "','F'," & Val(txt_appmt_regno.Text) & "," & cmb_doctor6.SelectedValue & ",'" & Replace(cmb_sex.Text, "'", "''") & "')"
            IUD(new_query)
            MessageBox.Show("Successfully Saved")
            ' The cells are written at index cnt - 1. That is where the added row lands when the
            ' grid ends with its new-row placeholder, because Rows.Add inserts ahead of it.
            cnt = dgv_today.Rows.Count
            dgv_today.Rows.Add()
            dgv_today.Rows(cnt - 1).Cells(1).Value = txt_ptname.Text
            dgv_today.Rows(cnt - 1).Cells(2).Value = txt_ptcontactno.Text
            dgv_today.Rows(cnt - 1).Cells(3).Value = txt_ptemailid.Text
            dgv_today.Rows(cnt - 1).Cells(4).Value = Select_Date(sel_app_date)
            dgv_today.Rows(cnt - 1).Cells(5).Value = sel_date
            dgv_today.Rows(cnt - 1).Cells(6).Value = cmb_pttype.Text
            dgv_today.Rows(cnt - 1).Cells(11).Value = Microsoft.VisualBasic.Left(cmb_appmt_shift.Text, 1)
            dgv_today.Rows(cnt - 1).Cells(16).Value = cmb_sex.Text
            ' A blank registration number is shown as 0, matching the Val result that was stored.
            If Trim(txt_appmt_regno.Text) = "" Then
                txt_appmt_regno.Text = 0
            End If
            dgv_today.Rows(cnt - 1).Cells(9).Value = Val(txt_appmt_regno.Text)
        Else
            ' When editing, the duplicate check skips the grid's current row, so an appointment
            ' can keep its own registration number.
            cnt = dgv_today.CurrentRow.Index
            For k = 0 To dgv_today.Rows.Count - 1
                If CStr(dgv_today.Rows(k).Cells(9).Value) <> "" And Trim(dgv_today.Rows(k).Cells(9).Value) = Trim(txt_appmt_regno.Text) And k <> cnt Then
                    MessageBox.Show("Record Already Exist")
                    txt_ptname.Text = ""
                    txt_ptcontactno.Text = ""
                    txt_ptemailid.Text = ""
                    cmb_appmt_shift.Text = ""
                    cmb_pttype.Text = ""
                    txt_appmt_regno.Text = ""
                    Exit Sub
                End If
            Next
            ' The update never changes appmt_id or appmt_drname. The doctor chosen when the
            ' appointment was created therefore stays.
            new_query = "update Appointment set appmt_with ='" & Replace(StrConv(Trim(txt_ptname.Text), VbStrConv.ProperCase), "'", "''") & "',appmt_contact= '" & Replace(txt_ptcontactno.Text, "'", "''") & "',appmt_email ='" & Replace(txt_ptemailid.Text, "'", "''") & "',appmt_type='" & Replace(cmb_pttype.Text, "'", "''") & "',appmt_date='" & sel_app_date & "',appmt_shift='" & Replace(Microsoft.VisualBasic.Left(cmb_appmt_shift.Text, 1), "'", "''") & "',appmt_join='F',appmt_regno=" & Val(txt_appmt_regno.Text) & ",appmt_gender='" & Replace(cmb_sex.Text, "'", "''") & "' where appmt_id=" & Val(txt_ptid.Text) & ""
            IUD(new_query)
            MessageBox.Show("Successfully updated")
            dgv_today.CurrentRow.Cells(1).Value = txt_ptname.Text
            dgv_today.CurrentRow.Cells(2).Value = txt_ptcontactno.Text
            dgv_today.CurrentRow.Cells(3).Value = txt_ptemailid.Text
            dgv_today.CurrentRow.Cells(4).Value = Select_Date(sel_app_date)
            dgv_today.CurrentRow.Cells(5).Value = sel_date
            dgv_today.CurrentRow.Cells(6).Value = cmb_pttype.Text
            ' The shift cell takes str_shift here, while the insert path uses the first character
            ' of the combo text.
            dgv_today.CurrentRow.Cells(11).Value = str_shift
            dgv_today.CurrentRow.Cells(9).Value = Val(txt_appmt_regno.Text)
            dgv_today.CurrentRow.Cells(16).Value = cmb_sex.Text
        End If

        ' Closing the panel re-enables the grid and its button. Reloading today's list then
        ' replaces the hand-written cells with the stored data.
        gp_todays_new_appmt.Visible = False
        dgv_today.Enabled = True
        btn_todays_new_appmt.Enabled = True
        txt_ptid.Text = ""
        txt_ptcontactno.Text = ""
        txt_ptemailid.Text = ""
        txt_ptname.Text = ""
        txt_appmt_regno.Text = ""
        fill_today_appmt()


    End Sub
    ''' <summary>
    ''' Cancelling hides the panel and clears most fields without touching the database.
    ''' </summary>
    Private Sub btn_exit_todays_new_appmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit_todays_new_appmt.Click
        gp_todays_new_appmt.Visible = False
        dgv_today.Enabled = True
        btn_todays_new_appmt.Enabled = True
        txt_ptid.Text = ""
        txt_ptcontactno.Text = ""
        txt_ptemailid.Text = ""
        txt_ptname.Text = ""
    End Sub


    ''' <summary>
    ''' CheckedChanged also fires when a button is unchecked. Only the newly checked button shows
    ''' its panel, but msave is set to 1 either way.
    ''' </summary>
    Private Sub rb_gc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_gc.CheckedChanged
        msave = 1
        If rb_gc.Checked = True Then
            gp_checkup.Visible = True
            gp_checkup.BringToFront()
            dgv_new_checkup.Visible = True
            dgv_other.Visible = False
            Btn_back_chk.Visible = False
            DataGridViewTextBoxColumn21.Visible = True
            DataGridViewTextBoxColumn24.Visible = True
        End If

    End Sub

    Private Sub rb_testadvice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_testadvice.CheckedChanged
        msave = 1
        If rb_testadvice.Checked = True Then
            gp_test.Visible = True
            gp_test.BringToFront()
            col_chktest.Visible = True
            col_test.Visible = True
        End If
    End Sub

    Private Sub rb_family_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_family.CheckedChanged
        msave = 1
        If rb_family.Checked = True Then
            gp_family.Visible = True
            gp_family.BringToFront()
            txt_familyhistory.Focus()
        End If
    End Sub

    Private Sub rb_past_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_past.CheckedChanged
        msave = 1
        If rb_past.Checked = True Then
            gp_past.Visible = True
            gp_past.BringToFront()
            txt_pasthistory.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Excel references are released before End stops the whole application.
    ''' </summary>
    Private Sub frm_new_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ws = Nothing
        wb = Nothing
        App_Excel = Nothing
        End
    End Sub

    ''' <summary>
    ''' Closing this form ends the program at once.
    ''' </summary>
    Private Sub frm_new_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    Private Sub frm_new_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim fso As Scripting.FileSystemObject
        fso = New Scripting.FileSystemObject
        ' MP.xls is created empty when missing, using Output mode. It is then copied over
        ' MPXYZ.xls, so both files exist before any report runs. The Append open and close pairs
        ' write nothing, and FileClose with no arguments closes every open file number.
        If fso.FileExists("C:\Reports\MP.xls") = True Then
            FileOpen(12, "C:\Reports\MP.xls", OpenMode.Append)
            FileClose()
            fso.CopyFile("C:\Reports\MP.xls", "C:\Reports\MPXYZ.xls", True)
            FileOpen(12, "C:\Reports\MPXYZ.xls", OpenMode.Append)
            FileClose()
        Else
            FileOpen(12, "C:\Reports\MP.xls", OpenMode.Output)
            FileClose()
            FileOpen(12, "C:\Reports\MP.xls", OpenMode.Append)
            FileClose()
            fso.CopyFile("C:\Reports\MP.xls", "C:\Reports\MPXYZ.xls", True)
            FileOpen(12, "C:\Reports\MPXYZ.xls", OpenMode.Append)
            FileClose()
        End If

        check_registerflag = False

        txt_rptfrom.Text = Format(Now, "ddMMyyyy")
        txt_rpto.Text = Format(Now, "ddMMyyyy")
        ' Column13 is replaced at the same position by a masked column bound to the same data
        ' property. Dates then display and edit as ##/##/####.
        i = dgv_days.Columns.IndexOf(dgv_days.Columns.Item("Column13"))
        dgv_days.Columns.RemoveAt(i)
        Dim col As DataGridViewMaskedEditColumn
        col = New DataGridViewMaskedEditColumn
        col.Mask = "##/##/####"
        col.Name = "Date"
        col.DataPropertyName = "Column13"
        col.SortMode = DataGridViewColumnSortMode.Automatic
        dgv_days.Columns.Insert(i, col)
        ' The doctor list is created before the combos and grids that use it are filled.
        create_doctor_list()
        fill_checkup()
        fill_test()
        fill_doctor()
        filltype()
        filldoseqty()
        filldose()
        fillprocedure()
        filldate()
        filldays()
        fill_appmt()
        fill_today_appmt()
        fill_diagnosis()
        fill_dcenter()
        fill_dr_report()
        fill_final_diagnose()
        fill_symptoms()
        fill_gc()
        fill_parameter()
        fill_bday_cmb()
        DataGridViewTextBoxColumn22.Visible = True
        DataGridViewTextBoxColumn22.ReadOnly = False
        cmb_pttype.SelectedIndex = 0
        cmb_appmt_shift.SelectedIndex = 0
        ' cmb_shift is set one position past shift_index.
        cmb_shift.SelectedIndex = shift_index + 1
        gp_past.Left = 12
        gp_past.Top = 350
        ' The examine-date box takes the registration-date box's place and size, and the
        ' registration-date box is hidden.
        txt_examine_date.Top = txt_regdate.Top
        txt_examine_date.Left = txt_regdate.Left
        txt_examine_date.Width = txt_regdate.Width
        txt_regdate.Visible = False
        Label16.Text = "Examine Dt"
    End Sub
    ''' <summary>
    ''' Lists the parameters of the group chosen in cmb_gc. The group is found from the last three
    ''' characters of its item text, which fill_gc puts after padding spaces. For example, an item
    ''' ending in " 12" trims to "12", which is matched against code_dc.
    ''' </summary>
    Public Sub fill_para()
        Dim ds As DataSet
        Dim qry As String
        Dim i, j As Integer
        Dim str As String
        qry = "select * from code_m where code_id='G' and code_dc='" & Replace(Trim(Microsoft.VisualBasic.Right(cmb_gc.Text, 3)), "'", "''") & "'"
        ds = Getdata(qry)
        ' The list is cleared even when the group has no parameters, so no previous group's
        ' items remain.
        cmb_para.Items.Clear()
        ' Each item is the parameter name, a run of spaces and its code_srno, the same layout
        ' fill_gc uses.
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                str = ds.Tables(0).Rows(i)("code_name") & "                                                        " & ds.Tables(0).Rows(i)("code_srno") & ""
                cmb_para.Items.Add(str)
            Next
        End If


    End Sub
    ''' <summary>
    ''' Groups are 'G' rows whose code_dc is empty or NULL, listed by serial number. Parameters of a
    ''' group are 'G' rows whose code_dc holds that group's serial. The combo is cleared only when
    ''' at least one group is found, so an empty result keeps the old items.
    ''' </summary>
    Public Sub fill_gc()
        Dim ds As DataSet
        Dim qry As String
        Dim i, j As Integer
        Dim str As String
        qry = "select * from Code_m where code_id='G' and (code_dc='' or code_dc is NULL) order by code_srno"
        ds = New DataSet
        ds = Getdata(qry)
        If ds.Tables(0).Rows.Count > 0 Then
            cmb_gc.Items.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                str = ds.Tables(0).Rows(i)("code_name").ToString & "                                                          " & ds.Tables(0).Rows(i)("code_srno") & ""
                cmb_gc.Items.Add(str)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Fills the birthday combo from distinct dates of birth. Each one is rebuilt with the year of
    ''' global_date in front of the last four characters of the stored value, passed through
    ''' Select_Date, and cut to its first five characters. A blank first item lets no day be chosen.
    ''' Items are added without clearing, so every call appends again.
    ''' </summary>
    Public Sub fill_bday_cmb()
        Dim ds As DataSet
        Dim qry As String
        Dim i As Integer
        Dim seldate As String
        seldate = ""
        ds = New DataSet
        ' The filter compares text, not numbers. It keeps each birth date whose last four
        ' characters sort at or after those of the converted global_date.
        qry = "select distinct reg_dob from Registration where right(reg_dob,4) >= '" & Microsoft.VisualBasic.Right(Insert_Date(global_date), 4) & "' order by reg_dob"
        ds = Getdata(qry)
        If ds.Tables(0).Rows.Count > 0 Then
            cmb_bday.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                seldate = Microsoft.VisualBasic.Right(global_date, 4) & Microsoft.VisualBasic.Right(ds.Tables(0).Rows(i).Item("reg_dob").ToString, 4)
                seldate = Select_Date(seldate)
                seldate = Microsoft.VisualBasic.Left(seldate, 5)
                cmb_bday.Items.Add(seldate)
            Next

        End If

    End Sub
    ''' <summary>
    ''' Binds every doctor combo to the Login rows whose work_as is 'Doctor'. The query runs twice
    ''' so that the "ALL" row with value 0 goes only into cmb_doctor5's table. cmb_doctor,
    ''' cmb_doctor1 to 3 and cmb_doctor6 share one table on the same form, so they share one
    ''' currency manager, and a selection in one moves the others.
    ''' </summary>
    Public Sub fill_doctor()

        Dim str_q As String
        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim Dt As DataTable
        Dim Dr As DataRow
        str_q = "select doctor_name,login_srno from Login where work_as='Doctor' "
        ds = New DataSet
        ds = Getdata(str_q)
        ds1 = Getdata(str_q)
        cmb_doctor1.DataSource = ds.Tables(0)
        cmb_doctor1.DisplayMember = "doctor_name"
        cmb_doctor1.ValueMember = "login_srno"
        cmb_doctor2.DataSource = ds.Tables(0)
        cmb_doctor2.DisplayMember = "doctor_name"
        cmb_doctor2.ValueMember = "login_srno"
        cmb_doctor3.DataSource = ds.Tables(0)
        cmb_doctor3.DisplayMember = "doctor_name"
        cmb_doctor3.ValueMember = "login_srno"
        cmb_doctor.DataSource = ds.Tables(0)
        cmb_doctor.DisplayMember = "doctor_name"
        cmb_doctor.ValueMember = "login_srno"
        Dt = New DataTable
        Dt = ds1.Tables(0)
        Dr = Dt.NewRow()
        Dr(0) = "ALL"
        Dr(1) = 0
        Dt.Rows.InsertAt(Dr, 0)
        cmb_doctor5.DataSource = ds1.Tables(0)
        cmb_doctor5.DisplayMember = "doctor_name"
        cmb_doctor5.ValueMember = "login_srno"
        ' A doctor's login preselects that doctor in cmb_doctor1 and locks cmb_doctor5. Other
        ' users can pick any doctor, or ALL.
        If drworkas = "Doctor" Then
            cmb_doctor1.SelectedValue = CLng(drsrno)
            cmb_doctor5.Enabled = False
        Else
            cmb_doctor5.Enabled = True
        End If

        cmb_doctor6.DataSource = ds.Tables(0)
        cmb_doctor6.DisplayMember = "doctor_name"
        cmb_doctor6.ValueMember = "login_srno"
    End Sub
    ''' <summary>
    ''' Binds cmb_doctor4 to the first table of Module1.ds after inserting a row at the top with
    ''' value 0 and a blank name, so the list can start empty. For a doctor login the doctor's own
    ''' entry is preselected.
    ''' </summary>
    Public Sub fill_dr_report()

        Dim qry, str_query As String
        Dim ds As New DataSet
        Dim Dt As DataTable
        Dim Dr As DataRow
        Dim rp_srno, rp_desc As String
        Dim cnt_q, prsrno, pr_desc As String
        qry = "select login_srno,doctor_name from Login "
        ds = New DataSet
        ds = Getdata(qry)
        Dt = New DataTable
        Dt = Module1.ds.Tables(0)
        Dr = Dt.NewRow()
        Dr(0) = 0
        Dr(1) = ""
        Dt.Rows.InsertAt(Dr, 0)
        cmb_doctor4.DataSource = Dt
        cmb_doctor4.DisplayMember = "doctor_name"
        cmb_doctor4.ValueMember = "login_srno"
        If Trim(drworkas) = "Doctor" Then
            cmb_doctor4.SelectedValue = drsrno
        End If

    End Sub
    ''' <summary>
    ''' Lists the 'T' code entries by name with their serial as value. A blank row with value 0 goes
    ''' first so that no diagnosis is chosen by default.
    ''' </summary>
    Public Sub fill_diagnosis()
        Dim ds As DataSet
        Dim dt As DataTable
        Dim dr As DataRow
        Dim str As String
        Dim diag_srno, diag_name As String

        str = "select code_srno,code_name from Code_m where code_id='T'"
        ds = New DataSet
        ds = Getdata(str)
        dt = New DataTable
        dt = ds.Tables(0)
        dr = dt.NewRow()
        dr(0) = 0
        dr(1) = ""
        dt.Rows.InsertAt(dr, 0)
        cmb_rp_diag.DataSource = dt
        cmb_rp_diag.DisplayMember = "code_name"
        cmb_rp_diag.ValueMember = "code_srno"
    End Sub
    ''' <summary>
    ''' Lists each distinct code_dc used by 'T' entries once, with a blank row first. Each text
    ''' serves as both the display text and the value.
    ''' </summary>
    Public Sub fill_dcenter()

        Dim ds As DataSet
        Dim dt As DataTable
        Dim dr As DataRow
        Dim str As String
        Dim diag_srno, diag_name As String

        str = "select distinct code_dc from code_m where code_id='T' "
        ds = New DataSet
        ds = Getdata(str)
        dt = New DataTable
        dt = ds.Tables(0)
        dr = dt.NewRow()
        dr(0) = ""
        dt.Rows.InsertAt(dr, 0)
        cmb_rp_dc.DataSource = dt
        cmb_rp_dc.DisplayMember = "code_dc"
        cmb_rp_dc.ValueMember = "code_dc"
    End Sub
End Class
