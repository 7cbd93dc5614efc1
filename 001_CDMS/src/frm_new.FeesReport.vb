' Builds a fees receipt report as an Excel sheet for a date range, which can be narrowed by
' registration number, doctor and shift. The method checks the dates, builds a SQL filter and
' fetches rows through Getdata. It then creates an empty file under C:\Reports with an unused
' name, opens it in Excel, and writes one block per doctor with subtotals, followed by a grand
' total. It works through form-level state (check_flag, rp_flag, heading, tmp_ReportPath, wb, ws,
' CurrentRow_No), calling Write_Headings_Fees before the data rows and Page_SetUp_List last.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Public Sub fees_receipt()
        Dim str As String = ""

        ' The always-true seed lets every optional filter start with " and ", and the main query
        ' appends it after its own trailing "and ".
        str = " 1=1 "

        ' Both dates must be at least 10 characters long; check_flag is set on this exit and on
        ' the empty-result exit.
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("fill from Date and To Date")
            check_flag = True
            Exit Sub
        End If

        ' Val turns text that is not numeric into 0, which skips the filter, while text such as
        ' "12a" gives 12.
        If Val(txt_ptno.Text) > 0 Then
            str = str & " and registration_d.reg_no =" & Val(txt_ptno.Text) & ""
        End If

        If Trim(cmb_doctor4.Text) <> "" Then
            ' The filter takes the doctor id from SelectedValue, not from the shown text.
            str = str & " and registration_d.check_by =" & Val(cmb_doctor4.SelectedValue) & ""
        End If

        If Trim(cmb_rp_shift.Text) <> "" Then
            ' Only the first letter of the shift is compared, uppercased, so "morning" becomes
            ' 'M'.
            str = str & " and registration_d.shift='" & UCase(Replace(Microsoft.VisualBasic.Left(cmb_rp_shift.Text, 1), "'", "''")) & "'"
        End If
        Dim tmp_str As String

        tmp_str = ""
        ' Both date bounds are inclusive, and rows where fees and rec_amt are both zero are left
        ' out.
        tmp_str = "Select Registration_d.*,Registration.reg_name,login.doctor_name" & _
                  " from Registration_d,Registration,login where registration_d.check_by=login.login_srno and " & _
            " registration_d.reg_no=registration.reg_no and (registration_d.fees <> 0 or registration_d.rec_amt <> 0 ) " & _
            "and registration_d.examination_date >='" & Replace(Insert_Date(txt_rptfrom.Text) & "", "'", "''") & "' and " & _
            " registration_d.examination_date <='" & Replace(Insert_Date(txt_rpto.Text) & "", "'", "''") & "' and " & str & _
            " order by login.doctor_name ,registration_d.check_by ,examination_date"

        rp_flag = True


        Dim ds As New DataSet

        ds = New DataSet
        ds = Getdata(tmp_str)

        heading = "Fees Receipt Report"
        If ds.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If
        Dim i As Integer
        Dim num As Integer


        tmp_ReportPath = "C:\Reports\Details.xls"
        Dim fs As New Scripting.FileSystemObject
        num = 0
