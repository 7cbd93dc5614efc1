' Builds the heading block of an Excel worksheet for several report layouts: a bold merged title
' in row 1, a merged "From Date / To Date" line in row 2 and gray bold column headings on row 3 or
' row 4. Every method writes to the shared `ws` worksheet and reads the shared `heading` field and
' the `txt_rptfrom` and `txt_rpto` text boxes. Each method sets `CurrentRow_No` to its
' column-heading row and leaves it there on return. Each method also sets `last_col` to its
' rightmost heading column, and the merge, alignment and shading ranges are built from that value.
' `ws` and `heading` must be assigned before any of these methods is called.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Private Sub Write_Headings_Followup()

        ' Column headings go on row 3 because rows 1 and 2 hold the title and the date range; this
        ' layout has no subtitle row.
        CurrentRow_No = 3

        ws.Range("A" & CurrentRow_No).ColumnWidth = 10
        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Date"

        ws.Range("B" & CurrentRow_No).ColumnWidth = 5
        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Reg No."

        ws.Range("C" & CurrentRow_No).ColumnWidth = 20
        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Name"

        ws.Range("D" & CurrentRow_No).ColumnWidth = 12
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Contact No."

        ws.Range("E" & CurrentRow_No).ColumnWidth = 20
        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Email Id"

        ' last_col must be set before the range steps below, which build their addresses from it;
        ' with "E", the title range becomes "A1:E1".
        last_col = "E"

        ' Merging both top rows across A:E makes the title and the date line span exactly the
        ' columns that carry headings.
        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True

        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ' A single range, A1:E2, centres both merged rows in one call.
        ws.Range("A1:" & last_col & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A2:" & last_col & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading
        ' The two dates are inserted as typed in the text boxes; no date parsing or formatting
        ' happens here.
        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ' RGB(192,192,192) gives a mid-gray fill. It covers only A3:E3, the heading cells just
        ' written.
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Interior.Color = RGB(192, 192, 192)
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True

    End Sub
    ''' <summary>
    ''' Uses the same three-row layout as the follow-up headings, but with four columns, so last_col
    ''' is "D" and every merged or shaded range stops at column D.
    ''' </summary>
    Private Sub Write_Headings_Recommended()

        CurrentRow_No = 3
        ws.Range("A" & CurrentRow_No).ColumnWidth = 20
        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Recommended By"

        ws.Range("B" & CurrentRow_No).ColumnWidth = 10
        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Date"

        ws.Range("C" & CurrentRow_No).ColumnWidth = 5
        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Reg No."

        ws.Range("D" & CurrentRow_No).ColumnWidth = 20
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Patient Name"

        last_col = "D"

        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True

        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A2:" & last_col & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading
        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Interior.Color = RGB(192, 192, 192)
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True


    End Sub
    Private Sub write_drug()


        ' Headings go on row 4, one row lower than the two methods above, because row 3 is merged
        ' and formatted as a subtitle row.
        CurrentRow_No = 4

        ws.Range("A" & CurrentRow_No).ColumnWidth = 20
        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Company Name"

        ' A width of 0 hides the Drug Name column when rdb_company is checked. The heading text is
        ' still written, so the column positions are the same in both modes.
        If rdb_company.Checked = True Then
            ws.Range("B" & CurrentRow_No).ColumnWidth = 0
        Else
            ws.Range("B" & CurrentRow_No).ColumnWidth = 20
        End If
        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Drug Name"

        ws.Range("C" & CurrentRow_No).ColumnWidth = 10
        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "No. of Patient"

        ws.Range("D" & CurrentRow_No).ColumnWidth = 10
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Total Days"

        last_col = "D"

        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True
        ' Row 3 is merged, centred and set to size 9 like a subtitle row, but this method writes
        ' no text into A3.
        ws.Range("A3:" & last_col & "3").MergeCells = True

        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "3").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ' A2:D3 sets the size-9 font for both the date line and the subtitle row at once.
        ws.Range("A2:" & last_col & "3").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading
        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Interior.Color = RGB(192, 192, 192)
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True


    End Sub
    ''' <summary>
    ''' Picks one of three heading layouts from the form's check boxes and radio buttons. All three
    ''' use columns A to F, so the shared title, subtitle and shading steps below can use a fixed
    ''' last_col.
    ''' </summary>
    Private Sub Write_Headings_Diagnosis()


        CurrentRow_No = 4
        ' Detail takes precedence over summary because of the ElseIf, so summary headings appear
        ' only when chk_detail is unchecked. If neither the summary box nor a detail radio
        ' applies, row 4 gets no heading text, yet it is still shaded and rows 1 to 3 are still
        ' formatted.
        If chk_detail.Checked = True Then
            If rdb_test.Checked = True Then

                ws.Range("A" & CurrentRow_No).ColumnWidth = 10
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Examine Date"

                ws.Range("B" & CurrentRow_No).ColumnWidth = 10
                ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Reg. No."

                ws.Range("C" & CurrentRow_No).ColumnWidth = 25
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Pt.Name"

                ws.Range("D" & CurrentRow_No).ColumnWidth = 25
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Address"

                ws.Range("E" & CurrentRow_No).ColumnWidth = 15
                ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Contact No."

                ' Investigation-wise detail hides column F with a width of 0. The date-wise branch
                ' below shows the same column at width 15.
                ws.Range("F" & CurrentRow_No).ColumnWidth = 0
                ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Investigation"



            ElseIf rdb_date.Checked = True Then

                ws.Range("A" & CurrentRow_No).ColumnWidth = 10
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Examine Date"

                ws.Range("B" & CurrentRow_No).ColumnWidth = 10
                ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Reg. No."

                ws.Range("C" & CurrentRow_No).ColumnWidth = 25
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Pt.Name"

                ws.Range("D" & CurrentRow_No).ColumnWidth = 25
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Address"

                ws.Range("E" & CurrentRow_No).ColumnWidth = 15
                ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Contact No."

                ws.Range("F" & CurrentRow_No).ColumnWidth = 15
                ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Investigation"
            End If
        ElseIf chk_summary.Checked = True Then

            ' In summary mode only columns A and B stay visible. C to F get width 0 but keep their
            ' heading text, so the grid still spans A to F.
            ws.Range("A" & CurrentRow_No).ColumnWidth = 35
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Investigation"

            ws.Range("B" & CurrentRow_No).ColumnWidth = 15
            ws.Range("B" & CurrentRow_No).FormulaR1C1 = "No. of Investigation"


            ws.Range("C" & CurrentRow_No).ColumnWidth = 0
            ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Pt.Name"

            ws.Range("D" & CurrentRow_No).ColumnWidth = 0
            ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Address"

            ws.Range("E" & CurrentRow_No).ColumnWidth = 0
            ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Contact No."


            ws.Range("F" & CurrentRow_No).ColumnWidth = 0
            ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Investigation"
        End If

        ' last_col is fixed at "F" for every branch, so the title and subtitle merges also span
        ' the hidden zero-width columns.
        last_col = "F"

        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True
        ws.Range("A3:" & last_col & "3").MergeCells = True

        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "3").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A2:" & last_col & "3").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading
        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ' Checks the same conditions in the same order as the heading branches above, so the
        ' subtitle in A3 always matches the column layout chosen there.
        If chk_detail.Checked = True Then
            If rdb_test.Checked = True Then
                ws.Range("A3").FormulaR1C1 = "Investigation Wise Detail"
            ElseIf rdb_date.Checked = True Then
                ws.Range("A3").FormulaR1C1 = "Registraion No Wise Detail"
            End If
        ElseIf chk_summary.Checked = True Then
            ws.Range("A3").FormulaR1C1 = "Investigation Summary"
        End If


        ' Shading and bold apply to A4:F4, including hidden columns and including the case where
        ' no heading text was written.
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Interior.Color = RGB(192, 192, 192)
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True
    End Sub


End Class
