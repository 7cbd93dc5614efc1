Imports System.Data.OleDb
Public Class frm_login
    Public Declare Function capGetDriverDescriptionA Lib "avicap32.dll" (ByVal wDriver As Int16, ByVal lpszName As String, ByVal cbName As Integer, ByVal lpszVer As String, ByVal cbVer As Integer) As Boolean

    ''' <summary>
    ''' Counts the video capture drivers by probing driver indexes from 0 upward until
    ''' capGetDriverDescriptionA fails. It then sets Video_Device to "N" when no driver answered and
    ''' to "F" otherwise. For example, if drivers exist at 0 and 1, the calls for 0 and 1 succeed
    ''' and the call for 2 fails, so the count is 2 and the flag is "F".
    ''' </summary>
    Private Sub LoadDeviceList()

        Dim throwaway As Integer, s0, s1 As String
        Dim DvrID As Integer
        Dim x As Boolean
        ' The API writes the driver name and version into buffers the caller supplies, so both
        ' strings are pre-sized to 100 characters. That size must match the 100 passed as cbName
        ' and cbVer.
        s0 = Space(100)
        s1 = Space(100)

        DvrID = 0
        throwaway = 0
        ' The loop runs at least once and stops at the first index that fails. A driver numbered
        ' after a gap would not be counted.
        Do
            x = capGetDriverDescriptionA(DvrID, s0, 100, s1, 100)
            If x Then
                throwaway = throwaway + 1
            End If
            DvrID = DvrID + 1
        Loop Until x = False

        ' Only whether the count is zero matters here. The names and versions left in s0 and s1
        ' are discarded.
        If throwaway = 0 Then
            Video_Device = "N"
        Else
            Video_Device = "F"
        End If

    End Sub
    ''' <summary>
    ''' Startup runs in a fixed order: driver detection, the setup dialog, opening the database,
    ''' form defaults, the one-time schema upgrade, and then loading setup values into shared
    ''' globals. Any exception along the way shows the message and exits the application, so the
    ''' login form never appears half-initialised.
    ''' </summary>
    Private Sub frm_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadDeviceList()
            ' demo_ver is cleared right before the test, so the Else branch runs here and the
            ' setup dialog is shown.
            demo_ver = ""
            If demo_ver = "D" Then

            Else
                ' prod_id is assigned before ShowDialog so the dialog has it when it opens.
                ' ShowDialog is modal and blocks until the dialog closes.
                frm_SetupInstall.prod_id = "CDMS"
                frm_SetupInstall.ShowDialog()
            End If

            ' Both connection routines must run before any Getdata or IUD call below.
            Create_Connection()
            connection()
            Dim sql As String = ""
            Dim da As OleDbDataAdapter

            Dim i As Integer
            txt_uname.Text = ""
            txt_pwd.Text = ""
            ' Check_Empty later accepts only a 10-character date, and btn_login reads the day,
            ' month and year at positions 1, 4 and 7.
            txt_date.Text = Format(Now, "ddMMyyyy")

            ' Preselecting the first shift lets the shift check in Check_Empty pass by default.
            cmb_login_shift.SelectedIndex = 0

            sql = "select * from setup"
            Dim dstn1 As DataSet = New DataSet
            dstn1 = Getdata(sql)
            i = 0
            If dstn1.Tables(0).Rows.Count > 0 Then
                ' Appending "" turns a DBNull into an empty string, and Val of an empty string is
                ' 0. An empty setup table or a blank version both leave i at 0, which allows the
                ' upgrade below.
                i = Val(dstn1.Tables(0).Rows(0).Item("version_no").ToString & "")
            End If
            Dim dstnw As DataSet = New DataSet
            ' Appointment is read only to inspect its columns. The presence of appmt_drname marks
            ' a database that has already been upgraded.
            dstnw = Getdata("select * from Appointment")
            ' The upgrade runs only when version_no is 0 and the marker column is absent. The
            ' ALTER statements must come before the UPDATE backfills that write into the columns
            ' they add.
            If i = 0 Then
                If dstnw.Tables(0).Columns.Contains("appmt_drname") = False Then
                    sql = "alter table setup add install_date char(8)"
                    IUD(sql)
                    sql = "create table regd1(srno autoincrement,regd_srno int,remark varchar(50),symptoms varchar(50),diagnose varchar(50))"
                    IUD(sql)
                    sql = "alter table Appointment add appmt_drname int,appmt_gender varchar(6)"
                    IUD(sql)
                    sql = "alter table Attachment add checkby int,shift char(1),regd_srno int"
                    IUD(sql)
                    sql = "alter table BLockday add drname int"
                    IUD(sql)
                    sql = "alter table Registration_d add check_by int,shift char(1)"
                    IUD(sql)
                    sql = "alter table Registration_gt add pg_checkby int,pg_shift char(1),regd_srno int"
                    IUD(sql)
                    sql = "alter table Registration_medicine add pm_checkby int,pm_shift char(1),regd_srno int "
                    IUD(sql)
                    sql = "alter table login add doctor_name char(50)"
                    IUD(sql)
                    ' Each medicine row gets the dsrno of the Registration_d row with the same
                    ' registration number and examination date. The same join-update pattern fills
                    ' regd_srno for Registration_gt and Attachment below.
                    sql = "update (Registration_medicine inner join Registration_d on (Registration_d.reg_no=Registration_medicine.pm_regno and Registration_d.examination_date=Registration_medicine.pm_examdate)) set Registration_medicine.regd_srno=Registration_d.dsrno"
                    IUD(sql)
                    sql = "update (Registration_gt inner join Registration_d on (Registration_d.reg_no=Registration_gt.reg_no and Registration_d.examination_date=Registration_gt.pg_examdate)) set Registration_gt.regd_srno=Registration_d.dsrno"
                    IUD(sql)
                    sql = "update (Attachment inner join Registration_d on (Registration_d.reg_no=Attachment.regno and Registration_d.examination_date=Attachment.examinedate)) set Attachment.regd_srno=Registration_d.dsrno"
                    IUD(sql)
                    ' Existing logins get doctor_name copied from user_name. Existing
                    ' appointments, attachments, blocked days and examinations are then all
                    ' assigned doctor 1.
                    sql = "update login set doctor_name=user_name"
                    IUD(sql)
                    sql = "update Appointment set appmt_drname=1"
                    IUD(sql)
                    sql = "update Attachment set checkby=1"
                    IUD(sql)
                    sql = "update BLockday set drname=1"
                    IUD(sql)
                    sql = "update Registration_d set check_by=1"
                    IUD(sql)
                    ' version_no becomes 1 partway through the upgrade, so a later start reads a
                    ' non-zero version and skips this block.
                    sql = "update setup set version_no=1"
                    IUD(sql)
                    ' srno is replaced by the autoincrement login_srno, which btn_login later
                    ' reads into drsrno.
                    sql = "alter table login drop column srno"
                    IUD(sql)
                    sql = "ALTER TABLE Login add login_srno autoincrement"
                    IUD(sql)
                    sql = "alter table Attachment alter column path varchar(150) "
                    IUD(sql)
                    sql = "alter table Login add login_mode char(1),dr_regno varchar(10),mobno varchar(13),days Number,fees Number,qualification varchar(50),shift1_from varchar(5),shift1_to varchar(5),shift2_from varchar(5),shift2_to varchar(5),shift3_from varchar(5),shift3_to varchar(5),shift4_from varchar(5),shift4_to varchar(5),phno varchar(12)"
                    IUD(sql)
                    ' Only logins whose role is Doctor get login_mode 'Y'.
                    sql = "update login set login_mode='Y' where work_as='Doctor'"
                    IUD(sql)
                    sql = "alter table Registration add reg_package Double"
                    IUD(sql)
                    sql = "alter table Registration_d add rec_amt Double,bal_amt Double,rec_pending Double,follow_up varchar(10),reason varchar(50),recommended varchar(50)"
                    IUD(sql)
                    sql = "alter table setup add bday_sms char(1),appmt_sms char(1),follow_sms char(1),bd_auto char(1),appmt_auto char(1),follow_auto char(1),bd_bfdays Number,appmt_bfdays Number,follow_bfdays Number,follow_up Number,bd_mssg varchar(160),appmt_mssg varchar(160),follow_mssg varchar(160)"
                    IUD(sql)
                    sql = "Create table Sms(srno autoincrement,sms_id char(2),sms_date varchar(10))"
                    IUD(sql)
                    sql = "alter table registration add prof_pic varchar(150)"
                    IUD(sql)
                    sql = "alter table setup add sms_uname varchar(20),sms_upwd varchar(20),sms_id varchar(20)"
                    IUD(sql)
                    sql = "alter table registration add reg_receipt double"
                    IUD(sql)
                    sql = "alter table registration_d add pack_amt double"
                    IUD(sql)
                    sql = "alter table Appointment add prof_pic char(1)"
                    IUD(sql)
                    ' Every existing appointment gets the flag 'N' in the new prof_pic column.
                    sql = "update Appointment set prof_pic='N'"
                    IUD(sql)
                End If
            End If
            Dim install_date As String
            sql = "Select * from setup "
            Dim var_type As String = ""
            Dim var_status As String = ""
            Dim ds As DataSet
            ds = New DataSet
            ' The first setup row feeds the shared globals. Each field has "" appended so a DBNull
            ' becomes an empty string before Trim or Val.
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                font_name = Trim(ds.Tables(0).Rows(0).Item("font_name") & "")
                font_size = Val(ds.Tables(0).Rows(0).Item("font_size") & "")
                pt_fees = Val(ds.Tables(0).Rows(0).Item("fees") & "")
                doc_name = Trim(ds.Tables(0).Rows(0).Item("doctor_name") & "")
                doc_company = Trim(ds.Tables(0).Rows(0).Item("company_name") & "")
                doc_regno = Trim(ds.Tables(0).Rows(0).Item("dr_regno") & "")
                doc_qual = Trim(ds.Tables(0).Rows(0).Item("qualification") & "")
                doc_add1 = Trim(ds.Tables(0).Rows(0).Item("add1") & "")
                doc_add2 = Trim(ds.Tables(0).Rows(0).Item("add2") & "")
                doc_add3 = Trim(ds.Tables(0).Rows(0).Item("add3") & "")
                doc_mob1 = Trim(ds.Tables(0).Rows(0).Item("mobno") & "")
                doc_mob2 = Trim(ds.Tables(0).Rows(0).Item("mobno1") & "")
                doc_phno = Trim(ds.Tables(0).Rows(0).Item("phno") & "")
                var_type = Trim(ds.Tables(0).Rows(0).Item("ptype") & "")
                var_status = Trim(ds.Tables(0).Rows(0).Item("pactivate") & "")
                soft_instdate = Trim(ds.Tables(0).Rows(0).Item("install_date") & "")
                ' A blank stored install date is replaced in memory only, with today's date in
                ' Insert_Date form. Nothing is written back.
                If soft_instdate = "" Then
                    soft_instdate = Insert_Date(txt_date.Text)
                End If
            Else
                ' With no setup row, one is inserted holding today's install date and version 1,
                ' so the next start finds a row.
                sql = "Insert into setup (install_date,version_no) values ('" & Insert_Date(txt_date.Text) & "',1)"
                IUD(sql)
                soft_instdate = Insert_Date(txt_date.Text)

            End If
            ' Fallbacks apply when setup has no font values: a fixed font name, and size 14 when
            ' Val gave 0.
            If font_name = "" Then
                font_name = "Kruti Dev 010"
            End If
            If font_size = 0 Then
                font_size = 14
            End If
            ds.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' Opens a new Jet OLE DB connection to the database file in the application folder and closes
    ''' it immediately. The demo-expiry paths call it just before exiting.
    ''' </summary>
    Sub Dispose_Connection()
        Dim dCon1 As New OleDbConnection
        Dim dcmd As OleDbCommand
        Dim str As String
        Dim dstn As DataSet
        Dim da As New DataSet

        dcmd = New OleDbCommand
        str = ""

        dCon1 = New OleDbConnection
        dstn = New DataSet

        str = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\interpara.dll;jet oledb:database password=<DB_PASSWORD>;Persist Security Info=True;"
        dCon1 = New OleDbConnection(str)
        dCon1.Open()
        dCon1.Close()
    End Sub
    ''' <summary>
    ''' Login first validates the fields, stores the date and shift in globals, and computes the
    ''' expiry dates. It then applies the demo limits when demo_ver is "D" and finally looks up a
    ''' login matching name, password and role. On a match the user's details go into globals and
    ''' the MDI form is shown, while this form stays open.
    ''' </summary>
    Private Sub btn_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_login.Click
        Dim var_day As Integer = 0
        Dim var_expdat As String = ""
        Dim sql As String = ""
        Dim ds As DataSet

        Dim ins_date As String
        ds = New DataSet

        If Check_Empty() = True Then
            Exit Sub
        End If
        ' ins_date is the storage form of the date, used in numeric comparisons, while global_date
        ' keeps the typed display form.
        ins_date = Insert_Date(txt_date.Text)
        global_date = txt_date.Text
        global_shift = cmb_login_shift.Text
        shift_index = cmb_login_shift.SelectedIndex


        ' exp_date_calculate must run first, because it supplies soft_expdate. Select_Date
        ' converts that value to the display form parsed below.
        exp_date_calculate()
        var_expdat = Select_Date(soft_expdate)
        ' The date is rebuilt from characters 1-2, 4-5 and 7-10, which skips the two separators;
        ' for example, a value shaped dd/MM/yyyy becomes ddMMyyyy. A malformed value throws here,
        ' and this handler has no Try to catch it.
        dat1 = DateTime.ParseExact(Mid(global_date, 1, 2) & Mid(global_date, 4, 2) & Mid(global_date, 7, 4), "ddMMyyyy", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)


        exp_date = DateTime.ParseExact(Mid(var_expdat, 1, 2) & Mid(var_expdat, 4, 2) & Mid(var_expdat, 7, 4), "ddMMyyyy", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
        If demo_ver = "D" Then

            ' Both stored dates are compared as numbers through Val. The demo counts as expired
            ' when the expiry value is below today's value.
            If Val(soft_expdate) < Val(ins_date) Then
                MessageBox.Show("Your demo version is expired,Please contact to Bluefield Softworks for Licenced Version")
                Dispose_Connection()

                Application.Exit()
                Exit Sub
            End If

            ' var_day is the number of days from the login date to expiry. For example, 3 days
            ' remaining is below 6, so the warning "3 Days Left ..." is shown.
            var_day = DateDiff("d", dat1, exp_date)
            ''-----------------DEMO VERSION----------
            If var_day < 6 Then
                MessageBox.Show(var_day & " Days Left for expiry of demo version.")
            End If
            '''''''FOR APPOINTMENT'''''
            sql = "SELECT COUNT(*) FROM Appointment where len(appmt_with)>0"
            ' Appointments with a non-empty appmt_with are counted, and 100 or more sets
            ' demo_appmt.
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                If Val(ds.Tables(0).Rows(0).Item(0)) >= 100 Then
                    demo_appmt = True
                End If
            End If
            ds.Clear()
            sql = ""
            '''''''FOR REGISTRATION'''''
            sql = "SELECT COUNT(dsrno) FROM Registration_d"
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                If Val(ds.Tables(0).Rows(0).Item(0)) >= 100 Then
                    demo_reg = True
                End If
            End If
            ds.Clear()
            sql = ""
            ' The demo ends only when both the appointment limit and the registration limit are
            ' reached; reaching just one is allowed.
            If demo_appmt = True And demo_reg = True Then
                MessageBox.Show("Your demo version is expired,Please contact to Bluefield Softworks for Purchasing the product")
                Dispose_Connection()
                Application.Exit()
                Exit Sub
            Else

            End If
        End If
        ' Single quotes are doubled so a quote typed in any field stays inside its SQL literal.
        ' The selected role must also match the stored work_as.
        sql = "Select * from login where user_name = '" & txt_uname.Text.Replace("'", "''") & "'and pass_word ='" & txt_pwd.Text.Replace("'", "''") & "' and work_as='" & cmb_work_as.Text.Replace("'", "''") & "'"

        ds = Getdata(sql)
        If ds.Tables(0).Rows.Count > 0 Then
            drname = Trim(ds.Tables(0).Rows(0).Item("doctor_name").ToString & "")
            ' login_srno is the autoincrement column added by the schema upgrade in Load.
            drsrno = Trim(ds.Tables(0).Rows(0).Item("login_srno").ToString & "")
            drworkas = Trim(ds.Tables(0).Rows(0).Item("work_as").ToString & "")
            ' Val turns a blank days value into 0.
            rec_days = Val(ds.Tables(0).Rows(0).Item("days").ToString)
            MDI.Show()
        Else
            MessageBox.Show("Invalid Login")
        End If
        ds.Clear()
    End Sub
    ''' <summary>
    ''' Builds a numbered list of the missing fields and returns True when anything is missing,
    ''' which makes btn_login stop. For example, a missing user name and shift produce "1.User Name"
    ''' and "2.Shift". totalerMessage stays empty, so the box starts with a blank line.
    ''' </summary>
    Private Function Check_Empty() As Boolean
        'Check the data in controls on forms
        Dim isempty As Boolean
        Dim ctlctr As Integer
        Dim erMessage As String = ""
        Dim totalerMessage As String = ""
        erMessage = ""
        If Trim(txt_uname.Text) = "" Then
            ctlctr = ctlctr + 1
            erMessage = erMessage & ctlctr & ".User Name" & vbCrLf
            isempty = True
        End If
        If Trim(txt_pwd.Text) = "" Then
            ctlctr = ctlctr + 1
            erMessage = erMessage & ctlctr & ".User Password" & vbCrLf
            isempty = True
        End If
        If Trim(cmb_work_as.Text) = "" Then
            ctlctr = ctlctr + 1
            erMessage = erMessage & ctlctr & ".Work As" & vbCrLf
            isempty = True
        End If
        If Trim(cmb_login_shift.Text) = "" Then
            ctlctr = ctlctr + 1
            erMessage = erMessage & ctlctr & ".Shift" & vbCrLf
            isempty = True
        End If

        ' The date must be exactly 10 characters, the dd?MM?yyyy shape that btn_login slices by
        ' position.
        If Len(txt_date.Text) <> 10 Then
            ctlctr = ctlctr + 1
            erMessage = erMessage & ctlctr & ".Date" & vbCrLf
            isempty = True
        End If

        If isempty = True Then
            MsgBox(totalerMessage & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & erMessage, MsgBoxStyle.Critical, "Empty")
        End If
        Return isempty
    End Function

    Private Sub btn_chg_pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_chg_pwd.Click
        frm_change_pwd.ShowDialog()
    End Sub

    Private Sub txt_uname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_uname.KeyPress
        ' Enter is turned into a Tab keystroke so focus moves to the next control. The four
        ' handlers below do the same for the other fields.
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_pwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_pwd.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cmb_work_as_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_work_as.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cmb_login_shift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_login_shift.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_date.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' An empty entry and a 4-character entry leave without any check. Entries shorter than 10 are
    ''' rejected and cleared. A 10-character entry is parsed with the same slicing as btn_login, and
    ''' a bad day or month throws into the Catch, which clears the field. Entries longer than 10
    ''' pass here but fail the length check in Check_Empty.
    ''' </summary>
    Private Sub txt_date_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_date.Validating
        Try
            If txt_date.Text = "" Then
                Exit Sub
            End If
            If Len(Trim(txt_date.Text)) = 4 Then
                Exit Sub
            End If
            If Len(Trim(txt_date.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_date.Focus()
                txt_date.Text = ""
                Exit Sub
            End If
            If Len(txt_date.Text) = 10 Then
                Dim dat As Date = Nothing
                dat = DateTime.ParseExact(Mid(txt_date.Text, 1, 2) & Mid(txt_date.Text, 4, 2) & Mid(txt_date.Text, 7, 4), "ddMMyyyy", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
                If IsDate(dat) = False Then

                End If
            End If

        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_date.Text = ""
            txt_date.Focus()
        End Try
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Application.Exit()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' user_mode is set before the modal new-user form opens; btn_change_user sets it to "Edit"
        ' for the same form.
        user_mode = "Add"
        frm_newuser.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        frm_SetUp.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Swaps the visible panel and places gp_cdms at fixed coordinates. btn_ok reverses this.
        GroupBox3.Visible = False
        gp_cdms.Visible = True
        gp_cdms.Left = 257
        gp_cdms.Top = 192
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        gp_cdms.Visible = False
        GroupBox3.Visible = True

        GroupBox3.Left = 276
        GroupBox3.Top = 225
    End Sub

    Private Sub btn_uninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_uninstall.Click
        frm_uninstall.ShowDialog()
    End Sub

    Private Sub btn_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_help.Click
        ' The setup button is enabled only when the typed user name is ADMIN in any letter case,
        ' since UCase normalises it.
        If UCase(txt_uname.Text) = "ADMIN" Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If
        GroupBox3.Visible = True
        GroupBox3.Left = 276
        GroupBox3.Top = 225

        GroupBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Once the password box has text, this looks up the login by name and password without the
    ''' role. It copies the stored work_as into the role box and enables btn_help only for Doctor.
    ''' The password and role validators repeat this body, so a change here must be made in all
    ''' three.
    ''' </summary>
    Private Sub txt_uname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_uname.Validating
        Dim ds As DataSet
        Dim sql As String
        If txt_pwd.Text <> "" And txt_pwd.Text <> "" Then

            sql = ""
            sql = "Select * from login where user_name = '" & txt_uname.Text.Replace("'", "''") & "'and pass_word ='" & txt_pwd.Text.Replace("'", "''") & "'"
            ds = New DataSet
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                cmb_work_as.Text = ds.Tables(0).Rows(0).Item("work_as").ToString & ""
                ' With no matching row, btn_help is disabled in the Else branch as well, so a
                ' failed lookup never leaves it enabled.
                If ds.Tables(0).Rows(0).Item("work_as") = "Doctor" Then
                    btn_help.Enabled = True
                Else
                    btn_help.Enabled = False
                End If
            Else
                btn_help.Enabled = False
            End If
            ds.Clear()
            ds.Dispose()
        End If
    End Sub

    Private Sub txt_pwd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_pwd.Validating
        Dim ds As DataSet
        Dim sql As String
        If txt_pwd.Text <> "" And txt_pwd.Text <> "" Then

            sql = ""
            sql = "Select * from login where user_name = '" & txt_uname.Text.Replace("'", "''") & "'and pass_word ='" & txt_pwd.Text.Replace("'", "''") & "'"
            ds = New DataSet
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                cmb_work_as.Text = ds.Tables(0).Rows(0).Item("work_as").ToString & ""
                If ds.Tables(0).Rows(0).Item("work_as") = "Doctor" Then
                    btn_help.Enabled = True
                Else
                    btn_help.Enabled = False
                End If
            Else
                btn_help.Enabled = False
            End If
            ds.Clear()
            ds.Dispose()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GroupBox3.Visible = False
        GroupBox2.Visible = True
    End Sub

    ''' <summary>
    ''' Scrolls the message label left by 1 pixel per tick at a 50 ms interval. After it passes
    ''' below 24 it wraps to 435, so one pass takes 413 ticks: 412 steps from 435 down to 23, plus
    ''' the wrap tick. That is about 20.65 seconds.
    ''' </summary>
    Private Sub timerscroll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerscroll.Tick
        timerscroll.Interval = 50
        If lbl_mssg.Left < 24 Then
            lbl_mssg.Left = 435
        Else
            lbl_mssg.Left = lbl_mssg.Left - 1
        End If
    End Sub

    Private Sub cmb_work_as_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmb_work_as.Validating
        Dim ds As DataSet
        Dim sql As String
        If txt_pwd.Text <> "" And txt_pwd.Text <> "" Then

            sql = ""
            sql = "Select * from login where user_name = '" & txt_uname.Text.Replace("'", "''") & "'and pass_word ='" & txt_pwd.Text.Replace("'", "''") & "'"
            ds = New DataSet
            ds = Getdata(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                cmb_work_as.Text = ds.Tables(0).Rows(0).Item("work_as").ToString & ""
                If ds.Tables(0).Rows(0).Item("work_as") = "Doctor" Then
                    btn_help.Enabled = True
                Else
                    btn_help.Enabled = False
                End If
            Else
                btn_help.Enabled = False
            End If
            ds.Clear()
            ds.Dispose()
        End If
    End Sub

    Private Sub btn_change_user_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_change_user.Click
        user_mode = "Edit"
        frm_newuser.ShowDialog()
    End Sub
End Class
