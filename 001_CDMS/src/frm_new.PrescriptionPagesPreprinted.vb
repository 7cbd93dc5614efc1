' Builds a prescription report in Excel with one 41-row page per patient visit.
' Report_All_presciption_preprinted checks the date boxes and queries registrations joined to
' their visit details. It then creates an unused workbook file under C:\Reports and opens it
' through the shared App_Excel, wb and ws fields. For each visit it writes the header, symptoms,
' diagnosis, investigations, medicines and remark at rows offset by ii, boxes them with borders
' and adds a page break. On bad dates or an empty result it sets the shared check_flag and returns
' before touching Excel; Page_SetUp runs last.
Imports System.Reflection

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' An outer loop walks the main result rows by l. An inner loop consumes every consecutive row
    ''' with the same registration number and exam date, so one page is written per visit. The
    ''' medicine and investigation queries run once per page.
    ''' </summary>
    Public Sub Report_All_presciption_preprinted()
        Dim k As Integer
        Dim studentidfound As String
        ' i is the page's header row, j the Examine row, k the row below it, jj the running row
        ' for the lists, and m the row index into the per-visit result sets.
        Dim m, count, i, j, jj As Integer
        Dim cnt As Integer
        ' l is not assigned before the loop, so it starts at Visual Basic's default of 0; ii is
        ' the sheet-row offset of the current page and grows by 41 per visit.
        Dim l, ii As Integer
        Dim temp, temp1, temp2, regno As String
        '-----------e
        Dim rs As DataSet
        '-----------e
        If (Len(txt_rptfrom.Text) < 10) Or (Len(txt_rpto.Text) < 10) Then
            MessageBox.Show("Invalid Date")
            check_flag = True
            Exit Sub
        End If

        Dim sql1, sqlpres, sqlinvestreal As String
        rs = New DataSet
        sql1 = ""
        sqlpres = ""
        sqlinvestreal = ""
        Dim rspres As DataSet = New DataSet
        Dim rsinv As DataSet = New DataSet

        Dim sqlwher As String
        ' The always-true 1=1 lets each optional filter be appended after it.
        sqlwher = " 1=1 "
        rspres.Clear()
        rsinv.Clear()
        rs.Clear()
        ii = 0
        If Trim(txt_ptno.Text) <> "" Then
            ' Val makes the patient number numeric, so it needs no quotes, and non-numeric text
            ' becomes 0.
            sqlwher = sqlwher & " and reg.reg_no=" & Val(Trim(txt_ptno.Text))
        End If
        ' The date range is applied only when both boxes hold exactly ten characters; longer text
        ' passes the check above but leaves the dates unfiltered.
        If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then


            ' Insert_Date converts the typed date to the stored form, and doubling quotes keeps
            ' the literal intact.
            sqlwher = sqlwher & "and reg.reg_examdate >='" & Replace(Insert_Date(txt_rptfrom.Text), "'", "''") & "' and reg.reg_examdate <='" & Replace(Insert_Date(txt_rpto.Text), "'", "''") & "'"
        End If


        ' The left join keeps registrations with no detail row for that exam date; several detail
        ' rows for one visit give several result rows, which the inner loop folds together.
        sql1 = "Select reg.*,regd.symptoms as sym,regd.remark as mark,regd.diagnose as diagnosis from (Registration as reg left outer join registration_d as regd on regd.reg_no = reg.reg_no and regd.examination_date= reg.reg_examdate) where " & sqlwher

        rs = New DataSet

        rs = Getdata(sql1)
        heading = "Prescription"
        If rs.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        ' Tries Details.xls, then Details1.xls, Details2.xls and so on; with Details.xls and
        ' Details1.xls present it settles on Details2.xls.
        tmp_ReportPath = "C:\Reports\Details.xls"
        Dim Filesys2 As New Scripting.FileSystemObject
        count = 0
        Do While Filesys2.FileExists(tmp_ReportPath)
            count = count + 1
            tmp_ReportPath = "C:\Reports\Details" & count & ".xls"
        Loop
        ' Opening for output and closing at once creates an empty file for Excel to open;
        ' FileClose with no argument closes every file opened with FileOpen.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet
        ' CurrentRow_No is the row within the current page; the sheet row is ii plus it.
        CurrentRow_No = 1

        Do While l < rs.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            ' Because + binds tighter than &, the address is column A at row ii + CurrentRow_No.
            ' On the first record this is row 2, a tall spacer above header row 3. Later records
            ' restart CurrentRow_No at 0, so with ii = 41 the spacer is row 42 and the header row
            ' 43.
            ws.Range("A" & ii + CurrentRow_No).RowHeight = 60
            ' The exam date is kept in display form and turned back with Insert_Date for the
            ' grouping test and the per-visit queries.
            studentidfound = Select_Date(rs.Tables(0).Rows(l).Item("reg_examdate"))
            regno = Trim(rs.Tables(0).Rows(l).Item("reg_no"))
            CurrentRow_No = CurrentRow_No + 1
            ' i remembers the header row so the outer border can start there.
            i = CurrentRow_No
            '------------------------------------------------------------------------------------------------------------------------------
            'Print and HeaDING Part !!!...
            '----------------------------------------------------------------------------------------------------------------------------------------------
            ws.Range("A" & ii + CurrentRow_No).RowHeight = 25
            ws.Range("A" & ii + CurrentRow_No).ColumnWidth = 10
            ws.Range("A" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("A" & ii + CurrentRow_No).FormulaR1C1 = "Pt.Reg.No."
            ws.Range("B" & ii + CurrentRow_No & ":c" & ii + CurrentRow_No).MergeCells = True
            ws.Range("B" & ii + CurrentRow_No).ColumnWidth = 20
            ' The leading apostrophe makes Excel store the number as text.
            ws.Range("B" & ii + CurrentRow_No).FormulaR1C1 = "'" & Val(rs.Tables(0).Rows(l).Item("reg_no"))
            ws.Range("D" & ii + CurrentRow_No).ColumnWidth = 10
            ws.Range("D" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("D" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            ws.Range("D" & ii + CurrentRow_No).FormulaR1C1 = "Reg.Date"
            ws.Range("E" & ii + CurrentRow_No & ":F" & ii + CurrentRow_No).MergeCells = True
            ws.Range("F" & ii + CurrentRow_No).ColumnWidth = 20
            ' Text format stops Excel from reinterpreting the date string.
            ws.Range("E" & ii + CurrentRow_No).NumberFormat = "@"
            ws.Range("E" & ii + CurrentRow_No).FormulaR1C1 = Select_Date(rs.Tables(0).Rows(l).Item("reg_date"))

            ws.Range("G" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("G" & ii + CurrentRow_No).ColumnWidth = 10
            ws.Range("G" & ii + CurrentRow_No).FormulaR1C1 = "Exam.Date"
            ws.Range("G" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("H" & ii + CurrentRow_No).ColumnWidth = 10
            ws.Range("H" & ii + CurrentRow_No).NumberFormat = "@"
            ws.Range("H" & ii + CurrentRow_No).FormulaR1C1 = Select_Date(rs.Tables(0).Rows(l).Item("reg_examdate"))
            CurrentRow_No = CurrentRow_No + 1
            ws.Range("A" & ii + CurrentRow_No).RowHeight = 25
            ws.Range("A" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("A" & ii + CurrentRow_No).ColumnWidth = 10
            ws.Range("A" & ii + CurrentRow_No).FormulaR1C1 = "Pt.Name"
            ws.Range("B" & ii + CurrentRow_No & ":C" & ii + CurrentRow_No).MergeCells = True
            ws.Range("B" & ii + CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(l).Item("reg_initial")) & " " & Trim((rs.Tables(0).Rows(l).Item("reg_name").ToString & ""))
            ws.Range("D" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("D" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            ws.Range("D" & ii + CurrentRow_No).FormulaR1C1 = "Age"
            ws.Range("E" & ii + CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(l).Item("reg_age").ToString & "") & "yr."

            ws.Range("G" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("G" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            ws.Range("G" & ii + CurrentRow_No).FormulaR1C1 = "Sex"
            ws.Range("H" & ii + CurrentRow_No).FormulaR1C1 = Trim(rs.Tables(0).Rows(l).Item("reg_sex"))

            temp = ""
            temp1 = ""
            temp2 = ""
            ' Appends symptoms, diagnosis and remark from each consecutive row of this visit,
            ' leaving l on the first row of the next visit. Rows of one visit that are not
            ' adjacent in the result print as separate pages. The exit at the last row stops
            ' Rows(l) from reading past the end.
            While (rs.Tables(0).Rows(l).Item("reg_no") = regno And rs.Tables(0).Rows(l).Item("reg_examdate") = Insert_Date(studentidfound))
                temp = temp + rs.Tables(0).Rows(l).Item("sym")
                temp1 = temp1 + (rs.Tables(0).Rows(l).Item("Diagnosis") & "")
                temp2 = temp2 + (rs.Tables(0).Rows(l).Item("mark") & "")
                l = l + 1
                If l = rs.Tables(0).Rows.Count Then Exit While
            End While

            CurrentRow_No = CurrentRow_No + 1
            ' j is the first body row and holds Examine; k = j + 1 is where the G investigation
            ' list starts.
            j = CurrentRow_No

            k = CurrentRow_No + 1
            sqlpres = "Select rm.pm_days as days,rm.pm_remark as remark,m.medicine_name as name,t.code_name as type,d.code_name as dose,p.code_name as prec,q.code_name as qty "

            sqlpres = sqlpres & "from(((((registration_medicine as rm left outer join medicine_m as m on rm.pm_medicine=m.medicine_srno)"
            sqlpres = sqlpres & "left outer join code_m as t on rm.pm_type=t.code_srno)"
            sqlpres = sqlpres & "left outer join code_m as d on rm.pm_does=d.code_srno)"
            sqlpres = sqlpres & "left outer join code_m as p on rm.pm_precaution=p.code_srno)"
            ' Each code_m join resolves one coded column of registration_medicine to its name. The
            ' left joins keep a medicine line even when a code has no match.
            sqlpres = sqlpres & "left outer join code_m as q on rm.pm_doseqty=q.code_srno) where rm.pm_regno=" & regno & " and rm.pm_examdate='" & Insert_Date(studentidfound) & "'"
            rspres = New DataSet
            rspres = Getdata(sqlpres)


            ' This inner join drops any investigation whose code has no code_m row; codeid
            ' separates G items from T items below.
            sqlinvestreal = "select gt.pg_value as checkup,gt.pg_id as codeid,c.code_name as name from registration_gt as gt,code_m as c where gt.pg_code=c.code_srno and gt.reg_no=" & regno & " and gt.pg_examdate='" & Insert_Date(studentidfound) & "' "
            rsinv = New DataSet
            rsinv = Getdata(sqlinvestreal)
            ws.Range("A" & ii + CurrentRow_No & ":B" & ii + CurrentRow_No).MergeCells = True
            ws.Range("C" & ii + CurrentRow_No & ":H" & ii + CurrentRow_No).MergeCells = True
            ws.Range("A" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("A" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter


            ws.Range("A" & ii + CurrentRow_No).FormulaR1C1 = "Examine"

            ' The Investigation heading sits 20 rows below Examine, which splits column A:B of the
            ' page into two lists.
            ws.Range("A" & ii + CurrentRow_No + 20 & ":B" & ii + CurrentRow_No + 20).MergeCells = True
            ws.Range("A" & ii + CurrentRow_No + 20).Font.Bold = True
            ws.Range("A" & ii + CurrentRow_No + 20).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("A" & ii + CurrentRow_No + 20).FormulaR1C1 = "Investigation"

            If temp.Length > 0 Then
                ws.Range("C" & ii + CurrentRow_No & ":c" & ii + CurrentRow_No + 1).MergeCells = True
                ws.Range("C" & ii + CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("C" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("C" & ii + CurrentRow_No).FormulaR1C1 = "Symptoms :  " & temp

            End If

            If temp1.Length > 0 Then
                ' When symptoms were printed, the diagnosis goes two rows lower.
                If temp.Length > 0 Then
                    CurrentRow_No = CurrentRow_No + 2
                End If
                ws.Range("C" & ii + CurrentRow_No & ":H" & ii + CurrentRow_No).MergeCells = True
                ws.Range("C" & ii + CurrentRow_No & ":C" & ii + CurrentRow_No + 1).MergeCells = True
                ws.Range("C" & ii + CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("C" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("C" & ii + CurrentRow_No).FormulaR1C1 = "Diagnosis :  " & temp1
            End If
            ' After symptoms or diagnosis, the medicine heading moves two rows down and gets its
            ' own border; with neither, it takes row j.
            If temp.Length > 0 Or temp1.Length > 0 Then
                ws.Range("C" & ii + CurrentRow_No + 2 & ":H" & ii + CurrentRow_No + 2 & "").BorderAround(Missing.Value, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, Missing.Value)
                CurrentRow_No = CurrentRow_No + 2
            End If
            ws.Range("C" & ii + CurrentRow_No & ":H" & ii + CurrentRow_No).MergeCells = True
            ws.Range("C" & ii + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("C" & ii + CurrentRow_No).Font.Bold = True
            ws.Range("C" & ii + CurrentRow_No).FormulaR1C1 = "Medicine Discription"

            ' G items are written as name:value from row k down, one row each.
            jj = k
            m = 0
            While (m < rsinv.Tables(0).Rows.Count)
                If Trim(rsinv.Tables(0).Rows(m).Item("codeid")) = "G" Then
                    ws.Range("A" & ii + jj & ":B" & ii + jj).MergeCells = True
                    ws.Range("A" & ii + jj).FormulaR1C1 = rsinv.Tables(0).Rows(m).Item("name") & ":" & rsinv.Tables(0).Rows(m).Item("checkup")
                    jj = jj + 1
                End If
                m = m + 1

            End While
            ' T items are written by name only from k + 20, directly under the Investigation
            ' heading.
            jj = k + 20
            m = 0
            While (m < rsinv.Tables(0).Rows.Count)
                If Trim(rsinv.Tables(0).Rows(m).Item("codeid")) = "T" Then
                    ws.Range("A" & ii + jj & ":B" & ii + jj).MergeCells = True
                    ws.Range("A" & ii + jj).FormulaR1C1 = rsinv.Tables(0).Rows(m).Item("name")
                    jj = jj + 1
                End If
                m = m + 1

            End While

            ' Each medicine gets its own merged C:H row under the heading, for example type Tablet
            ' and name X give "Tab.X" followed by quantity, remark, dose, days with " Day " and
            ' precaution. The & "" on each field lets a null column add an empty string.
            jj = CurrentRow_No + 1
            m = 0
            While (m < rspres.Tables(0).Rows.Count)
                ws.Range("C" & ii + jj & ":H" & ii + jj).MergeCells = True
                Dim rng As Excel.Range = ws.Range("C" & ii + jj)
                rng.FormulaR1C1 = Microsoft.VisualBasic.Left$(Trim(rspres.Tables(0).Rows(m).Item("type") & ""), 3) & "." & Trim(rspres.Tables(0).Rows(m).Item("name") & "") & _
                " " & Trim(rspres.Tables(0).Rows(m).Item("qty") & "") & " " & Trim(rspres.Tables(0).Rows(m).Item("remark") & "") & "  " & Trim(rspres.Tables(0).Rows(m).Item("dose") & "") & _
                "  " & Trim(rspres.Tables(0).Rows(m).Item("days") & "") & " Day  " & Trim(rspres.Tables(0).Rows(m).Item("prec") & "")
                jj = jj + 1
                m = m + 1
            End While


            CurrentRow_No = jj
            ' This leaves row jj blank between the last medicine and the remark.
            CurrentRow_No = CurrentRow_No + 2
            If temp2.Length > 0 Then
                ws.Range("C" & ii + CurrentRow_No & ":H" & ii + CurrentRow_No).MergeCells = True
                ws.Range("C" & ii + CurrentRow_No).Font.Bold = True
                ws.Range("C" & ii + CurrentRow_No).FormulaR1C1 = "Remark"
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("C" & ii + CurrentRow_No & ":H" & ii + CurrentRow_No).MergeCells = True

                ws.Range("C" & ii + CurrentRow_No).FormulaR1C1 = temp2
            End If

            ' Each page is boxed down to row 40 of its block, whatever was written. For the first
            ' record i = 3, j = 5 and k = 6, giving boxes A3:H40, A5:H40, A5:B24 and C5:H40.
            CurrentRow_No = 40
            cnt = CurrentRow_No
            ws.Range("A" & ii + i & ":H" & ii + cnt).BorderAround(Missing.Value, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, Missing.Value)
            ws.Range("A" & ii + k - 1 & ":H" & ii + cnt).BorderAround(Missing.Value, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, Missing.Value)
            ws.Range("A" & ii + k - 1 & ":B" & ii + k + 18).BorderAround(Missing.Value, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, Missing.Value)
            ws.Range("C" & ii + j & ":H" & ii + cnt & "").BorderAround(Missing.Value, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, Missing.Value)
            CurrentRow_No = CurrentRow_No + 6
            ' Each visit takes 41 rows; the break at A(ii) puts the next block on a new printed
            ' page.
            ii = ii + 41
            ws.HPageBreaks.Add(ws.Range("A" & ii))
            ' Reset so the next record counts rows from the new ii.
            CurrentRow_No = 0
            If l = rs.Tables(0).Rows.Count Then Exit Do
        Loop


        ' Display and print settings are applied once, after all pages; text wrapping covers only
        ' A1:Z1000.
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85
        ws.Range("A1:Z1000").WrapText = True
        Page_SetUp()

    End Sub
End Class
