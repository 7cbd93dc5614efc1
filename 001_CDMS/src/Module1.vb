' Holds the program's shared settings and its data-access helpers as module-level state.
' Create_Connection reads the setup row from a Jet file beside the executable and sets Flag_Data,
' tdbpath and the install and demo fields. connection() then opens either an OLE DB or an ODBC
' connection, depending on Flag_Data. Getdata and IUD run their queries through whichever
' connection that flag selects, so these three must be called in that order. The date and time
' helpers convert between displayed text and compact, sortable stored strings.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Data.SqlClient


Module Module1
    Public Const Color_HeaderBack As Double = &HC0C0C0
    Public Const Color_TitleBack As Double = &HFFFFC0
    Public drname As String
    Public drsrno As String
    Public drworkas As String
    ''' <summary>
    ''' A SQL Server connection wrapper that is separate from the con and odbccon used by Getdata
    ''' and IUD.
    ''' </summary>
    Public mcon As New dbConnection()
    Public frm_SetupInstall As New interops.frm_SetupInstall
    Public tmpp_regno As Double
    Public tmpp_drno As Double
    Public tmpp_appid As Double
    Public Active_form As Object
    Public code_id As String
    Public fldDisplayMember As String
    Public fldvalueMember As String
    Public rec_no As Integer
    Public HelpCode As String
    Public global_date As String
    Public global_shift As String
    Public shift_index As Integer
    Public rec_days As Integer
    Public order_register As String
    Public tmp_ReportPath As String


    Public connStr As String
    ''' <summary>
    ''' "ACC" selects the OLE DB path and "ACCODBC" the ODBC path, and any other value makes Getdata
    ''' and IUD run no query. Create_Connection may replace this value from db_flag.
    ''' </summary>
    Public Flag_Data As String = "ACC"
    Public exp_date As Date
    Public con As OleDbConnection
    Public cmd As OleDbCommand
    Public da As OleDbDataAdapter
    Public odbccon As OdbcConnection
    Public odbcda As OdbcDataAdapter
    Public odbccmd As OdbcCommand
    Public ds As DataSet
    Public app_path As String
    Public arr_email As String()
    Public msave As Integer

    Public font_name As String
    Public font_size As Integer
    Public pt_fees As Integer

    Public doc_name As String
    Public doc_regno As String
    Public doc_add1 As String
    Public doc_add2 As String
    Public doc_add3 As String
    Public doc_qual As String
    Public doc_mob1 As String
    Public doc_mob2 As String
    Public doc_phno As String
    Public doc_company As String
    Public fee As Integer
    Public dat1 As Date
    Public pact As String
    Public demo_ver As String
    Public soft_instdate As String
    ''' <summary>
    ''' Filled as a YYYYMMDD string by exp_date_calculate, and only for demo installs.
    ''' </summary>
    Public soft_expdate As String

    Public user_mode As String
    Public dsn_name As String
    Public tdbpath As String
    Public bday_alert As Integer
    Public bday_sms As String
    Public appmt_alert As Integer
    Public appmt_sms As String
    Public follow_alert As Integer
    Public follow_sms As String
    Public sms_uname As String
    Public sms_pwd As String
    Public sms_uid As String
    Public demo_appmt As Boolean = False
    Public demo_reg As Boolean = False
    Public demo_today As Boolean = False
    Public Video_Device As String

    Public Function Insert_Date(ByVal str_Date As String)
        Dim str1 As String
        ' Turns DD/MM/YYYY into YYYYMMDD by taking characters by position, so any single separator
        ' character is skipped and the result sorts as text in date order.
        str1 = Mid(str_Date, 7, 4) & Mid(str_Date, 4, 2) & Mid(str_Date, 1, 2)
        Return str1
    End Function
    Public Function Select_Date(ByVal str_Date As String)
        Dim str1 As String
        ' Reverses Insert_Date, turning YYYYMMDD into DD/MM/YYYY.
        str1 = Mid(str_Date, 7, 2) & "/" & Mid(str_Date, 5, 2) & "/" & Mid(str_Date, 1, 4)
        Return str1
    End Function
    Public Function Insert_time(ByVal str_time As String)
        Dim str1 As String
        ' Drops the third character, so "09:30" becomes "0930".
        str1 = Mid(str_time, 1, 2) & Mid(str_time, 4, 2)
        Return str1
    End Function
    Public Function select_time(ByVal str_time As String)
        Dim str1 As String
        ' Puts the colon back, so "0930" becomes "09:30".
        str1 = Mid(str_time, 1, 2) & ":" & Mid(str_time, 3, 2)
        Return str1
    End Function
    Public Function Getdata(ByVal strqry As String) As DataSet

        Try
            Select Case Flag_Data
                Case "ACC"
                    ' con or odbccon must already exist from connection(). A closed connection is
                    ' reopened here.
                    If con.State = ConnectionState.Closed Then
                        con.Open()
                    End If
                    da = New OleDbDataAdapter(strqry, con)
                    ' ds is shared module state, so each call replaces what the previous call left
                    ' there.
                    ds = New DataSet
                    da.Fill(ds)
                Case "ACCODBC"
                    If odbccon.State = ConnectionState.Closed Then
                        odbccon.Open()
                    End If
                    odbcda = New OdbcDataAdapter(strqry, odbccon)
                    ds = New DataSet
                    odbcda.Fill(ds)
            End Select


        Catch ex As Exception
            ' Any failure is shown in a message box and returns Nothing, so callers must check for
            ' Nothing.
            MsgBox(ex.Message)
            Return Nothing

        Finally

        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Both providers bind parameters by position, so values fill the ? placeholders in order, as
    ''' in IUD("update t set a=? where id=?", newA, id).
    ''' </summary>
    Public Function IUD(ByVal strqry As String, ByVal ParamArray values() As Object) As Boolean
        Dim num As Integer
        Try

            Select Case Flag_Data
                Case "ACC"

                    If con.State = ConnectionState.Closed Then
                        con.Open()
                    End If
                    cmd = New OleDbCommand(strqry, con)
                    For Each v As Object In values
                        cmd.Parameters.AddWithValue("?", v)
                    Next
                    ' The affected row count is not used, so True only means no exception was
                    ' raised, even when no rows matched.
                    num = cmd.ExecuteNonQuery()
                Case "ACCODBC"
                    If odbccon.State = ConnectionState.Closed Then
                        odbccon.Open()
                    End If
                    odbccmd = New OdbcCommand(strqry, odbccon)
                    For Each v As Object In values
                        odbccmd.Parameters.AddWithValue("?", v)
                    Next
                    num = odbccmd.ExecuteNonQuery()

            End Select
        Catch ex As Exception
            ' For error number 5, False is returned without a message. Every other error is shown
            ' first.
            If Err.Number = 5 Then
                Return False
            Else
                MsgBox(ex.Message)
                Return False
            End If

        Finally

        End Try
        Return True
    End Function
    Public Function connection() As OleDbConnection
        ' Open failures are swallowed here. A connection object created before its Open failed
        ' stays closed, and Getdata and IUD try to open it again and then report the error.
        Try
            If Flag_Data = "ACC" Then

                ' A size of 8 means a 64-bit process, which uses the ACE provider. A size of 4
                ' means a 32-bit process, which uses Jet 4.0.
                If IntPtr.Size = 8 Then
                    connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + Module1.tdbpath + ";ACE OLEDB:database password=<database-password>;Persist Security Info=True;"
                    con = New OleDbConnection(connStr)
                    con.Open()
                ElseIf IntPtr.Size = 4 Then
                    connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Module1.tdbpath + ";jet oledb:database password=<database-password>;Persist Security Info=True;"
                    con = New OleDbConnection(connStr)
                    con.Open()
                End If
            ElseIf Flag_Data = "ACCODBC" Then
                ' In ODBC mode, tdbpath holds a DSN name rather than a file path.
                connStr = "DSN=" + Module1.tdbpath + ";Pwd=<database-password>"
                odbccon = New OdbcConnection(connStr)
                odbccon.Open()
            End If
        Catch ex As Exception

        End Try
    End Function
    Public Sub Create_Connection()
        Dim conn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter

        Dim strqry As String = ""
        ' The setup store is a Jet file named interpara.dll in the startup folder, opened
        ' separately from con, and errors here are not caught.
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\interpara.dll;jet oledb:database password=<database-password>;Persist Security Info=True;"
        conn.Open()
        strqry = "select * from db_setup"
        ds = New DataSet
        da = New OleDbDataAdapter(strqry, conn)
        da.Fill(ds)
        ' Only the first row is read. With no rows, every setting keeps its previous value.
        If (ds.Tables(0).Rows.Count > 0) Then
            pact = Trim(ds.Tables(0).Rows(0).Item("prj_activate") & "")
            demo_ver = Trim(ds.Tables(0).Rows(0).Item("prj_type") & "")
            soft_instdate = Trim(ds.Tables(0).Rows(0).Item("prj_instdate") & "")
            tdbpath = Trim(ds.Tables(0).Rows(0).Item("db_host") & "")
            ' A blank db_flag keeps the current Flag_Data.
            If Trim(ds.Tables(0).Rows(0).Item("db_flag") & "") <> "" Then Flag_Data = Trim(ds.Tables(0).Rows(0).Item("db_flag") & "")
            ' A blank db_host falls back to the data file under the startup folder.
            If RTrim(LTrim(tdbpath)) = "" Then
                tdbpath = Application.StartupPath + "\data\melvilor_medical.mdb"
            End If

        End If
        ds.Clear()
        ds = Nothing
        conn.Close()

        ' A demo installation (prj_type D) gets its expiry date.
        If demo_ver = "D" Then
            exp_date_calculate()
        End If
    End Sub

    Public Sub exp_date_calculate()
        ' With no install date, soft_expdate is left unchanged.
        If soft_instdate = "" Then Exit Sub
        Dim strdd As String
        Dim strmm As String
        Dim stry As String
        Dim dt As Date
        ' soft_instdate is read as YYYYMMDD and reordered to ddMMyyyy for ParseExact, which throws
        ' on any other shape.
        strdd = Right(soft_instdate, 2)
        strmm = Mid(soft_instdate, 5, 2)
        stry = Left(soft_instdate, 4)
        dt = Date.ParseExact(strdd & strmm & stry, "ddMMyyyy", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
        ' Adding calendar days lets the date roll into the next month or year.
        dt = DateAdd("d", 30, dt)
        ' Each part is zero-padded, so day 5 becomes "05" and the result is again YYYYMMDD.
        strdd = Right("00" & Trim(CStr(Microsoft.VisualBasic.Day(dt))), 2)
        strmm = Right("00" & Trim(CStr(Microsoft.VisualBasic.DateAndTime.Month(dt))), 2)
        stry = Right("0000" & Trim(CStr(Year(dt))), 4)
        soft_expdate = stry & strmm & strdd

    End Sub



End Module
