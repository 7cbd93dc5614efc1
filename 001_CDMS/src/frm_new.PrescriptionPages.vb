' Builds an Excel prescription report from registrations filtered by an optional patient number
' and an exam-date range, with one printed 46-row block per patient visit. The single method
' queries registrations joined to their detail rows, creates a new numbered .xls file, and walks
' the result rows. Each run of adjacent rows sharing a registration number and exam date becomes
' one block: doctor header, patient details, checkups, investigations, symptoms, diagnosis,
' medicines and remarks. Per visit it runs two more queries, one for medicines and one for checkup
' codes. It relies on class members set elsewhere (Excel application, workbook, sheet, doctor
' fields, check_flag, CurrentRow_No) and ends by calling Page_SetUp.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets check_flag to True and stops when either date box holds fewer than 10 characters, or
    ''' when the main query returns no rows.
    ''' </summary>
    Public Sub Report_All_presciption()
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("Invalid Date")
            check_flag = True
            Return
        End If
        Dim ds As New DataSet
        Dim Obj_fso As Scripting.FileSystemObject
        Dim k, j, i, l As Integer
        Dim f_date As String = ""
        Dim select_pre_query As String = ""
        Dim select_other_query As String = ""
        Dim diagnosis, lx_sym, note As String
        Dim newFileNum, impr_cnt, S_sr_no As Integer
        Dim Pt_reg_no As String
        Dim E_sr_no, E_sr_no_old As Integer
        Dim str_where As String
        Dim ds_p As New DataSet
        Dim ds2 As New DataSet
        ' str_where starts as an always-true condition so each optional filter can be appended
        ' with a leading "and".
        str_where = " 1=1 "
        ds_p.Clear()
        ds2.Clear()
        ds.Clear()
        impr_cnt = 0
        If Trim(txt_ptno.Text) <> "" Then
            ' Val keeps only the leading numeric part of the text, so "12a" filters on 12, and
            ' text with no leading digits filters on 0.
            str_where = str_where & " and reg.reg_no=" & Val(Trim(txt_ptno.Text))
        End If

        ' The earlier check rejects lengths under 10, so this range applies only when both boxes
        ' hold exactly 10 characters; longer text passes that check but adds no date filter.
        If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then
            str_where = str_where & " and reg.reg_examdate >='" & Replace(Insert_Date(txt_rptfrom.Text), "'", "''") & "' and reg.reg_examdate <='" & Replace(Insert_Date(txt_rpto.Text), "'", "''") & "'"
        End If
        ' The left outer join can give several rows for one visit, one per matching registration_d
        ' row. With no match it gives one row with null symptoms, remark and diagnosis. The
        ' grouping loop below merges these rows.
        f_date = "Select reg.*,regd.symptoms as sym,regd.remark as mark,regd.diagnose as diagnosis from (Registration as reg left outer join registration_d as regd on regd.reg_no = reg.reg_no and regd.examination_date= reg.reg_examdate) where " & str_where
        ds = New DataSet
        ds = Getdata(f_date)

        heading = "Prescription"
        If ds.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        ' Takes the first free name: Details.xls, then Details1.xls, Details2.xls and so on, all
        ' under C:\Reports.
        tmp_ReportPath = "C:\Reports\Details.xls"
        Obj_fso = New Scripting.FileSystemObject
        newFileNum = 0
        While Obj_fso.FileExists(tmp_ReportPath)
            newFileNum += 1
            tmp_ReportPath = "C:\Reports\Details" & newFileNum & ".xls"
        End While
        ' Creating the empty file and closing it lets Excel open it by path; FileClose with no
        ' arguments closes every file opened with FileOpen.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet
        ' Every cell address is impr_cnt (the block's start offset) plus CurrentRow_No (the row
        ' inside the block). The first block's header starts at row 2; later blocks, after the
        ' reset to 0 below, start at their offset plus 1.
        CurrentRow_No = 1
        ' l indexes the result rows and starts at 0. Only the grouping loop further down advances
        ' it, and each pass of this loop writes one block for one visit.
        While l < ds.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1

            ' ColumnWidth acts on the whole column, so the row in these addresses does not matter.
            ' Four header rows follow, with doctor details merged across A:C on the left and
            ' right-aligned across F:H on the right.
            ws.Range("A" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("B" & (impr_cnt + CurrentRow_No)).ColumnWidth = 20
            ws.Range("D" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("F" & (impr_cnt + CurrentRow_No)).ColumnWidth = 20
            ws.Range("G" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("H" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10

            ws.Range("A" & (impr_cnt + CurrentRow_No) & ":C" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("F" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True

            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("F" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_company
            ws.Range("F" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("F" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_regno
            CurrentRow_No = CurrentRow_No + 1

            ws.Range("A" & (impr_cnt + CurrentRow_No) & ":C" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("F" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("F" & (impr_cnt + CurrentRow_No)).Font.Bold = True

            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_add1
            ws.Range("F" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("F" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_name
            CurrentRow_No = CurrentRow_No + 1

            ws.Range("A" & (impr_cnt + CurrentRow_No) & ":C" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("F" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True

            ws.Range("F" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_add2 & "  " & doc_add3
            ws.Range("F" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("F" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_qual
            CurrentRow_No = CurrentRow_No + 1

            ws.Range("A" & (impr_cnt + CurrentRow_No) & ":C" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("F" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True

            ws.Range("F" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_phno
            ws.Range("F" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("F" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = doc_mob1

            ' f_date is reused here to hold the visit's exam date as returned by Select_Date. It
            ' goes back through Insert_Date for the grouping test and for both per-visit queries.
            f_date = Select_Date(CStr(ds.Tables(0).Rows(l).Item("reg_examdate")))
            Pt_reg_no = Trim(ds.Tables(0).Rows(l).Item("reg_no"))
            ' Leaves one blank row after the header. S_sr_no marks the first patient row and the
            ' top of the outer border; on the first page that is row 7, below header rows 2 to 5.
            CurrentRow_No = CurrentRow_No + 2
            S_sr_no = CurrentRow_No

            ws.Range("A" & (impr_cnt + CurrentRow_No)).RowHeight = 25
            ws.Range("A" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10

            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Pt.Reg.No."
            ws.Range("B" & (impr_cnt + CurrentRow_No) & ":c" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("B" & (impr_cnt + CurrentRow_No)).ColumnWidth = 20
            ' The leading apostrophe makes Excel store the number as text.
            ws.Range("B" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "'" & Val(ds.Tables(0).Rows(l).Item("reg_no"))

            ws.Range("D" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("D" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("D" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("D" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Reg.Date"

            ws.Range("E" & (impr_cnt + CurrentRow_No) & ":F" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("F" & (impr_cnt + CurrentRow_No)).ColumnWidth = 20
            ' Text format keeps the date string as written instead of letting Excel convert it.
            ws.Range("E" & (impr_cnt + CurrentRow_No)).NumberFormat = "@"
            ws.Range("E" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = Select_Date(CStr(ds.Tables(0).Rows(l).Item("reg_date")))

            ws.Range("G" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("G" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("G" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Exam.Date"
            ws.Range("G" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("H" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("H" & (impr_cnt + CurrentRow_No)).NumberFormat = "@"
            ws.Range("H" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = Select_Date(CStr(ds.Tables(0).Rows(l).Item("reg_examdate")))

            CurrentRow_No = CurrentRow_No + 1
            ws.Range("A" & (impr_cnt + CurrentRow_No)).RowHeight = 25
            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).ColumnWidth = 10
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Pt.Name"
            ws.Range("B" & (impr_cnt + CurrentRow_No) & ":C" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("B" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = Trim(ds.Tables(0).Rows(l).Item("reg_initial")) & " " & Trim(ds.Tables(0).Rows(l).Item("reg_name").ToString & "")

            ws.Range("D" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("D" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("D" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Age"
            ws.Range("E" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = Trim(ds.Tables(0).Rows(l).Item("reg_age").ToString & "") & "yr."

            ws.Range("G" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("G" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("G" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Sex"
            ws.Range("H" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = Trim(ds.Tables(0).Rows(l).Item("reg_sex"))

            lx_sym = ""
            diagnosis = ""
            note = ""
            ' Takes in every consecutive row with this visit's registration number and exam date,
            ' joining their symptoms, diagnoses and remarks with no separator. Only adjacent rows
            ' merge, so the query's row order decides the grouping. The check on l stops at the
            ' last row before Rows(l) would run past the table.
            While ds.Tables(0).Rows(l).Item("reg_no") = Pt_reg_no And ds.Tables(0).Rows(l).Item("reg_examdate") = Insert_Date(f_date)
                lx_sym = lx_sym + ds.Tables(0).Rows(l).Item("sym")
                diagnosis = diagnosis + (ds.Tables(0).Rows(l).Item("Diagnosis") & "")
                note = note + (ds.Tables(0).Rows(l).Item("mark") & "")
                l = l + 1
                If l = ds.Tables(0).Rows.Count Then
                    Exit While
                End If
            End While
            CurrentRow_No = CurrentRow_No + 1

            ' E_sr_no_old is the Examine row and the top of the right-hand box. i is the row below
            ' it, the first checkup row and the anchor for the left column and its borders. On the
            ' first page these are rows 9 and 10.
            E_sr_no_old = CurrentRow_No
            i = CInt(CurrentRow_No + 1)
            ' Fetches the visit's medicines, looking up the type, dose, precaution and quantity
            ' names in code_m through separate aliases. The left joins keep a medicine row even
            ' when a code has no match.
            select_pre_query = "Select rm.pm_days as days,rm.pm_remark as remark,m.medicine_name as name,t.code_name as type,d.code_name as dose,p.code_name as prec,q.code_name as qty "
            select_pre_query = select_pre_query & "from(((((registration_medicine as rm left outer join medicine_m as m on rm.pm_medicine=m.medicine_srno)"
            select_pre_query = select_pre_query & "left outer join code_m as t on rm.pm_type=t.code_srno)"
            select_pre_query = select_pre_query & "left outer join code_m as d on rm.pm_does=d.code_srno)"
            select_pre_query = select_pre_query & "left outer join code_m as p on rm.pm_precaution=p.code_srno)"
            select_pre_query = select_pre_query & "left outer join code_m as q on rm.pm_doseqty=q.code_srno) where rm.pm_regno=" & Pt_reg_no & " and rm.pm_examdate='" & Insert_Date(f_date) & "'"

            ds_p = New DataSet
            ds_p = Getdata(select_pre_query)

            ' Fetches the visit's checkup values with their code names. pg_id picks the section
            ' below: "G" goes under Examine and "T" under Investigation.
            select_other_query = "select gt.pg_value as checkup,gt.pg_id as codeid,c.code_name as name" & _
                                " from registration_gt as gt,code_m as c" & _
                                " where gt.pg_code=c.code_srno and gt.reg_no=" & Pt_reg_no & " and gt.pg_examdate='" & Insert_Date(f_date) & "' "

            ds2 = New DataSet
            ds2 = Getdata(select_other_query)

            ws.Range("A" & (impr_cnt + CurrentRow_No) & ":B" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("C" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("A" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Examine"

            ' The Investigation label sits 20 rows below Examine, at i+19, which is row 29 on the
            ' first page.
            ws.Range("A" & (impr_cnt + CurrentRow_No + 20) & ":B" & (impr_cnt + CurrentRow_No + 20)).MergeCells = True
            ws.Range("A" & (impr_cnt + CurrentRow_No + 20)).Font.Bold = True
            ws.Range("A" & (impr_cnt + CurrentRow_No + 20)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("A" & (impr_cnt + CurrentRow_No + 20)).FormulaR1C1 = "Investigation"

            ' Symptoms go in column C, which the merge above already extends to H, with the row
            ' below merged in as well for wrapped text.
            If lx_sym.Length > 0 Then
                ws.Range("C" & (impr_cnt + CurrentRow_No) & ":c" & (impr_cnt + CurrentRow_No + 1)).MergeCells = True
                ws.Range("C" & (impr_cnt + CurrentRow_No)).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("C" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("C" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Symptoms :  " & lx_sym
            End If

            ' When symptoms were written, the diagnosis moves two rows down so the two texts do
            ' not overlap.
            If diagnosis.Length > 0 Then
                If lx_sym.Length > 0 Then
                    CurrentRow_No = CurrentRow_No + 2
                End If
                ws.Range("C" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True
                ws.Range("C" & (impr_cnt + CurrentRow_No) & ":C" & (impr_cnt + CurrentRow_No + 1)).MergeCells = True
                ws.Range("C" & (impr_cnt + CurrentRow_No)).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("C" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("C" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Diagnosis :  " & diagnosis
            End If

            ' After either text, a thin box is drawn around the row two below it, and that row
            ' becomes the Medicine Discription heading. With neither text, the heading takes the
            ' Examine row itself.
            If lx_sym.Length > 0 Or diagnosis.Length > 0 Then
                ws.Range("C" & (impr_cnt + CurrentRow_No + 2) & ":H" & (impr_cnt + CurrentRow_No + 2)).BorderAround(System.Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                CurrentRow_No = CurrentRow_No + 2
            End If

            ws.Range("C" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True
            ws.Range("C" & (impr_cnt + CurrentRow_No)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("C" & (impr_cnt + CurrentRow_No)).Font.Bold = True
            ws.Range("C" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Medicine Discription"
            j = i
            ' "G" entries fill A:B from row i downward as "name:value", with 19 rows before the
            ' Investigation label.
            For k = 0 To ds2.Tables(0).Rows.Count - 1
                If Trim(ds2.Tables(0).Rows(k).Item("codeid")) = "G" Then
                    ws.Range("A" & (impr_cnt + j) & ":B" & (impr_cnt + j)).MergeCells = True
                    ws.Range("A" & (impr_cnt + j)).FormulaR1C1 = ds2.Tables(0).Rows(k).Item("name") & ":" & ds2.Tables(0).Rows(k).Item("checkup")
                    j = j + 1
                End If
            Next

            ' "T" entries list only their code name, starting at i+20, just under the
            ' Investigation label.
            j = i + 20
            For k = 0 To ds2.Tables(0).Rows.Count - 1
                If Trim(ds2.Tables(0).Rows(k).Item("codeid")) = "T" Then
                    ws.Range("A" & (impr_cnt + j) & ":B" & (impr_cnt + j)).MergeCells = True
                    ws.Range("A" & (impr_cnt + j)).FormulaR1C1 = ds2.Tables(0).Rows(k).Item("name")
                    j = j + 1
                End If
            Next
            ' Medicines start on the row under the heading, one per row.
            j = CInt(CurrentRow_No + 1)

            For k = 0 To ds_p.Tables(0).Rows.Count - 1
                ws.Range("C" & (impr_cnt + j) & ":H" & (impr_cnt + j)).MergeCells = True
                ' Builds the line from the first three letters of the type plus ".", then name,
                ' quantity, remark, dose, days followed by "Day", and precaution. A type "Tablet"
                ' with 5 days gives "Tab.<name> … 5 Day …". Null fields become empty text through
                ' & "".
                ws.Range("C" & (impr_cnt + j)).FormulaR1C1 = Strings.Left(Trim(ds_p.Tables(0).Rows(k).Item("type") & ""), 3) & "." & Trim(ds_p.Tables(0).Rows(k).Item("name") & "") & " " & Trim(ds_p.Tables(0).Rows(k).Item("qty") & "") & " " & Trim(ds_p.Tables(0).Rows(k).Item("remark") & "") & "  " & _
                Trim(ds_p.Tables(0).Rows(k).Item("dose") & "") & "  " & Trim(ds_p.Tables(0).Rows(k).Item("days") & "") & " Day  " & Trim(ds_p.Tables(0).Rows(k).Item("prec") & "")
                j = j + 1
            Next

            CurrentRow_No = j
            ' Leaves one blank row after the last medicine. The Remark heading and its text follow
            ' only when some remark was collected.
            CurrentRow_No = CurrentRow_No + 2

            If note.Length > 0 Then
                ws.Range("C" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True
                ws.Range("C" & (impr_cnt + CurrentRow_No)).Font.Bold = True
                ws.Range("C" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = "Remark"
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("C" & (impr_cnt + CurrentRow_No) & ":H" & (impr_cnt + CurrentRow_No)).MergeCells = True
                ws.Range("C" & (impr_cnt + CurrentRow_No)).FormulaR1C1 = note
            End If


            ' The block's bottom is fixed at row 45 whatever was written, so all four boxes end
            ' there: the whole visit from S_sr_no, the body from the Examine row, the left column
            ' A:B to i+18, and the right column from the Examine row. On the first page these are
            ' A7:H45, A9:H45, A9:B28 and C9:H45.
            CurrentRow_No = 45
            E_sr_no = CurrentRow_No

            ws.Range("A" & (impr_cnt + S_sr_no) & ":H" & (impr_cnt + E_sr_no)).BorderAround(System.Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            ws.Range("A" & (impr_cnt + i - 1) & ":H" & (impr_cnt + E_sr_no)).BorderAround(System.Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            ws.Range("A" & (impr_cnt + i - 1) & ":B" & (impr_cnt + i + 18)).BorderAround(System.Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            ws.Range("C" & (impr_cnt + E_sr_no_old) & ":H" & (impr_cnt + E_sr_no)).BorderAround(System.Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            CurrentRow_No = CurrentRow_No + 6
            ' Each visit takes 46 rows. The break is added above row impr_cnt, the first row of
            ' the next block, so each visit prints on its own page.
            impr_cnt = impr_cnt + 46

            ws.HPageBreaks.Add(ws.Range("A" & impr_cnt))
            CurrentRow_No = 0
            ' Ends once the grouping loop has used up the last row; otherwise the next pass starts
            ' the next visit at row l.
            If l = ds.Tables(0).Rows.Count Then
                Exit While
            End If
        End While
        ' These display and print settings are applied once, after all blocks are written. Wrap
        ' text on A1:Z1000 lets long symptom, diagnosis and medicine lines wrap inside their
        ' merged cells.
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85
        ws.Range("A1:Z1000").WrapText = True
        Page_SetUp()

    End Sub

End Class
