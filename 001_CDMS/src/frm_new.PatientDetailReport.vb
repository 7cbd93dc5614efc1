' Builds a prescription detail report as an Excel workbook from the patient registration data,
' filtered by the form's patient number, date range, doctor and shift fields. One query returns a
' joined row set sorted by doctor, and the method walks it with one shared index `i` through three
' nested loops. The outer loop starts a doctor section. The middle loop writes one worksheet row
' per visit. The inner loop merges consecutive rows that belong to the same visit. For each visit,
' two further queries supply the checkup and medicine columns. The workbook is reached through the
' shared `App_Excel`, `wb` and `ws` objects, and shared helpers write the headings and the page
' setup.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form


    Sub Report_All_presciption_new()
        Dim i, j, k, l, m As Integer
        Dim sql, sql1, sql2, sql3 As String
        Dim dsReport As New DataSet
        Dim strvisited, strmedicine, Strdiagnose As String
        Dim pateintname As String
        Dim row_count, tablerow, n As Integer
        Dim st, pres, dia, gt, type_pres As String
        Dim str_gain1, str_gain2, str_gain3, str_gain4, str_gain5 As String
        Dim dt_med, dt_gt As DataSet
        Dim N_chief, N_test, n_diag, n_medi As String
        Dim start, x As Integer
        Dim fso As Scripting.FileSystemObject
        Dim counter, counter1, counter2, counter3 As Integer
        Dim pat_ext As String
        Dim s() As String
        Dim pg_date As Date
        Dim pg_id As String
        Dim n_chf As Integer
        Dim pg_check As String
        Dim med_cnt, lst_med_cnt As Integer
        Dim query, med_remark As String
        Dim lstside As String
        Dim column_count As Integer
        Dim med_str, med_type, med_name, med_select, med_dose As String
        Dim strCheckBy, son_name As String
        Dim q_drname, q_remark As String
        Dim check_visit, check_lastone As Boolean
        Dim query_selection As String

        ' Both dates must have at least 10 characters. `check_flag` is set on this exit and on the
        ' no-data exit so the caller can tell that nothing was produced.
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("Invalid Date")
            check_flag = True
            Exit Sub
        End If

        dsReport = New DataSet
        strvisited = ""
        strmedicine = ""
        strCheckBy = ""
        Dim dsCheckBy As New DataSet
        Dim dsReport1 As New DataSet
        query_selection = " 1=1 "
        dsCheckBy.Clear()
        dsReport1.Clear()
        dsReport.Clear()
        row_count = 0
        i = 0

        If Trim(txt_ptno.Text) <> "" Then
            ' `Val` keeps only the leading number, so "12a" filters on 12 and non-numeric text
            ' filters on 0.
            query_selection = query_selection + " and registration.reg_no=" & Val(Trim(txt_ptno.Text))
        End If

        ' The date filter is added only when both texts have exactly 10 characters, so a longer
        ' entry passes the earlier check but applies no date filter.
        If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then
            query_selection = query_selection + " and registration.reg_examdate >='" & Insert_Date(txt_rptfrom.Text) & "' and registration.reg_examdate <='" & Insert_Date(txt_rpto.Text) & "'"
        End If

        If Trim(cmb_doctor4.Text) <> "" Then
            query_selection = query_selection & " and registration_d.check_by=" & cmb_doctor4.SelectedValue & ""
        End If

        If Trim(cmb_rp_shift.Text) <> "" Then
            ' Only the first letter of the shift, upper-cased, is compared, so "morning" becomes
            ' 'M'. Any quote is doubled before it goes into the SQL literal.
            query_selection = query_selection + " and registration_d.shift='" & Replace(UCase(Microsoft.VisualBasic.Left(cmb_rp_shift.Text, 1)), "'", "''") & "'"
        End If
        ' The sort by `check_by` is what lets the loops below treat each doctor's rows as one
        ' contiguous block.
        sql = "select registration.*,regd1.*,registration_d.*,login.* from registration,registration_d,regd1,login where regd1.regd_srno=registration_d.dsrno and registration_d.check_by=login.login_srno and registration_d.reg_no = registration.reg_no and " + query_selection + " order by registration_d.check_by, registration_d.examination_date,registration_d.reg_no "
        dsReport = New DataSet
        dsReport = Getdata(sql)
        heading = "Prescription"
        If dsReport.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If

        tmp_ReportPath = "C:\Reports\Details.xls"
        fso = New Scripting.FileSystemObject
        counter = 0
        ' Picks the first free file name: if Details.xls and Details1.xls already exist, the
        ' report goes to Details2.xls.
        While (fso.FileExists(tmp_ReportPath))
            counter += 1
            tmp_ReportPath = "C:\Reports\Details" & counter & ".xls"
        End While
        ' Creates an empty file so Excel has a path to open. `FileClose` with no arguments closes
        ' every file opened with `FileOpen`.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()

        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet

        Write_Headings_PatientDetail()
        ' The first row written is row 4, because the counter is incremented before each write.
        CurrentRow_No = 3
        While i < dsReport.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            ' Remembers the current doctor so the middle loop can tell when the sorted rows move
            ' on to the next one.
            strCheckBy = Trim(dsReport.Tables(0).Rows(i).Item("check_by").ToString & "")
            ' Each doctor section begins with a bold row merged from column A to the shared
            ' `last_col`, holding the doctor's name.
            ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).MergeCells = True
            ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True
            ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).FormulaR1C1 = Trim(dsReport.Tables(0).Rows(i).Item("doctor_name").ToString & "")

            While Trim(dsReport.Tables(0).Rows(i).Item("check_by").ToString & "") = strCheckBy
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("A" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                ' The leading apostrophe makes Excel store the registration number as text.
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = "'" & Val(dsReport.Tables(0).Rows(i).Item("registration.reg_no"))

                ws.Range("B" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                ws.Range("B" & CurrentRow_No).FormulaR1C1 = Trim(dsReport.Tables(0).Rows(i).Item("reg_initial")) & " " & Trim(dsReport.Tables(0).Rows(i).Item("reg_name").ToString & "")

                ws.Range("c" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                ' Text format stops Excel from reinterpreting the formatted date string as a date
                ' value.
                ws.Range("C" & CurrentRow_No).NumberFormat = "@"
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = Select_Date(dsReport.Tables(0).Rows(i).Item("reg_date"))
                ws.Range("D" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                ws.Range("D" & CurrentRow_No).NumberFormat = "@"
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = Select_Date(dsReport.Tables(0).Rows(i).Item("reg_examdate"))
                ws.Range("E" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                ' The age is shown with a suffix, so 34 is written as "34yr.".
                ws.Range("E" & CurrentRow_No).FormulaR1C1 = Trim(dsReport.Tables(0).Rows(i).Item("reg_age").ToString & "") + "yr."

                ws.Range("L" & CurrentRow_No).FormulaR1C1 = dsReport.Tables(0).Rows(i).Item("shift").ToString & ""

                Dim s1 As String
                Dim s2 As String
                Dim s3 As String
                s1 = Select_Date(dsReport.Tables(0).Rows(i).Item("reg_examdate"))
                s2 = Trim(dsReport.Tables(0).Rows(i).Item("registration.reg_no"))
                ' `regd_srno` identifies the visit. It groups the rows below and is the key for
                ' the medicine and checkup queries.
                s3 = Trim(dsReport.Tables(0).Rows(i).Item("regd_srno"))
                st = ""
                Strdiagnose = ""
                dia = ""
                ' Merges only adjacent rows that have the same doctor and visit key, appending
                ' their symptoms, diagnoses and remarks with no separator. `i` advances here and
                ' nowhere else.
                While Trim(dsReport.Tables(0).Rows(i).Item("check_by").ToString & "") = strCheckBy And dsReport.Tables(0).Rows(i).Item("regd_srno") = s3
                    st = st + dsReport.Tables(0).Rows(i).Item("regd1.symptoms")
                    Strdiagnose = Strdiagnose + (dsReport.Tables(0).Rows(i).Item("regd1.Diagnose") & "")
                    dia = dia + (dsReport.Tables(0).Rows(i).Item("regd1.remark") & "")
                    i = i + 1
                    ' Stops at the last row so the loop condition never indexes past the table.
                    If i = dsReport.Tables(0).Rows.Count Then
                        Exit While
                    End If
                End While

                ws.Range("F" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("G" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("k" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("F" & CurrentRow_No).FormulaR1C1 = st
                ws.Range("G" & CurrentRow_No).FormulaR1C1 = Strdiagnose
                ws.Range("k" & CurrentRow_No).FormulaR1C1 = dia

                ' Left outer joins keep a medicine row even when its type, dose, precaution or
                ' quantity code has no match. The missing names then become empty strings through
                ' `& ""`.
                q_drname = "Select rm.pm_days as days,rm.pm_remark as remark,m.medicine_name as name,t.code_name as type,d.code_name as dose,p.code_name as prec,q.code_name as qty "
                q_drname = q_drname + "from(((((registration_medicine as rm left outer join medicine_m as m on rm.pm_medicine=m.medicine_srno)"
                q_drname = q_drname + "left outer join code_m as t on rm.pm_type=t.code_srno)"
                q_drname = q_drname + "left outer join code_m as d on rm.pm_does=d.code_srno)"
                q_drname = q_drname + "left outer join code_m as p on rm.pm_precaution=p.code_srno)"
                q_drname = q_drname + "left outer join code_m as q on rm.pm_doseqty=q.code_srno) where rm.pm_checkby=" & s3 & ""
                dt_med = New DataSet
                dt_med = Getdata(q_drname)

                s1 = "select gt.pg_value as checkup,gt.pg_id as codeid,c.code_name as name from registration_gt as gt,code_m as c where gt.pg_code=c.code_srno and gt.pg_checkby=" & s3 & " "
                dt_gt = New DataSet
                dt_gt = Getdata(s1)
                gt = ""
                If dt_gt.Tables(0).Rows.Count > 0 Then
                    j = 0
                    While j < dt_gt.Tables(0).Rows.Count
                        ' Rows with code id "G" become "name:value," pairs. Names A and B with
                        ' values 1 and 2 give "A:1,B:2," which is written as "A:1,B:2".
                        If Trim(dt_gt.Tables(0).Rows(j).Item("codeid")) = "G" Then
                            gt = gt + dt_gt.Tables(0).Rows(j).Item("name") & ":" & dt_gt.Tables(0).Rows(j).Item("checkup") & ","
                        End If
                        j = j + 1
                    End While

                    k = Len(gt)
                    ws.Range("H" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ' Dropping the last character removes the trailing comma. An empty string is
                    ' written unchanged.
                    If k > 0 Then
                        ws.Range("H" & CurrentRow_No).FormulaR1C1 = Microsoft.VisualBasic.Left(gt, k - 1)
                    Else
                        ws.Range("H" & CurrentRow_No).FormulaR1C1 = gt
                    End If

                    j = 0
                    type_pres = ""
                    While j < dt_gt.Tables(0).Rows.Count
                        ' Rows with code id "T" contribute only their names, joined with commas,
                        ' to column I.
                        If Trim(dt_gt.Tables(0).Rows(j).Item("codeid")) = "T" Then
                            type_pres = type_pres + dt_gt.Tables(0).Rows(j).Item("name") & ","
                        End If
                        j = j + 1
                    End While
                    l = Len(type_pres)
                    ws.Range("I" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    If l > 0 Then
                        ws.Range("I" & CurrentRow_No).FormulaR1C1 = Microsoft.VisualBasic.Left(type_pres, l - 1)
                    Else
                        ws.Range("I" & CurrentRow_No).FormulaR1C1 = type_pres
                    End If
                End If

                j = 0
                pres = ""
                While j < dt_med.Tables(0).Rows.Count
                    ' Each medicine becomes one entry made of the first three letters of its type,
                    ' the name, quantity, remark, dose and days. Type "Tablet", name "X", quantity
                    ' "1", empty remark, dose "BD" and 5 days give "Tab.X 1   BD  5 Day,".
                    pres = pres + Microsoft.VisualBasic.Left(Trim(dt_med.Tables(0).Rows(j).Item("type") & ""), 3) + "." + Trim(dt_med.Tables(0).Rows(j).Item("name") & "") + " " + Trim(dt_med.Tables(0).Rows(j).Item("qty") & "") + " " + Trim(dt_med.Tables(0).Rows(j).Item("remark") & "") + "  " + Trim(dt_med.Tables(0).Rows(j).Item("dose") & "") + "  " + Trim(dt_med.Tables(0).Rows(j).Item("days") & "") + " Day,"
                    j = j + 1
                End While

                m = pres.Length
                ws.Range("J" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ' The trailing comma is trimmed in the same way as in columns H and I. Column J
                ' stays empty when the visit has no medicines.
                If m > 0 Then
                    ws.Range("J" & CurrentRow_No).FormulaR1C1 = Microsoft.VisualBasic.Left(pres, m - 1)
                Else
                    ws.Range("J" & CurrentRow_No).FormulaR1C1 = pres
                End If

                ' Once every row has been consumed, the method jumps out of both loops. Otherwise
                ' the middle and outer loop conditions would read `Rows(i)` one past the end.
                If i = dsReport.Tables(0).Rows.Count Then
                    GoTo 16
                End If
            End While
        End While
16:
        ' After this line the shared `last_col` holds the number of the last row written.
        last_col = CurrentRow_No
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85

        ' Wrapping is turned on because the merged symptom, diagnosis and medicine strings can be
        ' far longer than a column is wide.
        ws.Range("A1:Z1000").WrapText = True
        Page_SetUp_PatientDetail()
    End Sub


End Class
