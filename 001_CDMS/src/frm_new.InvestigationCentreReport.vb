Imports System.Data.OleDb
Imports System.Management
Imports System.Data.SqlClient
Imports Scripting
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an Excel sheet of investigation results ('T' codes) grouped by checking doctor and
    ''' then by investigation centre (pg_regdc). The optional filters are doctor, date range, test
    ''' and centre. In summary mode, each centre row counts its tests under the test-name headings
    ''' in row 3. In detail mode, each test gets its own line with patient data. check_flag is set
    ''' when the dates are too short or no rows match.
    ''' </summary>
    Private Sub Report_Diagnosis_Center()
        Dim doctornocode As String
        Dim i As Integer
        Dim k As String
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("Invalid Date")
            check_flag = True
        Else
            Dim Strsql As String = ""
            Dim dataset1 As New DataSet
            Dim dataset2 As New DataSet
            Dim dataset3 As New DataSet
            Dim Strparameter As String = ""
            ' Starting with " 1=1 " lets each optional filter be appended after an "and" without
            ' special-casing the first one.
            Strparameter = " 1=1 "
            Dim Strorderby As String = ""
            Dim rowcount As Integer = 0
            Dim rowcount1 As Integer = 0
            Dim rowcount2 As Integer = 0
            If Trim(cmb_doctor4.Text) <> "" Then Strparameter = Strparameter & "and registration_d.check_by=" & cmb_doctor4.SelectedValue & " "
            ' The date range is applied only when both texts are exactly 10 characters. Longer
            ' texts pass the earlier check but get no date filter.
            If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then Strparameter = Strparameter & "and gt.pg_examdate >='" & Insert_Date(txt_rptfrom.Text) & "' and gt.pg_examdate <='" & Insert_Date(txt_rpto.Text) & "'"
            If Trim(cmb_rp_diag.Text) <> "" Then Strparameter = Strparameter & " and c.code_srno =" & Trim(cmb_rp_diag.SelectedValue) & ""
            If Trim(cmb_rp_dc.Text) <> "" Then Strparameter = Strparameter & " and gt.pg_regdc = '" & Replace(Trim(cmb_rp_dc.Text), "'", "''") & "'"

            ' If both boxes are ticked, the summary order wins because it is assigned last. If
            ' neither is ticked, Strorderby stays "".
            If chk_detail.Checked = True Then
                Strorderby = "registration_d.check_by,gt.pg_regdc,gt.reg_no"
            End If
            If chk_summary.Checked = True Then
                Strorderby = "registration_d.check_by,gt.pg_regdc,c.code_name"
            End If

            Strsql = ""
            ' The grouping loops below depend on ordering by check_by and then pg_regdc, because
            ' each doctor's rows, and each centre's rows within a doctor, must be contiguous.
            Strsql = "select gt.pg_regdc,gt.pg_examdate,gt.pg_code,gt.pg_regdc,c.code_name,c.code_srno,reg.*,registration_d.*,login.doctor_name from Registration_gt as gt,code_m as c,Registration as reg,registration_d,login where registration_d.dsrno=gt.pg_checkby and registration_d.check_by=login.login_srno and " & Strparameter & " and gt.reg_no = reg.reg_no and gt.pg_code = c.code_srno and c.code_id ='T' order by " + Strorderby + ""
            dataset3 = New DataSet
            dataset3 = Getdata(Strsql)
            If chk_detail.Checked = True Then
                heading = "Investigation Center Wise Detail"
            ElseIf chk_summary.Checked = True Then
                heading = "Investigation Center Wise Summary"
            End If
            If dataset3.Tables(0).Rows.Count <= 0 Then
                MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
                check_flag = True
                Exit Sub
            End If
            ' The report uses the first of Details.xls, Details1.xls, Details2.xls and so on that
            ' does not exist yet, so earlier reports are kept.
            tmp_ReportPath = "C:\Reports\Details.xls"
            Dim fs As FileSystemObject = New FileSystemObjectClass
            Dim i2 As Integer = 0
            Do While fs.FileExists(tmp_ReportPath)
                i2 += 1
                tmp_ReportPath = "C:\Reports\Details" & i2 & ".xls"
            Loop
            ' now tmp_ReportPath is the name of a file that does not exist
            FileOpen(12, tmp_ReportPath, OpenMode.Output)
            ' FileOpen followed by FileClose leaves an empty file at the path so that
            ' Workbooks.Open has a file to open. Calling FileClose with no arguments closes every
            ' file opened with FileOpen.
            FileClose()

            wb = App_Excel.Workbooks.Open(tmp_ReportPath)
            wb.Worksheets(1).Activate()
            ws = wb.ActiveSheet
            ' Each write below first adds 1, so the data starts on the row after whatever
            ' CurrentRow_No holds when Write_Headings_DCenter returns.
            CurrentRow_No = 1

            Write_Headings_DCenter()
            If chk_summary.Checked = True Then
                ' i is shared by both modes and starts at 0. The outer loop handles one doctor,
                ' the middle loop one centre, and the inner loop one result row.
                While i < dataset3.Tables(0).Rows.Count
                    rowcount1 = 0
                    doctornocode = Trim(dataset3.Tables(0).Rows(i)("check_by") & "")
                    CurrentRow_No += 1
                    ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No & "").MergeCells = True
                    ws.Range("A" & CurrentRow_No & "").Font.Bold = True
                    ws.Range("A" & CurrentRow_No & "").FormulaR1C1 = Trim((dataset3.Tables(0).Rows(i)("doctor_name") & ""))
                    While dataset3.Tables(0).Rows(i)("check_by") = doctornocode
                        k = Trim(dataset3.Tables(0).Rows(i)("pg_regdc") & "")
                        CurrentRow_No += 1
                        ws.Range("A" & CurrentRow_No & "").Font.Bold = True
                        ws.Range("A" & CurrentRow_No & "").FormulaR1C1 = "Investigation Center"
                        rowcount1 = 0

                        ' The count for each row is added to the centre's row, in the column whose
                        ' row-3 heading equals the test name. Columns run from Chr(66), "B", up to
                        ' Chr(66 + totaltest), so a totaltest of 3 checks B through E.
                        Do While ((Trim((dataset3.Tables(0).Rows(i)("pg_regdc") & "")) = k) And Trim(dataset3.Tables(0).Rows(i)("check_by")) = doctornocode)
                            rowcount1 += 1
                            ws.Range("A" & CurrentRow_No & "").FormulaR1C1 = (Trim((dataset3.Tables(0).Rows(i)("pg_regdc") & "")))
                            Dim currentcol As Integer = 66
                            Dim maxcol As Integer = 66 + totaltest
                            For currentcol = currentcol To maxcol
                                col_str = Chr(currentcol)
                                If Trim(dataset3.Tables(0).Rows(i)("code_name")) = ws.Range("" & col_str & "3").Text Then ws.Range(col_str & CurrentRow_No).FormulaR1C1 = ws.Range(col_str & CurrentRow_No).Value + 1
                            Next
                            i += 1
                            ' When i reaches the row count, Exit While leaves the middle loop
                            ' before Rows(i) is read past the end, and the check after it ends the
                            ' outer loop.
                            If (i = dataset3.Tables(0).Rows.Count - 0) Then Exit While
                        Loop
                    End While
                    If (i = dataset3.Tables(0).Rows.Count - 0) Then Exit While
                End While
            End If
            ' If both boxes are ticked, the summary pass has already moved i to the row count, so
            ' this pass writes nothing.
            If chk_detail.Checked = True Then
                While i < dataset3.Tables(0).Rows.Count
                    rowcount1 = 0
                    doctornocode = Trim(dataset3.Tables(0).Rows(i)("check_by") & "")
                    CurrentRow_No += 1
                    ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No & "").MergeCells = True
                    ws.Range("A" & CurrentRow_No & "").Font.Bold = True
                    ws.Range("A" & CurrentRow_No & "").FormulaR1C1 = Trim((dataset3.Tables(0).Rows(i)("doctor_name") & ""))
                    While dataset3.Tables(0).Rows(i)("check_by") = doctornocode
                        k = Trim(dataset3.Tables(0).Rows(i)("pg_regdc") & "")
                        CurrentRow_No += 1
                        ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No & "").MergeCells = True
                        ws.Range("A" & CurrentRow_No & "").Font.Bold = True
                        ws.Range("A" & CurrentRow_No & "").FormulaR1C1 = "Investigation Center :" & Trim((dataset3.Tables(0).Rows(i)("pg_regdc") & ""))

                        Do While ((Trim((dataset3.Tables(0).Rows(i)("pg_regdc") & "")) = k) And Trim(dataset3.Tables(0).Rows(i)("check_by")) = doctornocode)
                            CurrentRow_No += 1
                            ' The leading apostrophe and the "@" format keep the registration
                            ' number, age and date as text in Excel.
                            ws.Range("A" & CurrentRow_No & "").FormulaR1C1 = "'" & Trim((dataset3.Tables(0).Rows(i)("reg.reg_no") & ""))
                            ws.Range("B" & CurrentRow_No & "").FormulaR1C1 = Trim((dataset3.Tables(0).Rows(i)("reg_name") & ""))
                            ws.Range("C" & CurrentRow_No & "").FormulaR1C1 = "'" & Trim((dataset3.Tables(0).Rows(i)("reg_age") & ""))
                            ws.Range("D" & CurrentRow_No & "").NumberFormat = "@"
                            ws.Range("D" & CurrentRow_No & "").FormulaR1C1 = Select_Date(Trim((dataset3.Tables(0).Rows(i)("pg_examdate") & "")))
                            ws.Range("E" & CurrentRow_No & "").FormulaR1C1 = (Trim((dataset3.Tables(0).Rows(i)("code_name") & "")))
                            i += 1
                            If (i = dataset3.Tables(0).Rows.Count) Then Exit While
                        Loop
                    End While
                    If (i = dataset3.Tables(0).Rows.Count) Then Exit While
                End While
            End If

            ' Zero values are hidden, so summary cells with no count appear blank. Wrapping covers
            ' columns A to E for detail and A to Z for the wider summary test columns.
            App_Excel.ActiveWindow.Zoom = 100
            App_Excel.ActiveWindow.DisplayZeros = False
            ws.PageSetup.Zoom = 85
            If chk_detail.Checked = True Then
                ws.Range("A1:E1000").WrapText = True
            ElseIf chk_summary.Checked = True Then
                ws.Range("A1:Z1000").WrapText = True
            End If

            Page_SetUp_DCenter()
        End If
    End Sub
End Class
