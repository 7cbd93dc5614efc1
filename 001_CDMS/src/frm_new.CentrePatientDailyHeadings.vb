' Writes the three header rows of an Excel report sheet for one of three report layouts, using
' state shared across the form: the worksheet ws, the title heading, Color_HeaderBack, and the row
' and column markers CurrentRow_No, col_str and last_col. Each method puts column captions and
' widths in row 3. It then merges rows 1 and 2 from column A to the last caption column, writes
' the title into row 1 and the from/to dates from txt_rptfrom and txt_rpto into row 2, and styles
' row 3 as a bold, centred, coloured band. ws must already refer to a worksheet before any of
' these methods is called.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes headings for the centre report. When chk_detail is checked it uses a fixed
    ''' five-column detail layout; otherwise, when chk_summary is checked, it writes one column for
    ''' each distinct test name read from code_m with code_id 'T'. The detail layout wins if both
    ''' boxes are checked.
    ''' </summary>
    Private Sub Write_Headings_DCenter()

        Dim Ascii As Integer
        Dim ds As DataSet
        Dim chk_str As String = ""

        ' Row 3 holds the captions, and rows 1 and 2 are kept for the title and date range written
        ' at the end.
        CurrentRow_No = 3

        If chk_detail.Checked = True Then


            ws.Range("A" & CurrentRow_No).ColumnWidth = 10

            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Reg. No."

            ws.Range("B" & CurrentRow_No).ColumnWidth = 25

            ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Pt.Name"

            ws.Range("C" & CurrentRow_No).ColumnWidth = 10

            ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Age"

            ws.Range("D" & CurrentRow_No).ColumnWidth = 15

            ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Examine Date"

            ws.Range("E" & CurrentRow_No).ColumnWidth = 20
            ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Investigate"

            ' col_str records the rightmost caption column, so the merges and header styling below
            ' span exactly the captions written.
            col_str = "E"

        ElseIf chk_summary.Checked = True Then


            ws.Range("A" & CurrentRow_No).ColumnWidth = 35

            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Investigation Center"

            chk_str = ""


            chk_str = "select distinct code_name,code_srno from code_m where code_id='T'"

            ds = New DataSet
            ds = Getdata(chk_str)

            ' Ascii holds the character code of the current column. 65 is "A", which the centre
            ' caption already uses, so the increment at the top of the loop puts the first test in
            ' column B.
            Ascii = 65
            ' totaltest is a form-level field; it is left holding the number of test rows.
            totaltest = ds.Tables(0).Rows.Count
            For i = 0 To ds.Tables(0).Rows.Count - 1


                Ascii = Ascii + 1


                ' Past "Z" (code 90) the column needs two letters. The offset Ascii+1-66 counts
                ' columns beyond Z. With Ascii 91 it is 26, giving Int(64+1)=65 "A" and 65+0 "A",
                ' so "AA". With Ascii 118 it is 52, giving "B" and "A", so "BA". The first letter
                ' comes from truncating the floating division by 26.
                If Ascii + 1 > 91 Then

                    col_str = Chr(Int(64 + (Ascii + 1 - 66) / 26)) & Chr(65 + ((Ascii + 1 - 66) Mod 26))



                Else

                    col_str = Chr(Ascii)
                End If

                ' Each test name becomes the row-3 caption of its own column, 15 wide.
                ws.Range(col_str & "3").FormulaR1C1 = Trim((ds.Tables(0).Rows(i).Item("code_name").ToString) & "")

                ws.Range(col_str & "3").ColumnWidth = 15
                If i = totaltest Then

                    Exit For


                End If


            Next




        End If

        ' If neither box is checked, or the query returns no rows, col_str is not assigned in this
        ' call and keeps its earlier value, so the merged range depends on that value.
        ws.Range("A1:" & col_str & "1").MergeCells = True
        ws.Range("A2:" & col_str & "2").MergeCells = True
        ws.Range("A1:" & col_str & "1").Font.Bold = True
        ws.Range("A1:" & col_str & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        ws.Range("A2:" & col_str & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading

        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" & col_str & CurrentRow_No).Interior.Color = Color_HeaderBack
        ws.Range("A" & CurrentRow_No & ":" & col_str & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & col_str & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & col_str & CurrentRow_No).Font.Bold = True
    End Sub

    ''' <summary>
    ''' Writes the patient detail headings. Columns A to E are fixed. The optional columns F to K
    ''' are each shown at width 30 with top alignment when their checkbox is checked and collapsed
    ''' to width 0 otherwise, and Shift is always in L. Because unchecked columns are hidden rather
    ''' than removed, each column keeps its letter whatever the selection.
    ''' </summary>
    Private Sub Write_Headings_PatientDetail()

        CurrentRow_No = 3

        ws.Range("A" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

        ws.Range("A" & CurrentRow_No).ColumnWidth = 10
        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Reg. No."

        ws.Range("B" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

        ws.Range("B" & CurrentRow_No).ColumnWidth = 25
        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Name"

        ws.Range("C" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

        ws.Range("C" & CurrentRow_No).ColumnWidth = 10
        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Reg.Date"

        ws.Range("D" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

        ws.Range("D" & CurrentRow_No).ColumnWidth = 10
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Examine dt."

        ws.Range("E" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

        ws.Range("E" & CurrentRow_No).ColumnWidth = 5
        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Age"

        If Chk_sym.Checked = True Then

            ws.Range("F" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop

            ws.Range("F" & CurrentRow_No).ColumnWidth = 30
            ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Symptoms"
        Else
            ' Width 0 hides the column in Excel. No caption is written, so the header cell stays
            ' empty.
            ws.Range("F" & CurrentRow_No).ColumnWidth = 0


        End If

        If chk_diag.Checked = True Then

            ws.Range("G" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            ws.Range("G" & CurrentRow_No).ColumnWidth = 30
            ws.Range("G" & CurrentRow_No).FormulaR1C1 = "Diagnosis"
        Else
            ' Range addresses are not case-sensitive, so "g" refers to the same column as "G".
            ws.Range("g" & CurrentRow_No).ColumnWidth = 0


        End If
        If chk_examine.Checked = True Then

            ws.Range("H" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            ws.Range("H" & CurrentRow_No).ColumnWidth = 30
            ws.Range("H" & CurrentRow_No).FormulaR1C1 = "Examination"
        Else
            ws.Range("H" & CurrentRow_No).ColumnWidth = 0


        End If

        If chk_investigate.Checked = True Then

            ws.Range("I" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            ws.Range("I" & CurrentRow_No).ColumnWidth = 30
            ws.Range("I" & CurrentRow_No).FormulaR1C1 = "Investigation"
        Else
            ws.Range("I" & CurrentRow_No).ColumnWidth = 0


        End If

        If chk_medicine.Checked = True Then

            ws.Range("J" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            ws.Range("J" & CurrentRow_No).ColumnWidth = 30
            ws.Range("J" & CurrentRow_No).FormulaR1C1 = "Medicine"
        Else
            ws.Range("j" & CurrentRow_No).ColumnWidth = 0


        End If
        If chk_remark.Checked = True Then

            ws.Range("k" & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            ws.Range("k" & CurrentRow_No).ColumnWidth = 30
            ws.Range("k" & CurrentRow_No).FormulaR1C1 = "Remark"
        Else
            ws.Range("k" & CurrentRow_No).ColumnWidth = 0


        End If


        ws.Range("L" & CurrentRow_No).ColumnWidth = 5
        ws.Range("L" & CurrentRow_No).FormulaR1C1 = "Shift"

        ' last_col stays "L" because hidden columns remain in place, so the merged title rows also
        ' span any hidden columns.
        last_col = "L"
        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True
        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        ws.Range("A2:" & last_col & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading

        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Interior.Color = Color_HeaderBack
        ' This row-wide centring runs after the optional captions were set, so it overrides their
        ' top alignment.
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True
    End Sub

    ''' <summary>
    ''' Writes the fixed six-column register layout, from Reg. No. to Fees, with last_col set to F.
    ''' It reads no checkboxes.
    ''' </summary>
    Private Sub Write_Headings()

        CurrentRow_No = 3

        ws.Range("A" & CurrentRow_No).ColumnWidth = 10
        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Reg. No."

        ws.Range("B" & CurrentRow_No).ColumnWidth = 25
        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Name"

        ws.Range("C" & CurrentRow_No).ColumnWidth = 25
        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Address"

        ws.Range("D" & CurrentRow_No).ColumnWidth = 12
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Contact No."

        ws.Range("E" & CurrentRow_No).ColumnWidth = 12
        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Date"

        ws.Range("F" & CurrentRow_No).ColumnWidth = 8
        ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Fees"

        last_col = "F"
        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True
        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        ws.Range("A2:" & last_col & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading

        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Interior.Color = Color_HeaderBack
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" & last_col & CurrentRow_No).Font.Bold = True
    End Sub


End Class
