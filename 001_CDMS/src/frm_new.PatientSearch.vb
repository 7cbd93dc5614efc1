' Lets the user find a patient in Registration and load that record into frm_new, and creates a
' Registration record for an appointment row that has none. Three routines open the shared help
' window with the same layout and search columns, seeded with a name, and read the user's pick
' from HelpCode, where empty means nothing was picked. Each routine then passes the pick to its
' own loader: the latest visit detail, the appointment text boxes with a patient type, or the
' current appointment grid row. dgv_today_CellClick either reuses a row's registration number or
' inserts a new numbered Registration record before it opens Form1 when Video_Device is "F".
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Drawing.Text

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Private Sub btn_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)



    End Sub
#Region "   call Patient "
    Private Sub btn_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_search.Click
        Call callpatient()
    End Sub
    ''' <summary>
    ''' Opens the patient search and loads the picked patient's most recent Registration_d row
    ''' through show_data. Any exception, including a HelpCode that is not numeric, is caught and
    ''' ignored.
    ''' </summary>
    Private Sub callpatient()
        Try

            ' The column positions chain edge to edge: field 2 starts at 80 and is 140 wide,
            ' ending at 220 where field 3 starts; 220 + 70 = 290 and 290 + 70 = 360 place fields 4
            ' and 5.
            frm_helpwindow.Left = 500
            frm_helpwindow.Width = 500
            frm_helpwindow.Height = 650
            frm_helpwindow.Top = 50
            frm_helpwindow.txt_fld1.Width = 60
            frm_helpwindow.txt_fld2.Text = Trim(txt_ptname.Text)
            frm_helpwindow.lblfld2.Left = 80
            frm_helpwindow.txt_fld2.Left = 80
            frm_helpwindow.txt_fld2.Width = 140
            frm_helpwindow.lblfld3.Left = 220
            frm_helpwindow.txt_fld3.Left = 220
            frm_helpwindow.txt_fld3.Width = 70
            frm_helpwindow.lblfld4.Left = 290
            frm_helpwindow.txt_fld4.Left = 290
            frm_helpwindow.txt_fld4.Width = 70
            frm_helpwindow.lblfld5.Left = 360
            frm_helpwindow.txt_fld5.Left = 360
            frm_helpwindow.txt_fld5.Width = 120
            ' Seven column, caption and width triples follow the 7, with reg_examdate used twice,
            ' as From Date and as To Date.
            frm_helpwindow.HelpWindow("reg_examdate,reg_name", "Registration", "", "reg_no", "1 = 1", 7, "reg_no", "Reg No", 50, "reg_name", "Patient Name", 150, "reg_contactno", "Contact No.", 70, "reg_dob", "Date of Birth", 70, "reg_address", "Address", 120, "reg_examdate", "From Date", 50, "reg_examdate", "To Date", 50, "", "", "")
            Dim counter As Integer
            counter = 0
            ' An empty HelpCode means no patient was picked, so nothing on the form changes.
            If HelpCode = "" Then
                Exit Sub
            End If

            ' CInt throws on text that is not numeric, and the Catch below swallows the error, so
            ' the call then does nothing.
            srno_new = CInt(HelpCode)

            Dim sql_string As String
            ' Picks the patient's latest detail row by highest dsrno. If there are no rows,
            ' nothing is loaded.
            sql_string = "select top 1 * from Registration_d where reg_no=" & srno_new & " order by dsrno desc "
            ds = New DataSet
            ds = Getdata(sql_string)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Appending "" before Val turns a DBNull dsrno into 0 instead of throwing.
                current_srno = CInt(Val(ds.Tables(0).Rows(0)("dsrno") & ""))
                Call show_data()
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the appointment text boxes from the Registration row picked in HelpCode and sets
    ''' cmb_pttype from that patient's visit history. It clears HelpCode on every path, even when no
    ''' Registration row matches.
    ''' </summary>
    Private Sub Show_patient()
        Dim date1, date2 As Date
        Dim sql_string, ext_date As String
        Dim days As Integer
        Dim ds As New DataSet
        sql_string = ""
        sql_string = "Select * from Registration where reg_no = " & HelpCode & " "
        ds = New DataSet
        ds = Getdata(sql_string)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_ptname.Text = ds.Tables(0).Rows(0)("reg_name") & ""
            txt_ptcontactno.Text = ds.Tables(0).Rows(0)("reg_contactno") & ""
            txt_ptemailid.Text = ds.Tables(0).Rows(0)("reg_emailid") & ""
            txt_appmt_regno.Text = ds.Tables(0).Rows(0)("reg_no") & ""
            sql_string = ""
            ds.Clear()
            ' Only visits whose check_by equals drsrno count, so a patient with visits under other
            ' check_by values is still typed "New" here.
            sql_string = "Select * from registration_d where reg_no=" & Val(txt_appmt_regno.Text) & " and check_by=" & drsrno & " order by dsrno desc"
            ds = New DataSet
            ds = Getdata(sql_string)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The latest visit (highest dsrno) is the one to measure from.
                ext_date = CStr(Select_Date(CStr(ds.Tables(0).Rows(0)("examination_date"))))
                ' Expects Select_Date to return day, month and year at positions 1, 4 and 7 with
                ' one-character separators. For example "05/11/2023"-style text becomes "05112023"
                ' for the ddMMyyyy parse. Any other layout makes ParseExact throw.
                date2 = DateTime.ParseExact(CStr(Mid(ext_date, 1, 2) & Mid(ext_date, 4, 2) & Mid(ext_date, 7, 4)), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat)
                days = DateDiff("d", date2, dat1)
                ' For example, with rec_days 15, a last visit 20 days before dat1 gives "Old-New",
                ' and one exactly 15 days before gives "Old-Review", because the test is strictly
                ' greater.
                If days > rec_days Then
                    cmb_pttype.Text = "Old-New"
                Else
                    cmb_pttype.Text = "Old-Review"
                End If
            Else
                cmb_pttype.Text = "New"
            End If
        Else

        End If
        ds.Clear()
        ds = Nothing
        ' Resetting HelpCode means a later check sees no pick until the help window sets it again.
        HelpCode = ""
    End Sub
    ''' <summary>
    ''' Copies the picked patient into the current dgv_appmt row: name in cell 1, contact in cell 2,
    ''' email in cell 3 and registration number in cell 9. It sets cell 6 to "Old-Review" without
    ''' the visit-date check that Show_patient makes. It needs a current row to exist.
    ''' </summary>
    Private Sub Show_patient_new()
        Dim sql_string, ext_date As String
        Dim ds As New DataSet
        sql_string = ""
        sql_string = "Select * from Registration where reg_no = " & HelpCode & ""
        ds = New DataSet
        ds = Getdata(sql_string)
        If ds.Tables(0).Rows.Count > 0 Then
            dgv_appmt.CurrentRow.Cells(1).Value = ds.Tables(0).Rows(0)("reg_name") & ""
            dgv_appmt.CurrentRow.Cells(2).Value = ds.Tables(0).Rows(0)("reg_contactno") & ""
            dgv_appmt.CurrentRow.Cells(3).Value = ds.Tables(0).Rows(0)("reg_emailid") & ""
            dgv_appmt.CurrentRow.Cells(9).Value = ds.Tables(0).Rows(0)("reg_no") & ""
            dgv_appmt.CurrentRow.Cells(6).Value = "Old-Review"
        Else

        End If
        ds.Clear()
        ds = Nothing
        HelpCode = ""
    End Sub
    Private Sub callpatient_new()
        Try

            frm_helpwindow.Left = 500
            frm_helpwindow.Width = 500
            frm_helpwindow.Height = 650
            frm_helpwindow.Top = 50
            frm_helpwindow.txt_fld1.Width = 60
            ' CStr of an empty cell gives "", so the search opens with no name.
            frm_helpwindow.txt_fld2.Text = Trim(CStr(dgv_appmt.CurrentRow.Cells(1).Value))
            frm_helpwindow.lblfld2.Left = 80
            frm_helpwindow.txt_fld2.Left = 80
            frm_helpwindow.txt_fld2.Width = 140
            frm_helpwindow.lblfld3.Left = 220
            frm_helpwindow.txt_fld3.Left = 220
            frm_helpwindow.txt_fld3.Width = 70
            frm_helpwindow.lblfld4.Left = 290
            frm_helpwindow.txt_fld4.Left = 290
            frm_helpwindow.txt_fld4.Width = 70
            frm_helpwindow.lblfld5.Left = 360
            frm_helpwindow.txt_fld5.Left = 360
            frm_helpwindow.txt_fld5.Width = 120
            frm_helpwindow.HelpWindow("reg_examdate,reg_name", "Registration", "", "reg_no", "1 = 1", 7, "reg_no", "Reg No", 50, "reg_name", "Patient Name", 150, "reg_contactno", "Contact No.", 70, "reg_dob", "Date of Birth", 70, "reg_address", "Address", 120, "reg_examdate", "From Date", 50, "reg_examdate", "To Date", 50, "", "", "")
            Dim k As Integer
            k = 0
            If HelpCode = "" Then
                Exit Sub
            End If

            ' current_srno is set here, but Show_patient_new reads HelpCode directly, so the order
            ' matters: HelpCode must still hold the pick when it runs.
            current_srno = CInt(HelpCode)
            Call Show_patient_new()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Same search as callpatient, seeded from txt_ptname. The pick goes to Show_patient, whose
    ''' date-parse errors are also swallowed by this Try.
    ''' </summary>
    Private Sub callpatient_appmt()
        Try

            frm_helpwindow.Left = 500
            frm_helpwindow.Width = 500
            frm_helpwindow.Height = 650
            frm_helpwindow.Top = 50
            frm_helpwindow.txt_fld1.Width = 60
            frm_helpwindow.txt_fld2.Text = Trim(txt_ptname.Text)
            frm_helpwindow.lblfld2.Left = 80
            frm_helpwindow.txt_fld2.Left = 80
            frm_helpwindow.txt_fld2.Width = 140
            frm_helpwindow.lblfld3.Left = 220
            frm_helpwindow.txt_fld3.Left = 220
            frm_helpwindow.txt_fld3.Width = 70
            frm_helpwindow.lblfld4.Left = 290
            frm_helpwindow.txt_fld4.Left = 290
            frm_helpwindow.txt_fld4.Width = 70
            frm_helpwindow.lblfld5.Left = 360
            frm_helpwindow.txt_fld5.Left = 360
            frm_helpwindow.txt_fld5.Width = 120
            frm_helpwindow.HelpWindow("reg_examdate,reg_name", "Registration", "", "reg_no", "1 = 1", 7, "reg_no", "Reg No", 50, "reg_name", "Patient Name", 150, "reg_contactno", "Contact No.", 70, "reg_dob", "Date of Birth", 70, "reg_address", "Address", 120, "reg_examdate", "From Date", 50, "reg_examdate", "To Date", 50, "", "", "")

            If HelpCode = "" Then
                Exit Sub
            End If
            current_srno = CInt(HelpCode)
            Call Show_patient()

        Catch ex As Exception
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Loads the Registration row for global_reg into the detail fields, then adds the current
    ''' global_date and that patient's distinct examination dates, newest first, to cmb_exam_date.
    ''' </summary>
    Private Sub dgv_detail_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim ctrdate As String = global_date
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim c As String
        c = "select * from Registration where reg_no=" & Val(global_reg) & ""
        ds = New DataSet
        ds = Getdata(c)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_regno.Text = Val((ds.Tables(0).Rows(0)("reg_no").ToString) & "")
            txt_regdate.Text = Select_Date((ds.Tables(0).Rows(0)("reg_date").ToString) & "")
            txt_dob.Text = Select_Date((ds.Tables(0).Rows(0)("reg_dob").ToString) & "")
            txt_age.Text = Trim((ds.Tables(0).Rows(0)("reg_age").ToString) & "")
            txt_contact.Text = Trim((ds.Tables(0).Rows(0)("reg_contactno").ToString) & "")
            txt_address.Text = Trim((ds.Tables(0).Rows(0)("reg_address").ToString) & "")
            txt_city.Text = Trim((ds.Tables(0).Rows(0)("reg_city").ToString) & "")
            txt_name.Text = Trim((ds.Tables(0).Rows(0)("reg_name").ToString) & "")
            txt_familyhistory.Text = Trim((ds.Tables(0).Rows(0)("reg_family_history").ToString) & "")
            txt_pasthistory.Text = Trim((ds.Tables(0).Rows(0)("reg_past_history").ToString) & "")
            cmb_inital.Text = Trim((ds.Tables(0).Rows(0)("reg_initial").ToString) & "")
            cmb_gender.Text = Trim((ds.Tables(0).Rows(0)("reg_sex").ToString) & "")
            txt_emailid.Text = Trim((ds.Tables(0).Rows(0)("reg_emailid").ToString) & "")
        End If
        ds.Clear()
        c = ""
        c = "select distinct examination_date from Registration_d where reg_no=" & Val(global_reg) & " order by examination_date desc"
        ds = New DataSet
        ds = Getdata(c)
        Dim str As String
        Dim i As Integer
        ' global_date is always added before the stored dates, so it comes first in the list added
        ' by this call.
        cmb_exam_date.Items.Add(ctrdate)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' Each pass compares against row 0, the newest date, so the combo text is cleared
            ' whenever it already shows the newest stored examination date.
            If cmb_exam_date.Text = Select_Date(ds.Tables(0).Rows(0).Item(0).ToString & "") Then
                cmb_exam_date.Text = ""
            End If
            str = Select_Date(ds.Tables(0).Rows(i)("examination_date").ToString)
            cmb_exam_date.Items.Add(str)
        Next
        ds.Clear()
    End Sub
    Private Sub dgv_today_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_today.CellClick
        ' For column 8, the empty-name check applies only while cmb_shift matches global_shift.
        ' And evaluates both sides either way.
        If e.ColumnIndex = 8 And Trim(cmb_shift.Text) = global_shift Then
            If Trim(dgv_today.CurrentRow.Cells(1).Value) = "" Then
                MessageBox.Show("Please Enter Patient Name")
                Exit Sub
            End If
        End If


        ' Column 14 opens Form1 for a profile picture. A row with no patient name is ignored.
        If e.ColumnIndex = 14 Then
            Dim i As Integer
            If Trim(CStr(dgv_today.CurrentRow.Cells(1).Value)) = "" Then
                Exit Sub
            End If
            ' tmpp_appid is set from cell 5 before either branch, so it is updated even when the
            ' branch then exits without opening Form1.
            tmpp_appid = Val(dgv_today.CurrentRow.Cells(5).Value)
            ' A cell 9 value above 0 means the row already has a registration number. Form1 opens
            ' only when cell 8 is also True.
            If dgv_today.CurrentRow.Cells(9).Value > 0 Then
                If dgv_today.CurrentRow.Cells(8).Value = True Then
                    tmpp_regno = (dgv_today.CurrentRow.Cells(9).Value)
                    ' tmpp_drno is the last two characters of cell 15's text.
                    tmpp_drno = Microsoft.VisualBasic.Right(CStr(dgv_today.CurrentRow.Cells(15).Value), 2)
                    If Video_Device = "F" Then Form1.ShowDialog()
                End If
            Else
                ' Without Video_Device "F", no registration is created, because the picture form
                ' could not open anyway.
                If Video_Device <> "F" Then Exit Sub
                i = MsgBox("Are you sure to Get the Profile Picture of Patient" & Chr(13) & Trim(CStr(dgv_today.CurrentRow.Cells(1).Value)), vbQuestion + vbYesNo, "Confirmation for Profile")
                If i = vbNo Then

                Else
                    Dim reg As String = "select max(reg_no) as maxno from Registration"
                    Dim regno As Double
                    ds = Getdata(reg)
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' MAX over an empty table returns one NULL row, which reads as empty text,
                        ' so the first patient gets number 1. If the query returned no rows at
                        ' all, regno would stay 0.
                        If Trim(ds.Tables(0).Rows(0).Item(0).ToString) = "" Then
                            regno = 1
                        Else
                            regno = Val((ds.Tables(0).Rows(0).Item("maxno").ToString))
                            regno = regno + 1
                        End If

                    End If
2901:
                    ' Each retry rewrites cell 9 and the Appointment row with the new number
                    ' before the insert.
                    dgv_today.CurrentRow.Cells(9).Value = regno
                    Dim str As String
                    str = "update Appointment set appmt_regno=" & regno & " where appmt_id=" & Val(dgv_today.CurrentRow.Cells(5).Value) & ""
                    Call IUD(str)
                    ' The insert is retried from the link above with the next number while its number
                    ' is taken, so the appointment and cell 9 hold the number stored. Any other
                    ' failure ends here.
                    If Trim(dgv_today.CurrentRow.Cells(16).Value) = "Male" Then
                        Dim s As String
                        s = "insert into Registration (reg_no,reg_name,reg_contactno,reg_date,reg_examdate,reg_emailid,reg_sex,reg_initial) values"
                        ' The name is set to proper case. Single quotes are doubled so they stay
                        ' inside the SQL literals. Both reg_date and reg_examdate take
                        ' global_date.
                        s = s + "(" & CStr(regno) & ",'" & Replace(StrConv(Trim(CStr(dgv_today.CurrentRow.Cells(1).Value)), VbStrConv.ProperCase), "'", "''") & "','" & Replace(Trim(CStr(dgv_today.CurrentRow.Cells(2).Value)), "'", "''") & "','" & Insert_Date(global_date) & "','" & Insert_Date(global_date) & "','" & Replace(Trim(CStr(dgv_today.CurrentRow.Cells(3).Value)), "'", "''") & "','" & Replace(CStr(dgv_today.CurrentRow.Cells(16).Value), "'", "''") & "','Mr.')"
                        If Not IUD(s) Then
                            ' For example, with max reg_no 41 this tries 42. If another insert has
                            ' already taken 42, max is now 42, which is not below 42, so it
                            ' retries with 43. If max is still 41, the failure has another cause
                            ' and the insert stops with a message.
                            If Val(Getdata(reg).Tables(0).Rows(0).Item("maxno").ToString) < regno Then MessageBox.Show("Record not saved") : Exit Sub
                            regno = regno + 1
                            GoTo 2901
                        End If
                    Else
                        ' Any cell 16 value other than exactly "Male", including blank, is stored
                        ' with the initial "Ms.".
                        Dim s1 As String
                        s1 = "insert into Registration (reg_no,reg_name,reg_contactno,reg_date,reg_examdate,reg_emailid,reg_sex,reg_initial) values"
                        s1 = s1 + "(" & CStr(regno) & ",'" & Replace(StrConv(Trim(CStr(dgv_today.CurrentRow.Cells(1).Value)), VbStrConv.ProperCase), "'", "''") & "','" & Replace(Trim(CStr(dgv_today.CurrentRow.Cells(2).Value)), "'", "''") & "','" & Insert_Date(global_date) & "','" & Insert_Date(global_date) & "','" & Replace(Trim(CStr(dgv_today.CurrentRow.Cells(3).Value)), "'", "''") & "','" & Replace(CStr(dgv_today.CurrentRow.Cells(16).Value), "'", "''") & "','Ms.')"
                        If Not IUD(s1) Then
                            If Val(Getdata(reg).Tables(0).Rows(0).Item("maxno").ToString) < regno Then MessageBox.Show("Record not saved") : Exit Sub
                            regno = regno + 1
                            GoTo 2901
                        End If

                    End If
                    ' Cell 9 holds the number used by the successful insert, which after retries
                    ' can be higher than the first number tried.
                    tmpp_regno = dgv_today.CurrentRow.Cells(9).Value
                    tmpp_drno = Microsoft.VisualBasic.Right(CStr(dgv_today.CurrentRow.Cells(15).Value), 2)
                    If Video_Device = "F" Then Form1.ShowDialog()
                End If
            End If
        End If
    End Sub
End Class
