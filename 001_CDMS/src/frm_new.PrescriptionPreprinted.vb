' Builds a printable prescription sheet in Excel for the visit serial typed into txt_srno. It
' loads the joined patient, visit, visit-detail and login rows, creates an empty workbook file
' under a name not yet taken, and writes one 41-row page per visit. Each page has a patient
' header, then examination findings and investigations in columns A–B, and symptoms, diagnosis,
' medicines and remark in C–H, boxed by borders and ended by a page break. Two more queries per
' page fetch medicines and coded check-up values keyed by the visit serial. It depends on
' form-level state: App_Excel must already hold an Excel instance, and wb, ws, tmp_ReportPath,
' CurrentRow_No, heading and check_flag are shared fields written here.
Imports System.Data.SqlClient

Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

#Region "REPORT PRESCRIPTION PREPRINTED"
    Public Sub Report_fill_presciption_preprinted()
        ' i is never assigned before the loop, so it starts at 0 and only the inner grouping loop
        ' advances it. SrNo is the sheet-row offset of the current page and grows by 41 per page.
        Dim i, j, k, CurrentRow_No1, CurrentRow_No2, ExamRow_No, SrNo, FileNo As Integer

        Dim exdate As String
        Dim tmp_regno, tmp_check As String
        Dim dsMedicine As New DataSet
        Dim dsCodem_0 As New DataSet
        Dim dsreporttemp As New DataSet
        dsMedicine.Clear()
        dsCodem_0.Clear()
        dsreporttemp.Clear()
        Dim fs As Scripting.FileSystemObject

        SrNo = 0
        Dim str_select As String

        ' Every returned row has registration_d.dsrno equal to the typed serial, so all rows
        ' belong to one visit and fold into a single page below. Val turns non-numeric text into
        ' 0.
        str_select = "select registration.*,regd1.*,registration_d.*,login.* from registration,registration_d,regd1,login where regd1.regd_srno=registration_d.dsrno and registration_d.check_by=login.login_srno and registration_d.reg_no=registration.reg_no and registration_d.dsrno=" & Val(txt_srno.Text) & " order by registration_d.check_by, registration_d.examination_date,registration_d.reg_no "

        dsreporttemp = New DataSet
        dsreporttemp = Getdata(str_select)
        heading = "Prescription"

        ' On an empty result no file is created and check_flag is set to True before returning.
        If dsreporttemp.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If

        tmp_ReportPath = "C:\Reports\Details.xls"
        fs = New Scripting.FileSystemObjectClass

        FileNo = 0
        ' Probes Details.xls, then Details1.xls, Details2.xls and so on, so an earlier report is
        ' never overwritten.
        While fs.FileExists(tmp_ReportPath)
            FileNo = FileNo + 1
            tmp_ReportPath = "C:\Reports\Details" & FileNo & ".xls"
        End While

        ' Opening for output and closing at once leaves an empty file at the chosen path, which
        ' Excel then opens as the workbook.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()

        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet

        ' The first page starts from 1 and later pages from 0. With SrNo at 0 and then 41, 82, …,
        ' the spacer row lands on the second row of every page: row 2, then row 42.
        CurrentRow_No = 1

        While i < dsreporttemp.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            ' Leaves a 60-point blank row at the top of each page, above the registration header.
            ws.Range("A" & SrNo + CurrentRow_No).RowHeight = 60
            exdate = Select_Date(dsreporttemp.Tables(0).Rows(i).Item("reg_examdate"))
            ' Reg_no is read with its table name because both registration and registration_d
            ' supply that column.
            tmp_regno = Trim(dsreporttemp.Tables(0).Rows(i).Item("registration.reg_no"))
            tmp_check = Trim(dsreporttemp.Tables(0).Rows(i).Item("dsrno"))
            CurrentRow_No = CurrentRow_No + 1
            ' CurrentRow_No1 marks the header row, where the outer border box starts.
            CurrentRow_No1 = CurrentRow_No
            ws.Range("A" & SrNo + CurrentRow_No).RowHeight = 25
            ws.Range("A" & SrNo + CurrentRow_No).ColumnWidth = 10
            ws.Range("A" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("A" & SrNo + CurrentRow_No).FormulaR1C1 = "Pt.Reg.No."
            ws.Range("B" & SrNo + CurrentRow_No & ":c" & SrNo + CurrentRow_No).MergeCells = True
            ws.Range("B" & SrNo + CurrentRow_No).ColumnWidth = 20
            ' The leading apostrophe makes Excel keep the value as text rather than a number.
            ws.Range("B" & SrNo + CurrentRow_No).FormulaR1C1 = "'" & Val(dsreporttemp.Tables(0).Rows(i).Item("registration.reg_no"))

            ws.Range("D" & SrNo + CurrentRow_No).ColumnWidth = 10
            ws.Range("D" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("D" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("D" & SrNo + CurrentRow_No).FormulaR1C1 = "Reg.Date"

            ws.Range("E" & SrNo + CurrentRow_No & ":F" & SrNo + CurrentRow_No).MergeCells = True
            ws.Range("F" & SrNo + CurrentRow_No).ColumnWidth = 20
            ' The text format is set before writing so Excel keeps the formatted date string as
            ' typed and does not convert it.
            ws.Range("E" & SrNo + CurrentRow_No).NumberFormat = "@"
            ws.Range("E" & SrNo + CurrentRow_No).FormulaR1C1 = Select_Date(dsreporttemp.Tables(0).Rows(i).Item("reg_date"))

            ws.Range("G" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("G" & SrNo + CurrentRow_No).ColumnWidth = 10
            ws.Range("G" & SrNo + CurrentRow_No).FormulaR1C1 = "Exam.Date"
            ws.Range("G" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            ws.Range("H" & SrNo + CurrentRow_No).ColumnWidth = 10
            ws.Range("H" & SrNo + CurrentRow_No).NumberFormat = "@"
            ws.Range("H" & SrNo + CurrentRow_No).FormulaR1C1 = Select_Date(dsreporttemp.Tables(0).Rows(i).Item("reg_examdate"))

            CurrentRow_No = CurrentRow_No + 1

            ws.Range("A" & SrNo + CurrentRow_No).RowHeight = 25
            ws.Range("A" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("A" & SrNo + CurrentRow_No).ColumnWidth = 10
            ws.Range("A" & SrNo + CurrentRow_No).FormulaR1C1 = "Pt.Name"
            ws.Range("B" & SrNo + CurrentRow_No & ":C" & SrNo + CurrentRow_No).MergeCells = True
            ws.Range("B" & SrNo + CurrentRow_No).FormulaR1C1 = Trim(dsreporttemp.Tables(0).Rows(i).Item("reg_initial")) & " " & Trim(dsreporttemp.Tables(0).Rows(i).Item("reg_name").ToString & "")

            ws.Range("D" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("D" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("D" & SrNo + CurrentRow_No).FormulaR1C1 = "Age"
            ws.Range("E" & SrNo + CurrentRow_No).FormulaR1C1 = Trim(dsreporttemp.Tables(0).Rows(i).Item("reg_age").ToString & "") & "yr."

            ws.Range("G" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("G" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            ws.Range("G" & SrNo + CurrentRow_No).FormulaR1C1 = "Sex"
            ws.Range("H" & SrNo + CurrentRow_No).FormulaR1C1 = Trim(dsreporttemp.Tables(0).Rows(i).Item("reg_sex"))

            Dim tmp_cm_0 As String
            Dim tmp_cm_1 As String
            Dim tmp_cm_2 As String
            tmp_cm_0 = ""
            tmp_cm_1 = ""
            tmp_cm_2 = ""

            ' Concatenates symptoms, diagnosis and remark from every consecutive row with the same
            ' dsrno. It stops at the end of the table, so i is left on the first row of the next
            ' visit or on Count.
            While dsreporttemp.Tables(0).Rows(i).Item("dsrno") = tmp_check
                tmp_cm_0 = tmp_cm_0 + dsreporttemp.Tables(0).Rows(i).Item("regd1.symptoms")
                tmp_cm_1 = tmp_cm_1 + (dsreporttemp.Tables(0).Rows(i).Item("regd1.Diagnose") & "")
                tmp_cm_2 = tmp_cm_2 + (dsreporttemp.Tables(0).Rows(i).Item("regd1.remark") & "")

                i = i + 1
                If i = dsreporttemp.Tables(0).Rows.Count Then Exit While
            End While

            CurrentRow_No = CurrentRow_No + 1

            ' CurrentRow_No2 is the "Examine" row and ExamRow_No the row below it. For the first
            ' page these are rows 5 and 6.
            CurrentRow_No2 = CurrentRow_No
            ExamRow_No = CurrentRow_No + 1
            Dim qrymed As String
            ' The left outer joins keep each medicine line even when a lookup code has no match.
            ' The missing names come back as null, which is why each field is later joined with
            ' "".
            qrymed = "Select rm.pm_days as days,rm.pm_remark as remark,m.medicine_name as name,t.code_name as type,d.code_name as dose,p.code_name as prec,q.code_name as qty "
            qrymed = qrymed & "from(((((registration_medicine as rm left outer join medicine_m as m on rm.pm_medicine=m.medicine_srno)"
            qrymed = qrymed & "left outer join code_m as t on rm.pm_type=t.code_srno)"
            qrymed = qrymed & "left outer join code_m as d on rm.pm_does=d.code_srno)"
            qrymed = qrymed & "left outer join code_m as p on rm.pm_precaution=p.code_srno)"
            qrymed = qrymed & "left outer join code_m as q on rm.pm_doseqty=q.code_srno) where rm.pm_checkby=" & Val(tmp_check) & " "
            dsMedicine = New DataSet
            dsMedicine = Getdata(qrymed)

            Dim str_codemaster As String
            ' Pg_id separates the coded values: "G" rows are examination findings and "T" rows are
            ' investigations.
            str_codemaster = "select gt.pg_value as checkup,gt.pg_id as codeid,c.code_name as name from registration_gt as gt,code_m as c where gt.pg_code=c.code_srno and gt.pg_checkby=" & Val(tmp_check) & " "
            dsCodem_0 = New DataSet
            dsCodem_0 = Getdata(str_codemaster)

            ws.Range("A" & SrNo + CurrentRow_No & ":B" & SrNo + CurrentRow_No).MergeCells = True
            ws.Range("C" & SrNo + CurrentRow_No & ":H" & SrNo + CurrentRow_No).MergeCells = True
            ws.Range("A" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("A" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("A" & SrNo + CurrentRow_No).FormulaR1C1 = "Examine"

            ' The Investigation heading sits a fixed 20 rows below Examine, so on the first page
            ' it is at row 25, whatever the content.
            ws.Range("A" & SrNo + CurrentRow_No + 20 & ":B" & SrNo + CurrentRow_No + 20).MergeCells = True
            ws.Range("A" & SrNo + CurrentRow_No + 20).Font.Bold = True
            ws.Range("A" & SrNo + CurrentRow_No + 20).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("A" & SrNo + CurrentRow_No + 20).FormulaR1C1 = "Investigation"

            If tmp_cm_0.Length > 0 Then
                ws.Range("C" & SrNo + CurrentRow_No & ":c" & SrNo + CurrentRow_No + 1).MergeCells = True
                ws.Range("C" & SrNo + CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("C" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("C" & SrNo + CurrentRow_No).FormulaR1C1 = "Symptoms :  " & tmp_cm_0
            End If
            If tmp_cm_1.Length > 0 Then
                If tmp_cm_0.Length > 0 Then
                    ' Diagnosis moves two rows down only when symptoms took rows 5–6. Then
                    ' diagnosis starts at row 7.
                    CurrentRow_No = CurrentRow_No + 2
                End If
                ws.Range("C" & SrNo + CurrentRow_No & ":H" & SrNo + CurrentRow_No).MergeCells = True

                ws.Range("C" & SrNo + CurrentRow_No & ":C" & SrNo + CurrentRow_No + 1).MergeCells = True
                ws.Range("C" & SrNo + CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("C" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("C" & SrNo + CurrentRow_No).FormulaR1C1 = "Diagnosis :  " & tmp_cm_1

            End If
            ' Draws a thin border line two rows below the last text block and moves the cursor
            ' there. With both texts present, the medicine heading ends up on row 9. With only one
            ' it is on row 7, and with neither it shares row 5 with Examine.
            If tmp_cm_0.Length > 0 Or tmp_cm_1.Length > 0 Then
                With ws.Range("C" & SrNo + CurrentRow_No + 2 & ":H" & SrNo + CurrentRow_No + 2)
                    .BorderAround(,
              Excel.XlBorderWeight.xlThin,
              Excel.XlColorIndex.xlColorIndexAutomatic)
                End With

                CurrentRow_No = CurrentRow_No + 2
            End If

            ws.Range("C" & SrNo + CurrentRow_No & ":H" & SrNo + CurrentRow_No).MergeCells = True
            ws.Range("C" & SrNo + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            ws.Range("C" & SrNo + CurrentRow_No).Font.Bold = True
            ws.Range("C" & SrNo + CurrentRow_No).FormulaR1C1 = "Medicine Discription"

            j = ExamRow_No
            ' Findings fill column A from ExamRow_No down, one row each, as "name:value".
            For k = 0 To dsCodem_0.Tables(0).Rows.Count - 1
                If Trim(dsCodem_0.Tables(0).Rows(k).Item("codeid")) = "G" Then
                    ws.Range("A" & SrNo + j & ":B" & SrNo + j).MergeCells = True
                    ws.Range("A" & SrNo + j).FormulaR1C1 = dsCodem_0.Tables(0).Rows(k).Item("name") & ":" & dsCodem_0.Tables(0).Rows(k).Item("checkup")
                    j = j + 1
                End If
            Next

            ' Investigations start directly under their heading, at ExamRow_No + 20 (row 26 on the
            ' first page), and show only the code name.
            j = ExamRow_No + 20
            For k = 0 To dsCodem_0.Tables(0).Rows.Count - 1
                If Trim(dsCodem_0.Tables(0).Rows(k).Item("codeid")) = "T" Then
                    ws.Range("A" & SrNo + j & ":B" & SrNo + j).MergeCells = True
                    ws.Range("A" & SrNo + j).FormulaR1C1 = dsCodem_0.Tables(0).Rows(k).Item("name")
                    j = j + 1
                End If
            Next

            ' Medicine lines start on the row after the "Medicine Discription" heading, one row
            ' per line. Only the first three letters of the type are kept, so "Syrup" prints as
            ' "Syr.", followed by name, quantity, remark, dose, days and precaution.
            j = CurrentRow_No + 1
            For k = 0 To dsMedicine.Tables(0).Rows.Count - 1
                ws.Range("C" & SrNo + j & ":H" & SrNo + j).MergeCells = True
                With ws.Range("C" & SrNo + j)
                    .FormulaR1C1 = Strings.Left(Trim(dsMedicine.Tables(0).Rows(k).Item("type") & ""), 3) & "." & Trim(dsMedicine.Tables(0).Rows(k).Item("name") & "") & " " & Trim(dsMedicine.Tables(0).Rows(k).Item("qty") & "") & " " & Trim(dsMedicine.Tables(0).Rows(k).Item("remark") & "") & "  " & Trim(dsMedicine.Tables(0).Rows(k).Item("dose") & "") & "  " & Trim(dsMedicine.Tables(0).Rows(k).Item("days") & "") & " Day  " & Trim(dsMedicine.Tables(0).Rows(k).Item("prec") & "")
                End With

                j = j + 1
            Next

            ' The extra 2 leaves one blank row between the last medicine line and the Remark
            ' heading.
            CurrentRow_No = j
            CurrentRow_No = CurrentRow_No + 2


            If tmp_cm_2.Length > 0 Then
                ws.Range("C" & SrNo + CurrentRow_No & ":H" & SrNo + CurrentRow_No).MergeCells = True

                ws.Range("C" & SrNo + CurrentRow_No).Font.Bold = True
                ws.Range("C" & SrNo + CurrentRow_No).FormulaR1C1 = "Remark"

                CurrentRow_No = CurrentRow_No + 1
                ws.Range("C" & SrNo + CurrentRow_No & ":H" & SrNo + CurrentRow_No).MergeCells = True
                ws.Range("C" & SrNo + CurrentRow_No).FormulaR1C1 = tmp_cm_2
            End If

            ' Every page's borders end at row 40 of the page, just before the next page break,
            ' however much was written above.
            CurrentRow_No = 40
            j = CurrentRow_No

            ' The outer box runs from the header row to row 40. The next box starts at the Examine
            ' row, and the third frames the 19 rows of findings down to ExamRow_No + 18 (rows 5–24
            ' on the first page). The last frames the C–H column from the Examine row to row 40.
            With ws.Range("A" & SrNo + CurrentRow_No1 & ":H" & SrNo + j)
                .BorderAround(,
              Excel.XlBorderWeight.xlThin,
              Excel.XlColorIndex.xlColorIndexAutomatic)
            End With

            With ws.Range("A" & SrNo + ExamRow_No - 1 & ":H" & SrNo + j)
                .BorderAround(,
                Excel.XlBorderWeight.xlThin,
                Excel.XlColorIndex.xlColorIndexAutomatic)
            End With

            With ws.Range("A" & SrNo + ExamRow_No - 1 & ":B" & SrNo + ExamRow_No + 18)
                .BorderAround(,
              Excel.XlBorderWeight.xlThin,
              Excel.XlColorIndex.xlColorIndexAutomatic)
            End With
            With ws.Range("C" & SrNo + CurrentRow_No2 & ":H" & SrNo + j)
                .BorderAround(,
              Excel.XlBorderWeight.xlThin,
              Excel.XlColorIndex.xlColorIndexAutomatic)
            End With
            CurrentRow_No = CurrentRow_No + 6
            ' Advances the offset by one page of 41 rows and adds a break above row SrNo, so the
            ' next page starts on a fresh printed sheet.
            SrNo = SrNo + 41
            ws.HPageBreaks.Add(ws.Range("A" & SrNo))
            CurrentRow_No = 0


            ' Needed because the inner loop can leave i equal to Count, with no rows left for
            ' another page.
            If i = dsreporttemp.Tables(0).Rows.Count Then Exit While
        End While

        ' These view and print settings apply once, after all pages are written, and Page_SetUp is
        ' called last on the finished sheet.
        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85


        ' Wrapping is applied to a fixed A1:Z1000 area, so pages beyond row 1000 (page 25 onward)
        ' are not wrapped.
        ws.Range("A1:Z1000").WrapText = True

        Page_SetUp()
    End Sub

#End Region

End Class
