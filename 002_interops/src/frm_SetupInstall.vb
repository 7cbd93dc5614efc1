' Runs the first-start licensing and database setup for the application, keeping its state in the
' password-protected Jet database interpara.dll in the startup folder. On load it reads this
' machine's disk, board and processor serials through WMI. It compares them with the copies saved
' in the db_setup table and exits when some differ and none still match, then reads db_setup to
' decide whether the form is needed at all. Entering a licence key marks that key used in the
' zir_licence SQL Server database and records the registration locally, after which the chosen
' data source is checked and saved back to db_setup. Not Yet starts demo mode instead, and a close
' by the user without either ends the program.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ADODB
Imports System.IO
Imports System.Management


Public Class frm_SetupInstall
    Dim ds1 As New DataSet
    ''' <summary>
    ''' Today's date as an eight-digit yyyyMMdd string, set at the end of the Load handler and
    ''' written as the licence date and install date.
    ''' </summary>
    Dim now_date As String
    ''' <summary>
    ''' Connection to the licence server, replaced and opened by Global_SQL and then used by
    ''' btn_next_Click.
    ''' </summary>
    Dim sqlcon As New SqlConnection
    ''' <summary>
    ''' Built by Setup_connection but not opened there; each handler that uses it opens it first
    ''' when it is closed and leaves it open.
    ''' </summary>
    Dim setup_con As OleDbConnection
    ''' <summary>
    ''' Set from outside the form; stored as lic_id on the licence server when a key is registered.
    ''' </summary>
    Public prod_id As String
    ''' <summary>
    ''' Only the value ACC makes ADODB_Connection build a Jet connection string; any other value
    ''' builds a SQL Server one.
    ''' </summary>
    Public prod_dbtype As String
    Dim rs_con As New ADODB.Connection
    Dim rs As New ADODB.Recordset
    ''' <summary>
    ''' Stays empty until the form is left through registration (Y) or demo (D); FormClosing ends
    ''' the application while it is still empty.
    ''' </summary>
    Dim status As String
    ''' <summary>
    ''' Read from db_setup only when the project is marked active; while it is empty, Not Yet writes
    ''' a fresh demo install date.
    ''' </summary>
    Dim inst_date As String
    ''' <summary>
    ''' The tdb* fields hold the stored database settings read from db_setup in Load; tdbpath is a
    ''' server name, DSN name or file path depending on the chosen type.
    ''' </summary>
    Dim tdbpath As String
    Dim tdbname As String
    Dim tdbusername As String
    Dim tdbpass As String
    ''' <summary>
    ''' Result for the caller: R after a key is registered, D after a demo install is first
    ''' recorded, otherwise empty.
    ''' </summary>
    Public setup_status As String
    ''' <summary>
    ''' Hardware serials filled by gethdno; check_db compares them with the stored copies and
    ''' btn_next_Click sends them to the licence server.
    ''' </summary>
    Dim HDD_Serial As String
    Dim MB_serial As String
    Dim Pro_serial As String
    ''' <summary>
    ''' Only builds the connection to the local setup database; Load calls this first so later
    ''' handlers find setup_con already created.
    ''' </summary>
    Public Sub Setup_connection()
        Dim Con As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\interpara.dll" + _
                 ";jet oledb:database password=YOUR_DB_PASSWORD;Persist Security " + _
                 "Info=True;"
        setup_con = New OleDbConnection(Con)
    End Sub
    ''' <summary>
    ''' For an Access database it uses tdbpath as the file path, or tdbname inside the startup
    ''' folder when no path is stored. Otherwise it targets SQL Server, with Windows authentication
    ''' when no password is stored and a SQL login when one is.
    ''' </summary>
    Private Sub ADODB_Connection()
        Dim str_con As String = ""
        If prod_dbtype = "ACC" Then 'ms access
            If tdbpath <> "" Then
                str_con = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Me.tdbpath + _
                  ";jet oledb:database password=YOUR_DB_PASSWORD;Persist Security " + _
                  "Info=True;"
            Else
                str_con = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\" + Me.tdbname + _
                  ";jet oledb:database password=YOUR_DB_PASSWORD;Persist Security " + _
                  "Info=True;"
            End If
        Else
            If Me.tdbpass = "" Then
                str_con = "Data Source=" & tdbpath & ";Initial Catalog=" & tdbname & ";Integrated Security=True;Pooling=False;Connect Timeout=300000"
            Else
                str_con = "Data Source=" & Me.tdbpath & ";Initial Catalog=" & Me.tdbname & ";User Id=" & Me.tdbusername & ";Password=" & Me.tdbpass & ";Integrated Security=False;Connect Timeout=300000"
            End If
        End If
        rs_con.Open(str_con, "", "", -1)
    End Sub

    Private Sub frm_SetupInstall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: setup_con must exist before anything reads db_setup, and gethdno must
        ' fill the serials before check_db compares and rewrites them.
        Setup_connection()
        setup_status = ""
        inst_date = ""
        Dim ads As OleDbDataAdapter
        Dim ds As New DataSet
        ads = New OleDbDataAdapter
        gethdno()
        ' check_db may ask the application to exit when the hardware no longer matches; it also
        ' inserts a db_setup row when the table is empty, so the query below normally finds one.
        check_db()


        Dim sql As String
        Dim dt As DateTime

        If setup_con.State = ConnectionState.Closed Then
            setup_con.Open()
        End If
        'check current database connectivity
        sql = "Select * from db_setup"
        ads = New OleDbDataAdapter(sql, setup_con)
        ads.Fill(ds)
        ' With no row at all the form only enables Next and Cancel and waits for a key.
        If ds.Tables(0).Rows.Count > 0 Then
            tdbpath = Trim(ds.Tables(0).Rows(0)("db_host") & "")
            tdbname = Trim(ds.Tables(0).Rows(0)("db_name") & "")
            tdbusername = Trim(ds.Tables(0).Rows(0)("db_username") & "")
            tdbpass = Trim(ds.Tables(0).Rows(0)("db_password") & "")

            ' Not Yet is disabled unless the project is marked active; when it is, the stored
            ' install date is kept so btn_ny_Click can tell whether a demo date was already
            ' written.
            If Trim(ds.Tables(0).Rows(0)("prj_activate") & "") <> "A" Then
                btn_ny.Enabled = False
            Else
                inst_date = Trim(ds.Tables(0).Rows(0)("prj_instdate") & "")
            End If
            ' A key already stored is shown and locked against editing.
            If Trim(ds.Tables(0).Rows(0)("db_licence_no") & "") <> "" Then
                txt_licno.Text = Trim(ds.Tables(0).Rows(0)("db_licence_no") & "")
                txt_licno.Enabled = False
            End If
            ' A registration already checked means setup is done; status is set before Close so
            ' FormClosing does not end the program, and the rest of this handler still runs after
            ' Close returns.
            If ds.Tables(0).Rows(0)("db_licno_check") & "" = "Y" Then
                status = "Y"
                Me.Close()
            Else
                btn_next.Enabled = True
                btn_cancel.Enabled = True
            End If
        Else
            btn_next.Enabled = True
            btn_cancel.Enabled = True
        End If

        ' Reached on every pass through Load, including the one that closes the form.
        now_date = dt.Now.ToString("yyyyMMdd")
    End Sub

    ''' <summary>
    ''' Opens the licence database on the local default SQL Server instance with Windows
    ''' authentication; on failure it reports the server missing and asks the application to exit.
    ''' </summary>
    Sub Global_SQL()
        Try
            Dim str As String = "Data Source=.;Initial Catalog=zir_licence;Integrated Security=True;Pooling=False;Connect Timeout=300000"
            sqlcon = New SqlConnection(str)
            sqlcon.Open()
        Catch Exception As System.Exception
            MessageBox.Show("Server Not Found")
            Application.Exit()
        End Try
    End Sub
    Private Sub check()

    End Sub
    ''' <summary>
    ''' Reads the disk, base-board and processor serials through WMI. On Error Resume Next lets a
    ''' failing query skip ahead instead of stopping the load, and the resets below leave an unread
    ''' serial empty, which check_db treats as nothing to compare. When several instances exist each
    ''' loop overwrites the value, so the last one enumerated wins: with two disks, HDD_Serial ends
    ''' with the second disk's serial.
    ''' </summary>
    Private Sub gethdno()
        On Error Resume Next
        HDD_Serial = ""
        MB_serial = ""
        Pro_serial = ""
        Dim query As New ManagementObjectSearcher("select * from Win32_PhysicalMedia")
        Dim moc As ManagementObjectCollection = query.Get
        For Each mo As ManagementObject In moc
            HDD_Serial = LTrim(RTrim(mo("SerialNumber")))
        Next
        query.Dispose()
        moc.Dispose()
        Dim query1 As New ManagementObjectSearcher("select * from Win32_BaseBoard")
        Dim moc1 As ManagementObjectCollection = query1.Get
        For Each mo1 As ManagementObject In moc1
            MB_serial = LTrim(RTrim(mo1("SerialNumber")))
        Next
        query1.Dispose()
        moc1.Dispose()
        Dim query2 As New ManagementObjectSearcher("select * from Win32_Processor")
        Dim moc2 As ManagementObjectCollection = query2.Get
        For Each mo2 As ManagementObject In moc2
            Pro_serial = LTrim(RTrim(mo2("ProcessorId")))
        Next
        query2.Dispose()
        moc2.Dispose()
    End Sub
    ''' <summary>
    ''' Compares the serials saved at the last start with the current ones, then stores the current
    ''' ones. Only serials present on both sides count: i counts differences and x_count counts
    ''' matches.
    ''' </summary>
    Private Sub check_db()
        Dim i As Integer
        Dim rs As Recordset
        Dim x_count As Integer
        Dim old_db_m_serial As String
        Dim old_db_h_serial As String
        Dim old_db_p_serial As String
        Dim update_str As String


        Dim con As New ADODB.Connection
        con.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + My.Application.Info.DirectoryPath + "\interpara.dll" + _
                   ";jet oledb:database password=YOUR_DB_PASSWORD;Persist Security " + _
                   "Info=True", "", "", -1)


        rs = New ADODB.Recordset
        rs.Open("select * from db_setup", con, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        old_db_m_serial = ""
        old_db_h_serial = ""
        old_db_p_serial = ""
        i = 0
        ' Only the first row of db_setup is read; the machine serials share that row with the
        ' licence and database settings.
        If Not (rs.EOF) Then
            i = 1
            old_db_m_serial = Trim(rs.Fields("db_setup_m").Value & "")
            old_db_h_serial = rs.Fields("db_setup_h").Value & ""
            old_db_p_serial = rs.Fields("db_setup_p").Value & ""
        End If

        ' The current serials are written before comparing, so the old values held in the locals
        ' are the only record of the previous machine.
        If i = 1 Then
            update_str = "update db_setup set db_setup_m='" & Replace(MB_serial, "'", "''") & "',db_setup_h='" & Replace(HDD_Serial, "'", "''") & "',db_setup_p='" & Replace(Pro_serial, "'", "''") & "'"
        Else
            update_str = "insert into db_setup(db_setup_m,db_setup_h,db_setup_p) values('" & Replace(MB_serial, "'", "''") & "','" & Replace(HDD_Serial, "'", "''") & "','" & Replace(Pro_serial, "'", "''") & "') "
        End If
        con.Execute(update_str)
        x_count = 0
        i = 0
        If old_db_m_serial <> "" And MB_serial <> "" Then
            If old_db_m_serial <> MB_serial Then
                i = i + 1
            Else
                x_count = x_count + 1
            End If
        End If
        If old_db_h_serial <> "" And HDD_Serial <> "" Then

            If old_db_h_serial <> HDD_Serial Then
                i = i + 1
            Else
                x_count = x_count + 1
            End If
        End If
        If old_db_p_serial <> "" And Pro_serial <> "" Then
            If old_db_p_serial <> Pro_serial Then
                i = i + 1
            Else
                x_count = x_count + 1
            End If
        End If
        ' One matching serial is enough to accept the machine: the serials are rewritten and the
        ' difference count cleared. Example: stored board A, disk B, processor C against current
        ' A, X, C gives i = 1 and x_count = 2, so it carries on; against X, Y, Z it gives i = 3
        ' and x_count = 0, so the program exits. On a first run every old value is empty and both
        ' counts stay 0.
        If x_count <> 0 Then
            update_str = "update db_setup set db_setup_m='" & Replace(MB_serial, "'", "''") & "',db_setup_h='" & Replace(HDD_Serial, "'", "''") & "',db_setup_p='" & Replace(Pro_serial, "'", "''") & "'"
            con.Execute(update_str)
            i = 0
        End If

        rs.Close()
        rs = Nothing
        con.Close()
        ' Reached only when at least one serial differs and none match.
        If i <> 0 Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' The key must exist on the licence server with lic_check N or blank; it is then marked Y
    ''' together with the customer details and this machine's serials, and the local db_setup is
    ''' updated to match.
    ''' </summary>
    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        Try
            ' An empty key does nothing, leaving the form as it is.
            If Trim(txt_licno.Text) = "" Then Exit Sub

            Global_SQL()

            Dim cmd As New SqlCommand
            Dim cmd_lic As New OleDbCommand
            Dim ds As New DataSet
            Dim ads1 As New SqlDataAdapter
            Dim ds_lic As New DataSet
            Dim ads_lic As New OleDbDataAdapter
            Dim str As String
            Dim st As String
            st = "select * from tbl_licence where lic_no = @lic_no"
            ads1 = New SqlDataAdapter(st, sqlcon)
            ads1.SelectCommand.Parameters.AddWithValue("@lic_no", txt_licno.Text)
            ads1.Fill(ds)
            Dim sel_str As String = ""
            If setup_con.State = ConnectionState.Closed Then
                setup_con.Open()
            End If
            If ds.Tables(0).Rows.Count > 0 Then
                ' Any other lic_check value, including Y, is rejected as invalid, so each key can
                ' be registered only once.
                If Trim(ds.Tables(0).Rows(0)("lic_check") & "") = "N" Or Trim(ds.Tables(0).Rows(0)("lic_check") & "") = "" Then
                    setup_status = "R"
                    sel_str = ""
                    str = "update tbl_licence set lic_check = 'Y',lic_date=@lic_date,lic_id=@lic_id,lic_cname=@lic_cname,lic_cadd=@lic_cadd,lic_cno=@lic_cno,lic_email=@lic_email,lic_cpname=@lic_cpname,lic_mbno=@lic_mbno,lic_hddno=@lic_hddno,lic_pno=@lic_pno WHERE lic_no = @lic_no"
                    cmd = New SqlCommand(str, sqlcon)
                    cmd.Parameters.AddWithValue("@lic_date", now_date & "")
                    cmd.Parameters.AddWithValue("@lic_id", Me.prod_id & "")
                    cmd.Parameters.AddWithValue("@lic_cname", Trim(txt_cname.Text))
                    cmd.Parameters.AddWithValue("@lic_cadd", Trim(txt_cadd.Text))
                    cmd.Parameters.AddWithValue("@lic_cno", Trim(txt_cno.Text))
                    cmd.Parameters.AddWithValue("@lic_email", Trim(txt_email.Text))
                    cmd.Parameters.AddWithValue("@lic_cpname", Trim(txt_cpname.Text))
                    cmd.Parameters.AddWithValue("@lic_mbno", MB_serial & "")
                    cmd.Parameters.AddWithValue("@lic_hddno", HDD_Serial & "")
                    cmd.Parameters.AddWithValue("@lic_pno", Pro_serial & "")
                    cmd.Parameters.AddWithValue("@lic_no", Me.txt_licno.Text)
                    cmd.ExecuteNonQuery()
                    sel_str = "Select * from db_setup"
                    ads_lic = New OleDbDataAdapter(sel_str, setup_con)
                    ads_lic.Fill(ds_lic)
                    ' db_setup normally has a row after check_db, and the insert covers the case
                    ' where it does not; the update has no WHERE and so applies to every row.
                    If ds_lic.Tables(0).Rows.Count > 0 Then
                        str = "update db_setup set db_licence_no=?,db_licno_check='Y',db_licno_date=?,comp_name=?,comp_add=?,prj_type='R',prj_activate='A',prj_instdate=?"
                    Else
                        str = "Insert into db_setup (db_licence_no,db_licno_check,db_licno_date,comp_name,comp_add,prj_type,prj_instdate,prj_activate) values(?,'Y',?,?,?,'R',?,'A')"
                    End If
                    cmd_lic = New OleDbCommand(str, setup_con)
                    ' OleDb binds ? parameters by position, so these five must stay in the column
                    ' order shared by both statements: key, licence date, company name, company
                    ' address, install date.
                    cmd_lic.Parameters.AddWithValue("?", txt_licno.Text)
                    cmd_lic.Parameters.AddWithValue("?", Me.now_date & "")
                    cmd_lic.Parameters.AddWithValue("?", Trim(txt_cname.Text))
                    cmd_lic.Parameters.AddWithValue("?", Trim(Me.txt_cadd.Text))
                    cmd_lic.Parameters.AddWithValue("?", now_date & "")
                    cmd_lic.ExecuteNonQuery()
                    ' Registration done: status Y keeps FormClosing from exiting, and the database
                    ' selection panel replaces the key panel.
                    status = "Y"
                    GroupBox_dbinstalation.Visible = True
                    GroupBox5.Visible = False
                Else
                    MessageBox.Show("Invalid Product Key", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Invalid Product Key", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Validates the fields for the chosen data source and stores the choice in db_flag: ACCODBC or
    ''' SQLODBC for a DSN, SQL for a server and database, ACC for an Access file path. If no option
    ''' is checked the code stays empty and nothing is validated.
    ''' </summary>
    Private Sub btn_savedb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savedb.Click
        Dim dbtype As String = ""
        If opt_dsnacc.Checked = True Then
            dbtype = "ACCODBC"
            If Trim(txt_server.Text) = "" Then
                MessageBox.Show("Please Enter DSN Name")
                Exit Sub
            End If
        End If
        If opt_dsnsql.Checked = True Then
            dbtype = "SQLODBC"
            If Trim(txt_server.Text) = "" Then
                MessageBox.Show("Please Enter DSN Name")
                Exit Sub
            End If
        End If
        If opt_ss.Checked = True Then
            dbtype = "SQL"
            If Trim(txt_server.Text) = "" Then
                MessageBox.Show("Please Enter Server Name")
                Exit Sub
            End If
            If Trim(txt_dbname.Text) = "" Then
                MessageBox.Show("Please Enter Database Name")
                Exit Sub
            End If
        End If
        If opt_ma.Checked = True Then
            dbtype = "ACC"
            If Trim(txt_server.Text) = "" Then
                MessageBox.Show("Please Enter Database Path")
                Exit Sub
            End If
        End If
        Dim cmd_lic As New OleDbCommand
        Dim ads_lic As New OleDbDataAdapter
        If setup_con.State = ConnectionState.Closed Then
            setup_con.Open()
        End If
        ' txt_server is stored as db_host whatever it holds, and the positional parameters follow
        ' this statement's column order; with no WHERE every db_setup row is changed.
        Dim str As String = "update db_setup set db_name=?,db_password=?,db_username=?,db_host=?,db_flag=?"
        cmd_lic = New OleDbCommand(str, setup_con)
        cmd_lic.Parameters.AddWithValue("?", Trim(txt_dbname.Text))
        cmd_lic.Parameters.AddWithValue("?", Trim(txt_dbpass.Text))
        cmd_lic.Parameters.AddWithValue("?", Trim(txt_dbusername.Text))
        cmd_lic.Parameters.AddWithValue("?", Trim(txt_server.Text))
        cmd_lic.Parameters.AddWithValue("?", dbtype)
        cmd_lic.ExecuteNonQuery()
        ' The saved settings take effect only on the next start.
        MessageBox.Show("Installation Complete Please Restart Application")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Ends the whole application, not only this form.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Application.Exit()
    End Sub
    ' Closed by the user (the close box) without a registration or Not Yet:
    ' ends the program as Cancel does.
    Private Sub frm_SetupInstall_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing And status = "" Then Application.Exit()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control by sending a Tab keystroke; every text box on the form
    ''' uses this same handler pattern.
    ''' </summary>
    Private Sub txt_server_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_server.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_dbname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_dbname.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_dbpass_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_dbpass.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_dbusername_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_dbusername.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires for the option losing its check, so the work is guarded by
    ''' Checked. Choosing SQL Server clears all fields and shows the database name, user and
    ''' password boxes.
    ''' </summary>
    Private Sub opt_ss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_ss.CheckedChanged
        If opt_ss.Checked = True Then
            txt_server.Text = ""
            txt_dbname.Text = ""
            txt_dbpass.Text = ""
            txt_dbusername.Text = ""
            Label1.Text = "Server Name"
            btn_browser.Visible = False
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            txt_dbname.Visible = True
            txt_dbpass.Visible = True
            txt_dbusername.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A SQL Server DSN needs only its name, so the other boxes are cleared and hidden.
    ''' </summary>
    Private Sub opt_dsnsql_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_dsnsql.CheckedChanged
        If opt_dsnsql.Checked = True Then
            txt_server.Text = ""
            txt_dbname.Text = ""
            txt_dbpass.Text = ""
            txt_dbusername.Text = ""
            Label1.Text = "DSN Name"
            btn_browser.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            txt_dbname.Visible = False
            txt_dbpass.Visible = False
            txt_dbusername.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' An Access DSN also needs only its name; its password is supplied in the connection string
    ''' built during validation.
    ''' </summary>
    Private Sub opt_dsnacc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_dsnacc.CheckedChanged
        If opt_dsnacc.Checked = True Then
            txt_server.Text = ""
            txt_dbname.Text = ""
            txt_dbpass.Text = ""
            txt_dbusername.Text = ""
            Label1.Text = "DSN Name"
            btn_browser.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            txt_dbname.Visible = False
            txt_dbpass.Visible = False
            txt_dbusername.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' An Access file takes a path, typed or picked with the browse button, which only this option
    ''' shows.
    ''' </summary>
    Private Sub opt_ma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_ma.CheckedChanged
        If opt_ma.Checked = True Then
            txt_server.Text = ""
            txt_dbname.Text = ""
            txt_dbpass.Text = ""
            txt_dbusername.Text = ""
            Label1.Text = "Database Path"
            btn_browser.Visible = True
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            txt_dbname.Visible = False
            txt_dbpass.Visible = False
            txt_dbusername.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the entered value against the chosen type when focus leaves the box, clearing it on
    ''' failure so the empty-field test in btn_savedb_Click rejects it.
    ''' </summary>
    Private Sub txt_server_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_server.Validated
        Try
            If Trim(Me.txt_server.Text) <> "" Then
                If opt_ma.Checked = True Then
                    Dim File As New Scripting.FileSystemObject
                    ' Access file: the path must name an existing file.
                    If Not File.FileExists(Me.txt_server.Text) Then
                        MessageBox.Show("Invalid Database Path")
                        txt_server.Text = ""
                        File = Nothing
                    End If
                End If
                If opt_ss.Checked = True Then
                    Dim ads As New OleDbDataAdapter
                    Dim cmd As New OleDbCommand
                    Dim str As String = ""
                    ' SQL Server: a Windows-authenticated connection to master must open; the user
                    ' name and password boxes play no part in this test, and Open throws on
                    ' failure into the Catch below.
                    Dim str_con As String = "Data Source=" & Trim(Me.txt_server.Text) & ";Initial Catalog=Master;Integrated Security=True;Pooling=False"
                    Dim sqlcon As New SqlConnection(str_con)
                    sqlcon.Open()
                    If sqlcon.State = ConnectionState.Closed Then
                        MessageBox.Show("Invalid Server Name")
                        txt_server.Text = ""
                    End If
                    sqlcon.Close()
                End If
                Dim str1 As String = ""
                Dim odbccon As Odbc.OdbcConnection
                ' DSN types: opening and closing a connection through the named DSN shows that it
                ' exists and answers.
                If opt_dsnacc.Checked = True Then
                    str1 = "DSN=" & Trim(Me.txt_server.Text) & ";Pwd=YOUR_DB_PASSWORD"
                    odbccon = New System.Data.Odbc.OdbcConnection(str1)
                    odbccon.Open()
                    odbccon.Close()
                End If
                If opt_dsnsql.Checked = True Then
                    str1 = "DSN=" & Trim(Me.txt_server.Text)
                    odbccon = New System.Data.Odbc.OdbcConnection(str1)
                    odbccon.Open()
                    odbccon.Close()
                End If
            End If
        Catch ex As Exception
            ' Any failed check lands here and clears the field.
            MessageBox.Show("Invalid Server")
            txt_server.Text = ""
        End Try
    End Sub

    Private Sub btn_browser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_browser.Click

        ' Fills the path box from the file dialog; the Validated handler then checks that the file
        ' exists.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txt_server.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Enter acts as Tab in the key box as well.
    ''' </summary>
    Private Sub txt_licno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_licno.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_cadd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_cadd.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_cname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_cname.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_cno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_cno.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Starts demo mode. A demo install date is written only when none was read at load, so later
    ''' uses keep the first date; the update also sets prj_type D and marks the project active.
    ''' status D is set in either case, so the close below does not end the program.
    ''' </summary>
    Private Sub btn_ny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ny.Click
        Dim str As String
        Dim cmd_lic As New OleDbCommand
        Dim ads_lic As New OleDbDataAdapter
        If inst_date = "" Then
            If setup_con.State = ConnectionState.Closed Then
                setup_con.Open()
            End If
            setup_status = "D"
            str = "update db_setup set prj_instdate=?,prj_type='D',prj_activate='A'"
            cmd_lic = New OleDbCommand(str, setup_con)
            cmd_lic.Parameters.AddWithValue("?", now_date & "")
            cmd_lic.ExecuteNonQuery()
            MessageBox.Show("Installation of Demoverson Complete")
        End If
        status = "D"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter acts as Tab in the contact name box.
    ''' </summary>
    Private Sub txt_cpname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_cpname.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Enter acts as Tab in the email box, the same as every other text box here.
    ''' </summary>
    Private Sub txt_email_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_email.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub
End Class
