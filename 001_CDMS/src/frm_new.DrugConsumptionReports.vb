' Turns prescription records for a date range, optionally narrowed to one doctor, into an Excel
' sheet of drug consumption; Scripting supplies the FileSystemObject used to pick a free file
' name. Each method validates the date boxes, builds a SQL filter, fetches rows through Getdata
' sorted by doctor, company and medicine, creates an empty .xls under C:\Reports and opens it
' through App_Excel. It then walks the sorted rows with nested loops that detect where each
' doctor, company and medicine run ends. Report_Drug_summary writes one line per company, and
' Report_Drug writes one line per medicine plus a company subtotal. Both share form-level state
' (wb, ws, CurrentRow_No, heading, tmp_ReportPath, check_flag), call write_drug before the data
' rows and Page_SetUp_Diagnosis after them.
Imports Scripting
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    'Drug wise report summary
    Sub Report_Drug_summary()
        ' Both boxes must hold at least 10 characters; otherwise check_flag is raised and the
        ' method returns before querying or touching Excel.
        If (Len(txt_rptfrom.Text) < 10) Or (Len(txt_rpto.Text) < 10) Then
            MessageBox.Show("Invalid Date")
            check_flag = True
            Exit Sub
        End If
        Dim str, strinsert, tablename, flname, strgroupby, orderby, st1, strgroupby1 As String
        Dim ds, ds2, Ds_main As New DataSet
        Dim row_count, drug_rows, days_sum As Integer
        Dim avr As Double
        Dim doctor_key, prestr As String
        Dim i As Integer
        Dim pestr, comp, drug_key, drug_days As String
        Dim rw_cnt, dy_sum As Integer
        ' Starting with " 1=1 " lets each optional condition be appended with "and" without
        ' checking whether it is the first one.
        prestr = " 1=1 "
        strgroupby = ""
        strgroupby1 = ""
        orderby = ""
        drug_rows = 0
        days_sum = 0
        rw_cnt = 0
        dy_sum = 0
        comp = ""
        If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then
            ' The range is added only when both fields are exactly 10 characters long. Insert_Date
            ' converts the text and single quotes are doubled before it goes inside the SQL
            ' literal. Both bounds are inclusive.
            prestr = prestr & "and registration_medicine.pm_examdate >='" & Replace(Insert_Date(txt_rptfrom.Text), "'", "''") & "' and registration_medicine.pm_examdate <='" & Replace(Insert_Date(txt_rpto.Text), "'", "''") & "'"
        End If
        ' The doctor condition uses SelectedValue, the key matched against check_by, not the
        ' displayed name, and applies only when the combo text is not blank.
        If Trim(cmb_doctor4.Text) <> "" Then
            prestr = prestr & "and registration_d.check_by=" & cmb_doctor4.SelectedValue & " "
        End If

        ' The grouping loops below depend on this order: rows with the same doctor, company and
        ' medicine must be adjacent, or one group would be split over several sheet rows. The join
        ' makes pm_medicine equal medicine_srno, so sorting on it groups by the key the loops
        ' compare.
        strgroupby = "registration_d.check_by,medicine_company,pm_medicine"
        str = "select registration_d.*,Registration_medicine.*,m.medicine_name,m.medicine_company,m.medicine_srno,login.doctor_name" & " from Registration_medicine,medicine_m as m,registration_d,login where Registration_medicine.pm_checkby=registration_d.dsrno and registration_d.check_by=login.login_srno and pm_medicine=medicine_srno and " & prestr & " order by " & strgroupby

        ds = New DataSet
        ds = Getdata(str)
        heading = "Company Wise Total Consumption(Summary)"
        ' An empty result stops here, before any report file is created.
        If (ds.Tables(0).Rows.Count <= 0) Then
            'If there is no data
            MsgBox("No Record For Printing", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        ' Probes Details.xls, Details1.xls, Details2.xls and so on until a name is free, so an
        ' existing report file is not overwritten.
        tmp_ReportPath = "C:\Reports\Details.xls"
        Dim f_obj As FileSystemObject
        f_obj = New FileSystemObjectClass()
        Dim cntr As Integer = 0
        While f_obj.FileExists(tmp_ReportPath)
            cntr = cntr + 1
            tmp_ReportPath = "C:\Reports\Details" & cntr & ".xls"
        End While
        ' Opening for output and closing at once leaves an empty file at that path, which Excel
        ' then opens as the workbook.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet
        ' Data starts below row 1, because every doctor block increments CurrentRow_No before it
        ' writes.
        CurrentRow_No = 1
        write_drug()
        ' Company rows are written only when rdb_company is checked; otherwise the sheet holds
        ' only what write_drug wrote, and the formatting below still runs.
        If rdb_company.Checked Then
            ' Each outer pass handles one doctor. row_count is a single cursor that all four loop
            ' levels advance, so every fetched row is read exactly once, in order.
            While row_count < ds.Tables(0).Rows.Count
                dy_sum = 0
                rw_cnt = 0
                ' A bold merged A:D row with the doctor's name opens each doctor block.
                doctor_key = Trim(ds.Tables(0).Rows(row_count)("check_by") & "")
                CurrentRow_No = CurrentRow_No + 1

                ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No).MergeCells = True
                ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No).Font.Bold = True
                ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(row_count)("doctor_name") & "")
                While Trim(ds.Tables(0).Rows(row_count)("check_by") & "") = doctor_key
                    ' Each company gets one sheet row: the name goes in merged A:B, the
                    ' prescription-row count in C and the summed days in D.
                    CurrentRow_No = CurrentRow_No + 1
                    comp = ds.Tables(0).Rows(row_count)("medicine_company") & ""
                    rw_cnt = 0
                    dy_sum = 0
                    While (Trim(ds.Tables(0).Rows(row_count)("check_by") & "") = doctor_key And ds.Tables(0).Rows(row_count)("medicine_company") & "" = comp)
                        drug_key = Trim(ds.Tables(0).Rows(row_count)("medicine_srno") & "")
                        days_sum = 0
                        drug_rows = 0
                        ' The innermost loop consumes consecutive rows of one medicine. drug_rows
                        ' counts them and days_sum adds pm_days, where Val turns empty or
                        ' non-numeric text into 0.
                        While Trim(ds.Tables(0).Rows(row_count)("check_by") & "") = doctor_key And ds.Tables(0).Rows(row_count)("medicine_company") & "" = comp And ds.Tables(0).Rows(row_count)("medicine_srno") & "" = drug_key
                            drug_rows = drug_rows + 1
                            ws.Range("A" & CurrentRow_No & ":B" & CurrentRow_No).MergeCells = True
                            ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(row_count)("medicine_company") & "")
                            days_sum = days_sum + Val(ds.Tables(0).Rows(row_count)("pm_days") & "")
                            row_count = row_count + 1
                            ' When the cursor reaches the row count, every loop level exits
                            ' explicitly, because each While condition indexes Rows(row_count) and
                            ' would fail one past the last row.
                            If row_count = ds.Tables(0).Rows.Count Then
                                Exit While
                            End If
                        End While
                        ' Example: company X with medicine 10 (3 days and 4 days) and medicine 11
                        ' (2 days) ends with rw_cnt 3 and dy_sum 9 on X's row.
                        rw_cnt = rw_cnt + drug_rows
                        dy_sum = dy_sum + days_sum
                        If row_count = ds.Tables(0).Rows.Count Then
                            Exit While
                        End If
                    End While
                    ws.Range("C" & CurrentRow_No).FormulaR1C1 = rw_cnt
                    ws.Range("D" & CurrentRow_No).FormulaR1C1 = dy_sum
                    If row_count = ds.Tables(0).Rows.Count Then
                        Exit While
                    End If
                End While
            End While
        End If
        ' Hides zero cells in the window, prints at 85 percent and wraps text in A1:E1000 before
        ' the shared page setup.
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85
        ws.Range("A1:E1000").WrapText = True
        Call Page_SetUp_Diagnosis()
    End Sub
    'Drug Wise Report
    Sub Report_Drug()
        ' Validation, filter, query and file creation match Report_Drug_summary; only the heading
        ' and the row layout differ.
        If (Len(txt_rptfrom.Text) < 10) Or (Len(txt_rpto.Text) < 10) Then
            MessageBox.Show("Invalid Date")
            check_flag = True
            Exit Sub
        End If
        Dim str, strinsert, tablename, flname, strgroupby, orderby, st1, strgroupby1 As String
        Dim ds, ds2, Ds_main As New DataSet
        Dim row_count, drug_rows, days_sum As Integer
        Dim avr As Double
        Dim doctor_key, prestr As String
        Dim i As Integer
        Dim pestr, comp, drug_key, drug_days As String
        Dim rw_cnt, dy_sum As Integer
        prestr = " 1=1 "
        strgroupby = ""
        strgroupby1 = ""
        orderby = ""
        drug_rows = 0
        days_sum = 0
        rw_cnt = 0
        dy_sum = 0
        comp = ""
        If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then
            prestr = prestr & "and registration_medicine.pm_examdate >='" & Replace(Insert_Date(txt_rptfrom.Text), "'", "''") & "' and registration_medicine.pm_examdate <='" & Replace(Insert_Date(txt_rpto.Text), "'", "''") & "'"
        End If
        If Trim(cmb_doctor4.Text) <> "" Then
            prestr = prestr & "and registration_d.check_by=" & cmb_doctor4.SelectedValue & " "
        End If

        strgroupby = "Registration_d.check_by,medicine_company,pm_medicine"
        str = "select registration_d.*,Registration_medicine.*,m.medicine_name,m.medicine_company,m.medicine_srno,login.doctor_name" & " from Registration_medicine,medicine_m as m,registration_d,login where Registration_medicine.pm_checkby=registration_d.dsrno and registration_d.check_by=login.login_srno and pm_medicine=medicine_srno and " & prestr & " order by " & strgroupby

        ds = New DataSet
        ds = Getdata(str)
        heading = "Drug Wise Total Consumption"
        If (ds.Tables(0).Rows.Count <= 0) Then
            'If there is no data
            MsgBox("No Record For Printing", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        tmp_ReportPath = "C:\Reports\Details.xls"
        Dim f_obj As FileSystemObject
        f_obj = New FileSystemObjectClass()
        Dim cntr As Integer = 0
        While f_obj.FileExists(tmp_ReportPath)
            cntr = cntr + 1
            tmp_ReportPath = "C:\Reports\Details" & cntr & ".xls"
        End While
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet
        CurrentRow_No = 1
        write_drug()
        ' Unlike the summary, this layout runs whatever the state of rdb_company.
        While (row_count < ds.Tables(0).Rows.Count)
            CurrentRow_No = CurrentRow_No + 1
            dy_sum = 0
            rw_cnt = 0
            doctor_key = Trim(ds.Tables(0).Rows(row_count)("check_by") & "")
            ' Bold merged A:D row with the doctor's name opens each doctor block.
            ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No).MergeCells = True
            ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No).Font.Bold = True
            ws.Range("A" & CurrentRow_No & ":D" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(row_count)("doctor_name") & "")

            While Trim(ds.Tables(0).Rows(row_count)("check_by") & "") = doctor_key
                comp = ds.Tables(0).Rows(row_count)("medicine_company") & ""
                rw_cnt = 0
                dy_sum = 0
                While (Trim(ds.Tables(0).Rows(row_count)("check_by") & "") = doctor_key And ds.Tables(0).Rows(row_count)("medicine_company") & "" = comp)
                    drug_key = Trim(ds.Tables(0).Rows(row_count)("medicine_srno") & "")
                    ' Each medicine gets its own row: company in A, medicine name in B,
                    ' prescription-row count in C and summed days in D.
                    CurrentRow_No = CurrentRow_No + 1
                    days_sum = 0
                    drug_rows = 0
                    While Trim(ds.Tables(0).Rows(row_count)("check_by") & "") = doctor_key And ds.Tables(0).Rows(row_count)("medicine_company") & "" = comp And ds.Tables(0).Rows(row_count)("medicine_srno") & "" = drug_key
                        drug_rows = drug_rows + 1
                        ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(row_count)("medicine_company") & "")
                        ws.Range("B" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(row_count)("medicine_name") & "")
                        days_sum = days_sum + Val(ds.Tables(0).Rows(row_count)("pm_days") & "")
                        row_count = row_count + 1
                        If row_count = ds.Tables(0).Rows.Count Then
                            Exit While
                        End If
                    End While
                    ' Example: medicine 10 with pm_days 3 and 4 writes C=2 and D=7.
                    ws.Range("C" & CurrentRow_No).FormulaR1C1 = drug_rows
                    ws.Range("D" & CurrentRow_No).FormulaR1C1 = days_sum
                    rw_cnt = rw_cnt + drug_rows
                    dy_sum = dy_sum + days_sum
                    If row_count = ds.Tables(0).Rows.Count Then
                        Exit While
                    End If

                End While
                ' After a company's medicines comes a subtotal row with an empty merged A:B and
                ' bold totals in C and D. Continuing the example, medicine 11 with 2 days writes
                ' C=1, D=2, and the subtotal shows 3 and 9.
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("A" & CurrentRow_No & ":B" & CurrentRow_No).MergeCells = True
                ws.Range("C" & CurrentRow_No).Font.Bold = True
                ws.Range("D" & CurrentRow_No).Font.Bold = True
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = rw_cnt
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = dy_sum
                If row_count = ds.Tables(0).Rows.Count Then
                    Exit While
                End If
            End While
            If row_count = ds.Tables(0).Rows.Count Then
                Exit While
            End If
        End While
        ' Same window, print and wrap settings as the summary, followed by the shared page setup.
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85
        ws.Range("A1:E1000").WrapText = True
        Call Page_SetUp_Diagnosis()
    End Sub

End Class