rtry:
        ' Tries Details.xls, then Details1.xls, Details2.xls and so on, until it finds a name that
        ' does not exist yet.
        If fs.FileExists(tmp_ReportPath) Then
            num = num + 1
            tmp_ReportPath = "C:\Reports\Details" & num & ".xls"
            GoTo rtry
        Else
            ' Opening for output creates the new empty file that Excel opens below.
            FileOpen(12, tmp_ReportPath, OpenMode.Output)
        End If


        ' FileClose with no arguments closes every file opened with FileOpen, which releases the
        ' new file before Excel opens it.
        FileClose()

        wb = App_Excel.Workbooks.Open(tmp_ReportPath)

        wb.Worksheets(1).Activate()

        ws = wb.ActiveSheet

        CurrentRow_No = 1

        Write_Headings_Fees()
        Dim Total_Fees As Double = 0
        Dim Total_Rec As Double = 0
        Dim docid As String
        Dim dr_total_f As Double
        Dim dr_total_rec As Double
        ' i starts at 0, the Integer default, so the walk begins at the first row.
        While i < ds.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            ' docid keeps check_by as text after Val, so a value of "7" stays "7" and matches the
            ' ToString comparison in the inner loop.
            docid = Val(ds.Tables(0).Rows(i)("check_by") & "")

            ws.Range("A" & CurrentRow_No & ":" & "E" & CurrentRow_No).MergeCells = True
            ws.Range("A" & CurrentRow_No & ":" & "E" & CurrentRow_No).Font.Bold = True
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Doctor Name: " & Trim(ds.Tables(0).Rows(i)("doctor_name") & "")

            dr_total_f = 0
            dr_total_rec = 0
            ' Rows for one doctor must be adjacent for this grouping to work, which the query's
            ' order by doctor name and then doctor id provides; each doctor gets one heading and
            ' one total row.
            While docid = ds.Tables(0).Rows(i)("check_by").ToString

                CurrentRow_No = CurrentRow_No + 1

                ws.Range("A" & CurrentRow_No).NumberFormat = "@"

                ws.Range("A" & CurrentRow_No).FormulaR1C1 = Select_Date(Trim(ds.Tables(0).Rows(i)("examination_date") & ""))

                ws.Range("B" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i)("reg_no") & "")
                Dim str1 As String
                Dim str2 As String

                str1 = Trim(ds.Tables(0).Rows(i)("examination_date") & "")
                str2 = Trim(ds.Tables(0).Rows(i)("reg_no") & "")

                ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i)("reg_name") & "")
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = Val(ds.Tables(0).Rows(i)("fees") & "")

                ws.Range("E" & CurrentRow_No).FormulaR1C1 = Val(ds.Tables(0).Rows(i)("rec_amt") & "")
                ' Column F is fees plus received amount. For example, a fee of 200 and a receipt
                ' of 50 give 250.
                ws.Range("F" & CurrentRow_No).FormulaR1C1 = Val(ds.Tables(0).Rows(i)("fees") & "") + Val(ds.Tables(0).Rows(i)("rec_amt") & "")
                dr_total_f = dr_total_f + Val(ds.Tables(0).Rows(i)("fees") & "")
                dr_total_rec = dr_total_rec + Val(ds.Tables(0).Rows(i)("rec_amt") & "")
                Total_Fees += Val(ds.Tables(0).Rows(i)("fees") & "")
                Total_Rec += Val(ds.Tables(0).Rows(i)("rec_amt") & "")
                i = i + 1
                ' Leaving here stops the loop condition from reading Rows(i) past the last row,
                ' which would throw.
                If i = ds.Tables(0).Rows.Count Then
                    Exit While
                End If
            End While
            CurrentRow_No = CurrentRow_No + 1
            ws.Range("A" & CurrentRow_No & ":" & "C" & CurrentRow_No).MergeCells = True
            ws.Range("A" & CurrentRow_No & ":" & "F" & CurrentRow_No).Font.Bold = True
            ws.Range("A" & CurrentRow_No).Font.ColorIndex = 5
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Total"
            ws.Range("D" & CurrentRow_No).FormulaR1C1 = dr_total_f
            ws.Range("E" & CurrentRow_No).FormulaR1C1 = dr_total_rec
            ws.Range("F" & CurrentRow_No).FormulaR1C1 = dr_total_f + dr_total_rec
            ' After the last row, the outer loop ends here once the last doctor's total row has
            ' been written.
            If i = ds.Tables(0).Rows.Count Then
                Exit While
            End If
        End While



        CurrentRow_No = CurrentRow_No + 1
        ws.Range("A" & CurrentRow_No & ":" & "C" & CurrentRow_No).MergeCells = True
        ws.Range("A" & CurrentRow_No & ":" & "F" & CurrentRow_No).Font.Bold = True
        ws.Range("A" & CurrentRow_No).Font.ColorIndex = 8
        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Grand Total"
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = Total_Fees
        ws.Range("E" & CurrentRow_No).FormulaR1C1 = Total_Rec
        ws.Range("F" & CurrentRow_No).FormulaR1C1 = Total_Fees + Total_Rec


        ds.Clear()
        ds = Nothing

        App_Excel.ActiveWindow.Zoom = 100
        ' Zero values show as blank cells in the active window.
        App_Excel.ActiveWindow.DisplayZeros = False

        ws.PageSetup.Zoom = 85
        ' Wrapping covers every written row, from row 1 to the grand total.
        ws.Range("A1:" & "F" & CurrentRow_No).WrapText = True

        Page_SetUp_List()

    End Sub

End Class
