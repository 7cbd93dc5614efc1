' Builds a printable prescription sheet in Excel for the checkup whose serial number is typed in
' txt_srno. It reads the joined registration, registration_d, regd1 and login rows, creates an
' empty, uniquely named .xls file, opens it through the shared App_Excel instance and fills one
' 46-row block per group of rows sharing a dsrno. Each block holds the practice header, the
' patient line, symptoms and diagnosis, examination and investigation entries from
' registration_gt, medicine lines from registration_medicine, and remarks. The workbook, sheet,
' current row, report path and check_flag are form-level fields shared with Page_SetUp and the
' rest of the form.
Imports VB = Microsoft.VisualBasic
Imports System.Object
Imports Scripting
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On an empty query result it only shows a message and sets check_flag. Otherwise it leaves
    ''' the filled workbook open in App_Excel and returns, without saving or closing it.
    ''' </summary>
    Sub REport_fill_presciption()
        Dim ds, ds_pre As New DataSet
        Dim ds_gt As New DataSet
        Dim fs As FileSystemObject
        Dim srow, erow, k, l, h As Integer
        Dim preheading, q4, rema As String
        Dim str_where, qu1, medi, mod1, d_srno, qu_pre As String
        Dim CurrentRow_No_r1, i, p_row As Integer
        Dim gt As String
        str_where = " 1=1 "
        ds_pre.Clear()
        ds_gt.Clear()
        ds.Clear()
        '#######
        h = 0
        ' The join yields one row per regd1 entry of the checkup, so several rows can share one
        ' dsrno. Val turns non-numeric text in txt_srno into 0.
        qu1 = "select registration.*,regd1.*,registration_d.*,login.* "
        qu1 += "from registration,registration_d,regd1,login where regd1.regd_srno=registration_d.dsrno and registration_d.check_by=login.login_srno"
        qu1 += " and registration_d.reg_no=registration.reg_no and registration_d.dsrno=" & Val(txt_srno.Text) & " "
        qu1 += " order by registration_d.check_by, registration_d.examination_date,registration_d.reg_no "
        ds = New DataSet
        ds = Getdata(qu1)
        heading = "Prescription"
        ' With no rows, nothing is written to Excel and no file is created.
        If ds.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
        Else
            '**********  CODE TO DISPLAY HEADER IN EXCEL SHEET *********
            '************************************************************
            tmp_ReportPath = "C:\Reports\Details.xls"
            fs = New FileSystemObject
            Dim i1 As Integer = 0
            While fs.FileExists(tmp_ReportPath) = True
                i1 = i1 + 1
                tmp_ReportPath = "C:\Reports\Details" & i1 & ".xls"
            End While
            '---------------------
            FileOpen(12, tmp_ReportPath, OpenMode.Output)
            FileClose()
            '####### OPEN EXCEL APPLICATION ########
            wb = App_Excel.Workbooks.Open(tmp_ReportPath)
            wb.Worksheets(1).Activate()
            ws = wb.ActiveSheet
            ' CurrentRow_No starts at 1, and the loop increments it before writing, so the header
            ' starts on row 2 of each block.
            CurrentRow_No = 1
            '******* FOR LOOP FOR FROM TABLE TO TAKE LOGIN ******
            While l < ds.Tables(0).Rows.Count
                CurrentRow_No = CurrentRow_No + 1

                '################### Doctor Information ######################

                ws.Range("A" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("B" & h + CurrentRow_No).ColumnWidth = 20
                ws.Range("D" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("F" & h + CurrentRow_No).ColumnWidth = 20
                ws.Range("G" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("H" & h + CurrentRow_No).ColumnWidth = 10


                ' Four header rows follow. Practice details go in the merged A:C cells on the
                ' left, and doctor details go right-aligned in the merged F:H cells.
                ws.Range("A" & h + CurrentRow_No & ":C" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True
                ws.Range("F" & h + CurrentRow_No).Font.Bold = True

                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = doc_company
                ws.Range("F" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("F" & h + CurrentRow_No).FormulaR1C1 = doc_regno

                CurrentRow_No = CurrentRow_No + 1
                ws.Range("A" & h + CurrentRow_No & ":C" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True

                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = doc_add1
                ws.Range("F" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                ws.Range("F" & h + CurrentRow_No).FormulaR1C1 = doc_name
                CurrentRow_No = CurrentRow_No + 1

                ws.Range("A" & h + CurrentRow_No & ":C" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True

                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = doc_add2 & "  " & doc_add3

                ws.Range("F" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("F" & h + CurrentRow_No).FormulaR1C1 = doc_qual
                CurrentRow_No = CurrentRow_No + 1

                ws.Range("A" & h + CurrentRow_No & ":C" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True

                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = doc_phno
                ws.Range("F" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("F" & h + CurrentRow_No).FormulaR1C1 = doc_mob1


                ' mod1 keeps the formatted exam date for the registration_gt query below, where
                ' Insert_Date converts it back for the SQL text. d_srno is the grouping key for
                ' the inner loop and both sub-queries.
                mod1 = Select_Date(ds.Tables(0).Rows(l).Item("reg_examdate"))
                medi = VB.Trim(ds.Tables(0).Rows(l).Item("registration.reg_no"))
                d_srno = VB.Trim(ds.Tables(0).Rows(l).Item("dsrno"))

                ' One blank row is left after the header. srow marks the top of the bordered area
                ' drawn at the end of the block.
                CurrentRow_No = CurrentRow_No + 2
                srow = CurrentRow_No
                '################### Header Information ######################
                ws.Range("A" & h + CurrentRow_No).RowHeight = 25

                '################ First Type for Heading Area ############
                ws.Range("A" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = "Pt.Reg.No."

                ws.Range("B" & h + CurrentRow_No & ":c" & h + CurrentRow_No).MergeCells = True
                ws.Range("B" & h + CurrentRow_No).ColumnWidth = 20
                ' The trimmed number is written as it is stored. The apostrophe makes Excel keep the
                ' value as text.
                ws.Range("B" & h + CurrentRow_No).FormulaR1C1 = "'" & medi

                ws.Range("D" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("D" & h + CurrentRow_No).Font.Bold = True
                ws.Range("D" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("D" & h + CurrentRow_No).FormulaR1C1 = "Reg.Date"

                ws.Range("E" & h + CurrentRow_No & ":F" & h + CurrentRow_No).MergeCells = True
                ws.Range("F" & h + CurrentRow_No).ColumnWidth = 20
                ' The "@" text format stops Excel from reinterpreting the formatted date string as
                ' a date value.
                ws.Range("E" & h + CurrentRow_No).NumberFormat = "@"
                ws.Range("E" & h + CurrentRow_No).FormulaR1C1 = Select_Date(ds.Tables(0).Rows(l).Item("reg_date"))

                ws.Range("G" & h + CurrentRow_No).Font.Bold = True
                ws.Range("G" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("G" & h + CurrentRow_No).FormulaR1C1 = "Exam.Date"
                ws.Range("G" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("H" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("H" & h + CurrentRow_No).NumberFormat = "@"
                ws.Range("H" & h + CurrentRow_No).FormulaR1C1 = Select_Date(ds.Tables(0).Rows(l).Item("reg_examdate"))
                CurrentRow_No = CurrentRow_No + 1
                ws.Range("A" & h + CurrentRow_No).RowHeight = 25
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No).ColumnWidth = 10
                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = "Pt.Name"
                ws.Range("B" & h + CurrentRow_No & ":C" & h + CurrentRow_No).MergeCells = True
                ws.Range("B" & h + CurrentRow_No).FormulaR1C1 = VB.Trim(ds.Tables(0).Rows(l).Item("reg_initial")) & " " & VB.Trim(ds.Tables(0).Rows(l).Item("reg_name").ToString & "")

                'Sex and Age Printing in Excel
                ws.Range("D" & h + CurrentRow_No).Font.Bold = True
                ws.Range("D" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("D" & h + CurrentRow_No).FormulaR1C1 = "Age"
                ' The age is followed directly by "yr.", so a stored 34 prints as "34yr.".
                ws.Range("E" & h + CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(l).Item("reg_age").ToString & "") & "yr."
                ws.Range("G" & h + CurrentRow_No).Font.Bold = True
                ws.Range("G" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ws.Range("G" & h + CurrentRow_No).FormulaR1C1 = "Sex"
                ws.Range("H" & h + CurrentRow_No).FormulaR1C1 = VB.Trim(ds.Tables(0).Rows(l).Item("reg_sex"))

                preheading = ""
                q4 = ""
                rema = ""

                ' This loop appends the symptoms, diagnosis and remark of each row with this
                ' dsrno, with no separator, and advances l. Because the main query selects a
                ' single dsrno, it takes all the rows. The exit check stops l from indexing past
                ' the last row.
                While (ds.Tables(0).Rows(l).Item("dsrno") = d_srno)
                    preheading = preheading + ds.Tables(0).Rows(l).Item("regd1.symptoms")
                    q4 = (q4 + (ds.Tables(0).Rows(l).Item("regd1.Diagnose") & ""))
                    rema = (rema + (ds.Tables(0).Rows(l).Item("regd1.remark") & ""))
                    l = l + 1
                    If l = ds.Tables(0).Rows.Count Then Exit While
                End While
                '####################################

                CurrentRow_No = CurrentRow_No + 1
                ' CurrentRow_No_r1 marks the top of the right-hand C:H box. i is the first row of
                ' the left-hand Examine list, one row below its heading.
                CurrentRow_No_r1 = CurrentRow_No
                i = CurrentRow_No + 1

                ' Loop For Presriptions
                qu_pre = "Select rm.pm_days as days,rm.pm_remark as remark,m.medicine_name as name,t.code_name as type,d.code_name as dose,p.code_name as prec,q.code_name as qty "
                qu_pre = qu_pre & "from(((((" & "registration_medicine" & " as rm left outer join medicine_m as m on rm.pm_medicine=m.medicine_srno)"
                qu_pre = qu_pre & "left outer join code_m as t on rm.pm_type=t.code_srno)"
                qu_pre = qu_pre & "left outer join code_m as d on rm.pm_does=d.code_srno)"
                qu_pre = qu_pre & "left outer join code_m as p on rm.pm_precaution=p.code_srno)"
                qu_pre = qu_pre & "left outer join code_m as q on rm.pm_doseqty=q.code_srno) where pm_checkby=" & d_srno & ""
                ds_pre = New DataSet
                ds_pre = Getdata(qu_pre)
                ' The query reads the examination values recorded for this checkup on its exam
                ' date. pg_id decides where each value goes: "G" values go to the Examine list and
                ' "T" values to the Investigation list.
                gt = "select gt.pg_value as checkup,gt.pg_id as codeid,c.code_name as name "
                gt = gt + "from registration_gt as gt,code_m as c where gt.pg_code=c.code_srno and gt.pg_checkby=" & d_srno & " and gt.pg_examdate='"
                gt = gt & Insert_Date(mod1) & "' "
                ds_gt = New DataSet
                ds_gt = Getdata(gt)

                ws.Range("A" & h + CurrentRow_No & ":B" & h + CurrentRow_No).MergeCells = True
                ws.Range("C" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                ws.Range("A" & h + CurrentRow_No).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                ws.Range("A" & h + CurrentRow_No).FormulaR1C1 = "Examine"
                ' The Investigation heading sits 20 rows below Examine, at row i + 19. That leaves
                ' rows i to i + 18 for the Examine entries.
                ws.Range("A" & h + CurrentRow_No + 20 & ":B" & h + CurrentRow_No + 20).MergeCells = True
                ws.Range("A" & h + CurrentRow_No + 20).Font.Bold = True
                ws.Range("A" & h + CurrentRow_No + 20).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                ws.Range("A" & h + CurrentRow_No + 20).FormulaR1C1 = "Investigation"

                ' Symptoms start on the first row of the right-hand box, merged with the row
                ' below, and are top-left aligned so longer text wraps downward.
                If preheading.Length > 0 Then
                    ws.Range("C" & h + CurrentRow_No & ":c" & h + CurrentRow_No + 1).MergeCells = True
                    ws.Range("C" & h + CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("C" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("C" & h + CurrentRow_No).FormulaR1C1 = "Symptoms :  " & preheading
                End If
                If q4.Length > 0 Then
                    ' Diagnosis moves two rows down when symptoms were written. Otherwise it takes
                    ' the symptoms' place.
                    If preheading.Length > 0 Then CurrentRow_No = CurrentRow_No + 2
                    ws.Range("C" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                    ws.Range("C" & h + CurrentRow_No & ":C" & h + CurrentRow_No + 1).MergeCells = True
                    ws.Range("C" & h + CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("C" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("C" & h + CurrentRow_No).FormulaR1C1 = "Diagnosis :  " & q4
                End If
                '******************************************************************************************************************************

                If preheading.Length > 0 Or q4.Length > 0 Then
                    ws.Range("C" & h + CurrentRow_No + 2 & ":H" & h + CurrentRow_No + 2).BorderAround( , Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    CurrentRow_No = CurrentRow_No + 2
                End If

                ws.Range("C" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                ws.Range("C" & h + CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                ws.Range("C" & h + CurrentRow_No).Font.Bold = True
                ws.Range("C" & h + CurrentRow_No).FormulaR1C1 = "Medicine Discription"

                p_row = i
                k = 0
                While k < ds_gt.Tables(0).Rows.Count
                    ' The p_row < i + 19 test caps the Examine list at 19 entries, so it never
                    ' reaches the Investigation heading. Each entry prints as name:value.
                    If Trim(ds_gt.Tables(0).Rows(k).Item("codeid")) = "G" And p_row < i + 19 Then
                        ws.Range("A" & h + p_row & ":B" & h + p_row).MergeCells = True
                        ws.Range("A" & h + p_row).FormulaR1C1 = ds_gt.Tables(0).Rows(k).Item("name") & ":" & ds_gt.Tables(0).Rows(k).Item("checkup")
                        p_row = p_row + 1
                    End If
                    k = k + 1
                End While
                p_row = i + 20
                k = 0
                While k < ds_gt.Tables(0).Rows.Count
                    ' Investigation entries start at i + 20, just below their heading, and print
                    ' the test name only.
                    If Trim(ds_gt.Tables(0).Rows(k).Item("codeid")) = "T" Then
                        ws.Range("A" & h + p_row & ":B" & h + p_row).MergeCells = True
                        ws.Range("A" & h + p_row).FormulaR1C1 = ds_gt.Tables(0).Rows(k).Item("name")
                        p_row = p_row + 1
                    End If
                    k = k + 1
                End While

                ' Medicine lines start right under the "Medicine Discription" heading, one row
                ' each. A line joins the first three letters of the type, a dot, the name,
                ' quantity, remark, dose, days plus " Day", and the precaution, so a type of
                ' "Tablet" prints as "Tab.".
                p_row = CurrentRow_No + 1
                k = 0
                While k < ds_pre.Tables(0).Rows.Count
                    ws.Range("C" & h + p_row & ":H" & h + p_row).MergeCells = True
                    ws.Range("C" & h + p_row).FormulaR1C1 = _
                    VB.Left(VB.Trim(ds_pre.Tables(0).Rows(k).Item("type") & ""), 3) & "." & VB.Trim(ds_pre.Tables(0).Rows(k).Item("name") & "") & " " & _
                    VB.Trim(ds_pre.Tables(0).Rows(k).Item("qty") & "") & " " & _
                    VB.Trim(ds_pre.Tables(0).Rows(k).Item("remark") & "") & "  " & _
                    VB.Trim(ds_pre.Tables(0).Rows(k).Item("dose") & "") & "  " & _
                    VB.Trim(ds_pre.Tables(0).Rows(k).Item("days") & "") & " Day  " & _
                    VB.Trim(ds_pre.Tables(0).Rows(k).Item("prec") & "")
                    p_row = p_row + 1
                    k = k + 1
                End While
                ' Two blank rows separate the medicine list from the Remark heading and text.
                CurrentRow_No = p_row
                CurrentRow_No = CurrentRow_No + 2
                If rema.Length > 0 Then
                    ws.Range("C" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                    ws.Range("C" & h + CurrentRow_No).Font.Bold = True
                    ws.Range("C" & h + CurrentRow_No).FormulaR1C1 = "Remark"
                    CurrentRow_No = CurrentRow_No + 1
                    ws.Range("C" & h + CurrentRow_No & ":H" & h + CurrentRow_No).MergeCells = True
                    ws.Range("C" & h + CurrentRow_No).FormulaR1C1 = rema
                End If
                ' The block's bottom edge is fixed at row 45 of the block, whatever the content
                ' height. The borders then box the whole block from srow, the area from the
                ' Examine heading down, the left Examine column, and the right-hand column from
                ' CurrentRow_No_r1.
                CurrentRow_No = 45
                erow = CurrentRow_No
                ws.Range("A" & h + srow & ":H" & h + erow).BorderAround( , Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                ws.Range("A" & h + i - 1 & ":H" & h + erow).BorderAround( , Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                ws.Range("A" & h + i - 1 & ":B" & h + i + 18).BorderAround( , Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                ws.Range("C" & h + CurrentRow_No_r1 & ":H" & h + erow).BorderAround( , Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

                CurrentRow_No = CurrentRow_No + 6
                ' Adding 46 moves the next block down one page height. The page break before row h
                ' makes each block print on its own page.
                h = h + 46 'row_incr

                ws.HPageBreaks.Add _
                (Before:=ws.Range("A" & h))
                ' CurrentRow_No is reset to 0 so that the next block's rows are counted from the
                ' new offset h.
                CurrentRow_No = 0
                ' The loop stops once the inner loop has consumed the last row.
                If l = ds.Tables(0).Rows.Count Then Exit While
            End While
            ' The view and print settings are applied once after all blocks are written. Wrapping
            ' is set on A1:Z1000, and then Page_SetUp is called.
            App_Excel.ActiveWindow.Zoom = 100
            App_Excel.ActiveWindow.DisplayZeros = False
            ws.PageSetup.Zoom = 85
            ws.Range("A1:Z1000").WrapText = True
            Page_SetUp()
        End If

    End Sub
End Class
