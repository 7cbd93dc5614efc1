' Builds two Excel reports from database query results: a per-patient grid of examination values
' grouped by test group, and a list of recommendations grouped by doctor. Both routines check the
' date text boxes, build a SQL string from the filter controls and fetch rows through Getdata.
' They then create an empty file under C:\Reports with a numbered name not yet taken, open it in
' App_Excel and write cells row by row, advancing the form-level CurrentRow_No. They set
' check_flag when input is missing or nothing is found, set rp_flag and heading before writing,
' and call Page_SetUp_List last.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frm_new

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the result set once with rec_no, relying on the ORDER BY so related rows are adjacent.
    ''' Nested loops break on changes of reg_no, pg_regdc and pg_checkby to write a patient row,
    ''' then per group a name row and parameter header, then one date row per visit with each value
    ''' placed under its parameter's column. Because a patient number is required, all fetched rows
    ''' share one reg_no.
    ''' </summary>
    Sub general_para()


        Dim rs As New DataSet
        Dim rs_sel As New DataSet
        Dim tmp_col As Integer
        Dim selString As String
        Dim final_String As String
        Dim condition_string As String
        Dim tmp_srno As String
        Dim q As Integer
        Dim rec_no As Integer
        Dim sel_row As Integer
        Dim tmp_str As String
        Dim tmp_dc As String
        Dim reg_no As String
        Dim shift As String
        Dim pg_cd As String
        tmp_col = 0
        final_String = ""
        selString = ""
        condition_string = ""
        ' Starting with " 1=1 " lets every optional clause below begin with " and ".
        final_String = " 1=1 "
        Dim FsO As Scripting.FileSystemObject
        ' Each date box must hold at least ten characters; otherwise check_flag is set and nothing
        ' is written.
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("fill from Date and To Date")
            check_flag = True
            Exit Sub
        End If
        ' A positive patient number is mandatory, so the reg_no clause below is always added.
        If txt_ptno.Text = "" Or Val(txt_ptno.Text) < 1 Then
            MessageBox.Show("Enter patient Name")
            check_flag = True
            Exit Sub
        End If
        If Val(txt_ptno.Text) > 0 Then
            final_String = final_String & " and registration_d.reg_no =" & Val(txt_ptno.Text) & ""
        End If
        If Trim(cmb_doctor4.Text) <> "" Then
            final_String = final_String & " and registration_d.check_by =" & Val(cmb_doctor4.SelectedValue) & ""
        End If
        ' The last three characters of the combo text are read as a code number; text ending in
        ' "012" gives Val 12, compared here as the quoted string '12'.
        If cmb_gc.Text <> "" Then
            final_String = final_String & " and registration_gt.pg_regdc='" & Val(Strings.Right(cmb_gc.Text, 3)) & "'"
        End If
        If cmb_para.Text <> "" Then
            final_String = final_String & " and registration_gt.pg_code=" & Val(Strings.Right(cmb_para.Text, 3)) & ""
        End If
        ' Registration_gt joins code_m twice, as group (g) and parameter (p), using val() to
        ' compare the stored text codes as numbers. The WHERE keeps only rows whose group and
        ' parameter are both code_id 'G' entries. The ORDER BY keeps one group's rows together
        ' and, inside it, one pg_checkby's rows together, which the loops below depend on.
        selString = "Select registration_gt.*,Registration.reg_name,login.doctor_name,Registration_d.shift,g.code_name,p.code_name from (((((Registration_gt"
        selString = selString & " left outer join code_m as g on val(registration_gt.pg_regdc)=g.code_srno) "
        selString = selString & " left outer join code_m as p on val(registration_gt.pg_code)=p.code_srno) "
        selString = selString & " left outer join registration_d on registration_gt.pg_checkby=registration_d.dsrno)"
        selString = selString & "left outer join login on login.login_srno=registration_d.check_by) "
        selString = selString & " left outer join registration on registration_gt.reg_no=registration.reg_no)"
        selString = selString & " where g.code_id='G' and p.code_id='G' and registration_gt.pg_examdate >='" & Module1.Insert_Date(txt_rptfrom.Text) & "' and  registration_gt.pg_examdate <='" & Module1.Insert_Date(txt_rpto.Text) & "' and  " & final_String & " order by val(pg_regdc), pg_checkby,val(pg_code)"
        rp_flag = True
        rs = New DataSet
        rs = Getdata(selString)
        heading = "Date Wise Examine Data For a Group"
        If rs.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        ' A counter is appended until a free name is found; if Details.xls and Details1.xls exist,
        ' Details2.xls is used.
        tmp_ReportPath = "C:\Reports\Details.xls"
        FsO = New Scripting.FileSystemObjectClass
        q = 0
        While FsO.FileExists(tmp_ReportPath)
            q = q + 1
            tmp_ReportPath = "C:\Reports\Details" & q & ".xls"
        End While
        ' Opening for output and closing creates the empty file that Excel then opens; FileClose
        ' with no argument closes every file opened with FileOpen.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet
        Dim tmp_text As String
        ' Rows 1 and 2 are kept for the title and date range written at the end, so data starts at
        ' row 3.
        CurrentRow_No = 2
        Dim tmp_arr_index As Integer
        Dim tmp_row As Integer
        tmp_row = 0
        While rec_no < rs.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            ws.Range("A" & CurrentRow_No & ":Z" & CurrentRow_No & "").MergeCells = True
            ws.Range("A" & CurrentRow_No & ":Z" & CurrentRow_No & "").Font.Bold = True
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Pt. Name " & UCase(rs.Tables(0).Rows(rec_no)("reg_name").ToString & "")
            reg_no = Trim(rs.Tables(0).Rows(rec_no)("reg_no").ToString & "")
            shift = Trim(rs.Tables(0).Rows(rec_no)("shift").ToString & "")
            Do Until rs.Tables(0).Rows(rec_no)("reg_no").ToString <> reg_no
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("A" & CurrentRow_No & ":Z" & CurrentRow_No & "").MergeCells = True
                ws.Range("A" & CurrentRow_No & ":Z" & CurrentRow_No & "").Font.Bold = True
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = UCase(rs.Tables(0).Rows(rec_no)("g.code_name").ToString & "")
                tmp_dc = Trim(rs.Tables(0).Rows(rec_no)("pg_regdc").ToString & "")
                If cmb_para.Text <> "" Then
                    condition_string = condition_string & " and code_srno=" & Val(Strings.Right(cmb_para.Text, 3)) & ""
                End If
                ' Fetches the parameters defined for this group (code_dc equal to the row's
                ' pg_regdc), narrowed by condition_string, to form the column header.
                tmp_str = "select * from code_m where code_id='G' and code_dc='" & tmp_dc & "' " & condition_string & " order by code_srno"
                rs_sel = New DataSet
                rs_sel = Getdata(tmp_str)
                If rs_sel.Tables(0).Rows.Count > 0 Then
                    CurrentRow_No = CurrentRow_No + 1
                    ws.Range("A" & CurrentRow_No).Interior.Color = Color_HeaderBack
                    ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Date"
                    ws.Range("A" & CurrentRow_No).ColumnWidth = 10
                    ' tmp_col starts at 65 ("A") and is raised before use, so the first parameter
                    ' lands in column B beside Date.
                    tmp_col = 65
                    ' tmp_index and tmp_arr are form-level; resetting tmp_index per group makes
                    ' each group overwrite the previous lookup entries.
                    tmp_index = 0
                    For sel_row = 0 To rs_sel.Tables(0).Rows.Count - 1
                        tmp_col = tmp_col + 1
                        ' Past Z the name becomes two letters: tmp_col 91 gives Chr(Int(64+26/26))
                        ' and Chr(65+26 Mod 26), i.e. "AA"; tmp_col 92 gives "AB".
                        If tmp_col + 1 > 91 Then
                            col_str = Chr(Int(64 + (tmp_col + 1 - 66) / 26)) & Chr(65 + ((tmp_col + 1 - 66) Mod 26))
                        Else
                            col_str = Chr(tmp_col)
                        End If
                        ws.Range(col_str & CurrentRow_No).Interior.Color = Color_HeaderBack
                        ws.Range(col_str & CurrentRow_No).FormulaR1C1 = UCase(rs_sel.Tables(0).Rows(sel_row)("code_name").ToString & "")
                        ws.Range(col_str & CurrentRow_No).ColumnWidth = 12
                        ' Each entry is the serial number, ten spaces and the column name, e.g. 12
                        ' in column B becomes "12" plus ten spaces plus "B", so the lookup can
                        ' read the number from the first six characters and the column from the
                        ' last two.
                        tmp_arr(tmp_index) = rs_sel.Tables(0).Rows(sel_row)("code_srno") & Space(10) & col_str
                        tmp_index = tmp_index + 1
                    Next
                    ' tmp_row keeps the largest parameter count of any group, used later to size
                    ' the aligned range.
                    If tmp_row < tmp_index Then
                        tmp_row = tmp_index
                    End If
                End If
                ' Writes one row per visit while the group and patient stay the same.
                Do Until tmp_dc <> Trim(rs.Tables(0).Rows(rec_no)("pg_regdc").ToString & "") Or reg_no <> Trim(rs.Tables(0).Rows(rec_no)("reg_no").ToString & "")
                    CurrentRow_No = CurrentRow_No + 1
                    ' The leading apostrophe makes Excel keep the date as text instead of
                    ' converting it.
                    ws.Range("A" & CurrentRow_No).FormulaR1C1 = "'" & Select_Date(rs.Tables(0).Rows(rec_no)("pg_examdate").ToString & "")
                    tmp_text = rs.Tables(0).Rows(rec_no)("pg_checkby").ToString & ""
                    ' Consumes every value of this group for one pg_checkby, which the join ties
                    ' to a registration_d dsrno.
                    Do Until tmp_dc <> Trim(rs.Tables(0).Rows(rec_no)("pg_regdc").ToString & "") Or tmp_text <> rs.Tables(0).Rows(rec_no)("pg_checkby").ToString & ""
                        pg_cd = Trim(rs.Tables(0).Rows(rec_no)("pg_code").ToString & "")
                        tmp_str = ""
                        For tmp_arr_index = 0 To tmp_index - 1
                            ' For the entry above, Left 6 gives "12" plus four spaces, Val gives
                            ' 12, and Right 2 trimmed gives "B".
                            If Val(Strings.Left(tmp_arr(tmp_arr_index), 6)) = Val(pg_cd) Then
                                tmp_str = Trim(Strings.Right(tmp_arr(tmp_arr_index), 2))
                                Exit For
                            End If
                        Next tmp_arr_index
                        ws.Range(tmp_str & CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(rec_no)("pg_value").ToString & "")
                        rec_no = rec_no + 1
                        ' Exit While leaves all nested loops after the last row, so no loop
                        ' condition reads past the end of the table.
                        If rec_no = rs.Tables(0).Rows.Count Then
                            Exit While
                        End If
                    Loop
                Loop
            Loop
        End While
        Dim ASCII As Integer
        rs.Clear()
        rs = Nothing
        ' Turns the largest count into a character code with 70 ("F") as the minimum: 3 parameters
        ' give 68, raised to 70, so last_col is "F"; 30 give 95, producing "AE".
        tmp_row = tmp_row + 65
        If tmp_row < 70 Then
            tmp_row = 70
        End If
        ASCII = tmp_row
        If ASCII + 1 > 91 Then
            last_col = Chr(Int(64 + (ASCII + 1 - 66) / 26)) & Chr(65 + ((ASCII + 1 - 66) Mod 26))
        Else
            last_col = Chr(ASCII)
        End If
        ' Only the final written row, from A to last_col, is centred.
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No & "").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No & "").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ' Title and date range fill the merged rows reserved at the start.
        ws.Range("a1:e1").MergeCells = True
        ws.Range("a1:e1").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("a1:e1").FormulaR1C1 = heading
        ws.Range("a1:e1").Font.Bold = True
        ws.Range("a1:e1").Interior.Color = Color_HeaderBack
        ws.Range("a2:e2").MergeCells = True
        ws.Range("a2:e2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("a2:e2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text & ""
        ws.Range("a2:e2").Font.Bold = True
        ws.Range("a2:e2").Interior.Color = Color_HeaderBack
        App_Excel.ActiveWindow.Zoom = 100
        ' Zero values are hidden in the window view.
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85
        Page_SetUp_List()
    End Sub
    ''' <summary>
    ''' Lists, per doctor, each registration_d row in the date range whose recommended field is not
    ''' empty, optionally for one doctor. One pass over rows ordered by doctor name, recommendation
    ''' and date writes a bold doctor heading, then one row per visit until check_by changes.
    ''' </summary>
    Sub RecommendedBy()
        Dim rs As New DataSet
        Dim tmp_col As Integer
        Dim selString As String
        Dim final_String As String
        Dim condition_string As String
        Dim tmp_srno As String
        Dim q As Integer
        Dim rec_no As Integer
        Dim tmp_str As String
        Dim tmp_dc As String
        Dim qq As Double, tmp_count As Double, chk_by As String
        Dim n, tmp_shift As String
        Dim i, g As Double
        Dim tmpPtSrno As String
        Dim tmp_recom As String
        tmp_col = 0
        condition_string = ""
        final_String = " 1=1 "
        Dim FsO As Scripting.FileSystemObject
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("fill from Date and To Date")
            check_flag = True
            Exit Sub
        End If
        If Trim(cmb_doctor4.Text) <> "" Then
            final_String = final_String & " and registration_d.check_by =" & Val(cmb_doctor4.SelectedValue) & ""
        End If
        ' The comma joins with WHERE conditions act as inner joins, so a visit appears only when
        ' its doctor exists in login and its patient in registration.
        selString = "Select Registration_d.*,Registration.reg_name,Registration.reg_contactno,Registration.reg_emailid,login.doctor_name from Registration_d,Registration,login where registration_d.check_by=login.login_srno and  registration_d.reg_no=registration.reg_no  and registration_d.examination_date >='" & Module1.Insert_Date(txt_rptfrom.Text) & "' and  registration_d.examination_date <='" & Module1.Insert_Date(txt_rpto.Text) & "' and registration_d.recommended<>'' and " & final_String & " order by login.doctor_name,recommended,examination_date"
        rp_flag = True
        rs = New DataSet
        rs = Getdata(selString)
        heading = "Recommended By Report"
        If rs.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        tmp_ReportPath = "C:\Reports\Details.xls"
        FsO = New Scripting.FileSystemObjectClass
        q = 0
        While FsO.FileExists(tmp_ReportPath)
            q = q + 1
            tmp_ReportPath = "C:\Reports\Details" & q & ".xls"
        End While
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet
        Dim tmp_text As String
        ' CurrentRow_No is 1 when Write_Headings_Recommended runs; the loop advances it before
        ' every write.
        CurrentRow_No = 1
        Write_Headings_Recommended()
        qq = 0
        tmp_count = 0
        While rec_no < rs.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            ' chk_by holds the numeric check_by of the block's first row and marks where the block
            ' ends.
            chk_by = Val(rs.Tables(0).Rows(rec_no)("check_by") & "")
            ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No & "").MergeCells = True
            ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No & "").Font.Bold = True
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Doctor Name: " & Trim(rs.Tables(0).Rows(rec_no)("doctor_name") & "")
            i = 0
            g = 0
            Do Until Val(rs.Tables(0).Rows(rec_no)("check_by") & "") <> chk_by
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(rec_no)("RECOMMENDED") & "")
                ' Text format keeps Excel from reinterpreting the date string.
                ws.Range("B" & CurrentRow_No).NumberFormat = "@"
                ws.Range("B" & CurrentRow_No).FormulaR1C1 = Select_Date(Trim(rs.Tables(0).Rows(rec_no)("examination_date") & ""))
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(rec_no)("reg_no") & "")
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(rec_no)("reg_name") & "")
                rec_no = rec_no + 1
                ' Exit Do at the last row stops the Do Until condition from indexing past the
                ' table; the check after the loop then ends the While.
                If rec_no = rs.Tables(0).Rows.Count Then
                    Exit Do
                End If

            Loop
            If rec_no = rs.Tables(0).Rows.Count Then
                Exit While
            End If
        End While
        rs.Clear()
        rs = Nothing
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85
        ' Wrapping covers every written row in columns A to D.
        ws.Range("A1:D" & CurrentRow_No).WrapText = True
        Page_SetUp_List()
    End Sub
End Class
