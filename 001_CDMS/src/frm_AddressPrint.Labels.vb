Imports System.Data.OleDb
Imports vb = Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class frm_AddressPrint
    Inherits System.Windows.Forms.Form

#Region "printing"
    ''' <summary>
    ''' Builds address labels for the selected contacts in a new Excel workbook and saves it under
    ''' C:\Reports. Each label is a 9-row block: a "To," row, the name, the address merged over four
    ''' wrapped rows, a phone row, a spare row, and a 2-point spacer row whose bottom border is the
    ''' cut line. The "8x2" layout puts two labels across (A:E and G:K); any other size puts three
    ''' across (A:C, E:G, I:K).
    ''' </summary>
    Private Sub print_stickers()

        ' Print_size selects the layout below. font_size and font_name are applied only to the
        ' name and address cells, and only when Print_option is "H".
        Dim Print_size As String = "8x2"
        Dim address_fontsize As Integer = font_size
        Dim address_fonttype As String = font_name
        Dim Formclose As Boolean

        Dim ds As New DataSet
        Dim M_DBName As String
        M_DBName = "ADDRESS-BOOK"

        ' Both filter strings start empty so a filter from an earlier run is not reused. A True
        ' result from validate_Controls ends the routine before any query runs or workbook is
        ' made.
        where_str = ""

        where_string = ""

        If validate_Controls(where_str) = True Then
            Exit Sub
        End If


        ' The query appends where_string after WHERE 1=1, so any filter text must begin with its
        ' own AND. Rows come sorted by cname, which sets the label order: across, then down.
        ds = Getdata("select * from contact WHERE 1=1 " & where_string & "  order by cname")

        ' With no rows, the routine drops its Excel references, empties the data set, closes the
        ' shared connection and leaves without creating a file.
        If ds.Tables(0).Rows.Count <= 0 Then

            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")

            wb = Nothing
            ws = Nothing
            App_Excel = Nothing

            ds.Clear()
            ds = Nothing

            con.Close()
            Exit Sub
        End If

        ' The report path is the first free name in the series Details.xls, Details1.xls,
        ' Details2.xls and so on, so an earlier report left in C:\Reports is not overwritten.
        tmp_ReportPath = "C:\Reports\Details.xls"

        Dim i As Integer = 0
        Dim FS As New Scripting.FileSystemObject
        While FS.FileExists(tmp_ReportPath) = True
            i += 1
            tmp_ReportPath = "C:\Reports\Details" & i & ".xls"
        End While


        ' FileOpen in Output mode creates an empty file at that path, and FileClose with no
        ' arguments closes it, so Workbooks.Open has a file to open. This file is deleted again at
        ' the end, once the workbook is saved under its final name.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()

        wb = App_Excel.Workbooks.Open(tmp_ReportPath)

        wb.Worksheets(1).Activate()


        ' rowno is the next data table row to print. Ri is the first sheet row of the current
        ' label block and moves by 9 after each full row of labels.
        Dim rowno As Integer = 0
        Dim Ri, ri1, CN, r As Integer
        Dim W As Long

        Ri = 1
        ri1 = 1
        ws = wb.ActiveSheet
        If Print_size = "8x2" Then

            ' Column F, two characters wide, is the gap between the left label (A:E) and the right
            ' label (G:K).
            ws.Columns(6).ColumnWidth = 2

            ' txt_no is the position of the first label to print, counting across then down, so
            ' the earlier labels on a partly used sheet are left blank. W is the position rounded
            ' down to an odd number, so CN = Int(W / 2) is the number of full label rows to skip.
            ' For example, 5 gives W 5, CN 2, Ri 19; 6 also gives Ri 19; 2 gives W 1, CN 0, Ri 1.
            ' Empty text, 1, or text with no leading number leaves Ri at 1.
            If txt_no.Text <> "" Then
                If Val(txt_no.Text) > 1 Then
                    If Val(txt_no.Text) Mod 2 = 0 Then
                        W = Val(txt_no.Text) - 1
                    Else
                        W = Val(txt_no.Text)
                    End If

                    CN = Int(W / 2)
                    Ri = CN * 9 + 1
                    ' The skipped rows get the same heights as printed blocks (12, with every
                    ' ninth row at 2 as the spacer), so the first label lands on its slot. The
                    ' loop runs through Ri, which is always one past a multiple of 9.
                    For r = 1 To Ri
                        If r Mod 9 = 0 Then
                            ws.Range("A" & r).RowHeight = 2
                        Else
                            ws.Range("A" & r).RowHeight = 12
                        End If
                    Next

                    ' An odd position starts in the left label of row Ri. An even one jumps to
                    ' WithOutabort so the first record fills the right label; for example, 6
                    ' prints first at G19 and 2 at G1.
                    If Val(txt_no.Text) Mod 2 = 1 Then
                    Else
                        GoTo WithOutabort
                    End If

                End If
            End If

            ' Each pass prints one record on the left and, if another remains, one on the right,
            ' then moves Ri down 9. When the last record lands on the left, Ri is not advanced and
            ' the loop ends because rowno equals the row count.
            While (rowno <> ds.Tables(0).Rows.Count)

                ' With Print_option "H", the h-prefixed columns (hcname, haddress, HCITY, HSTATE,
                ' HCONTRY) are printed in the chosen font. Otherwise cname, address, CITY, STATE
                ' and COUNTRY keep the sheet's default font. pin, tel and mobile are used by both.
                If Print_option = "H" Then

                    ws.Range("A" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("A" & Ri & ":E" & Ri).MergeCells = True
                    ws.Range("A" & Ri).NumberFormat = "@"
                    ws.Range("A" & Ri).RowHeight = 12
                    ws.Range("A" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("A" & Ri).FormulaR1C1 = ("To,")

                    ws.Range("A" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("A" & Ri + 1).RowHeight = 12
                    ' A{Ri} was just given "To,", so this test is false and the name goes into
                    ' merged row Ri+1. The branch that puts the name in row Ri runs only if that
                    ' cell still reads empty.
                    If ws.Range("A" & Ri).FormulaR1C1() = "" Then

                        ws.Range("A" & Ri).Font.Name = address_fonttype
                        ws.Range("A" & Ri).Font.Size = address_fontsize

                        ws.Range("A" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                    Else
                        ws.Range("A" & Ri + 1 & ":E" & Ri + 1).MergeCells = True
                        ws.Range("A" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("A" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                    End If

                Else
                    ws.Range("A" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("A" & Ri & ":E" & Ri).MergeCells = True
                    ws.Range("A" & Ri).NumberFormat = "@"
                    ws.Range("A" & Ri).RowHeight = 12
                    ws.Range("A" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("A" & Ri).FormulaR1C1 = ("To,")

                    ws.Range("A" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("A" & Ri + 1).RowHeight = 12
                    If ws.Range("A" & Ri).FormulaR1C1() = "" Then
                        ws.Range("A" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    Else
                        ws.Range("A" & Ri + 1 & ":E" & Ri + 1).MergeCells = True
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If
                End If

                If Print_option = "H" Then

                    ' The address starts at Ri+1, merged through Ri+4 with the phone at Ri+5, only
                    ' when row Ri+1 is still empty, which happens when the name is empty.
                    ' Otherwise it spans Ri+2 to Ri+5 and the phone goes to Ri+6.
                    If ws.Range("A" & Ri + 1).FormulaR1C1 = "" Then
                        ws.Range("A" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("A" & Ri + 1 & ":E" & Ri + 4).MergeCells = True
                        ws.Range("A" & Ri + 1 & ":E" & Ri + 4).WrapText = True
                        ws.Range("A" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("A" & Ri + 1).Font.Size = address_fontsize
                        ' Parts are joined as address,city-pin,state,country; an address A in city
                        ' C with pin P, state S and country K reads "A,C-P,S,K". The phone row
                        ' reads "Phone:" then tel, a space and mobile.
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                        ws.Range("A" & Ri + 5 & ":E" & Ri + 5).MergeCells = True
                        ws.Range("A" & Ri + 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("A" & Ri + 5).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                        ws.Range("A" & Ri + 8).RowHeight = 2
                    Else
                        ws.Range("A" & Ri + 2).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("A" & Ri + 2 & ":E" & Ri + 5).MergeCells = True
                        ws.Range("A" & Ri + 2 & ":E" & Ri + 5).WrapText = True
                        ws.Range("A" & Ri + 2).Font.Name = address_fonttype
                        ws.Range("A" & Ri + 2).Font.Size = address_fontsize
                        ws.Range("A" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                        ws.Range("A" & Ri + 6 & ":E" & Ri + 6).MergeCells = True
                        ws.Range("A" & Ri + 6).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("A" & Ri + 6).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                        ws.Range("A" & Ri + 8).RowHeight = 2
                    End If

                Else

                    If ws.Range("A" & Ri + 1).FormulaR1C1 = "" Then
                        ws.Range("A" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("A" & Ri + 1 & ":E" & Ri + 4).MergeCells = True
                        ws.Range("A" & Ri + 1 & ":E" & Ri + 4).WrapText = True
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                        ws.Range("A" & Ri + 5 & ":E" & Ri + 5).MergeCells = True
                        ws.Range("A" & Ri + 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("A" & Ri + 5).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                        ws.Range("A" & Ri + 8).RowHeight = 2
                    Else
                        ws.Range("A" & Ri + 2).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("A" & Ri + 2 & ":E" & Ri + 5).MergeCells = True
                        ws.Range("A" & Ri + 2 & ":E" & Ri + 5).WrapText = True
                        ws.Range("A" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                        ws.Range("A" & Ri + 6 & ":E" & Ri + 6).MergeCells = True
                        ws.Range("A" & Ri + 6).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("A" & Ri + 6).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                        ws.Range("A" & Ri + 8).RowHeight = 2
                    End If
                End If

                ' Rows Ri+1 to Ri+7 get height 12 whichever branch ran. The bottom border on row
                ' Ri+8, made 2 high above, marks the cut between this block and the next.
                ws.Range("A" & Ri + 7 & ":E" & Ri + 7).RowHeight = 12
                ws.Range("A" & Ri + 6 & ":E" & Ri + 6).RowHeight = 12
                ws.Range("A" & Ri + 5 & ":E" & Ri + 5).RowHeight = 12
                ws.Range("A" & Ri + 4 & ":E" & Ri + 4).RowHeight = 12
                ws.Range("A" & Ri + 1 & ":E" & Ri + 3).RowHeight = 12
                ws.Range("A" & Ri + 8 & ":E" & Ri + 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                ' rowno moves on before the right label, so the check below sees whether a record
                ' is left for it.
                rowno = rowno + 1
WithOutabort:
                ' At the last record the right label stays blank and Ri is not moved, so Ri ends
                ' on the first row of the last block; the print area at the end relies on this.
                If rowno = ds.Tables(0).Rows.Count Then
                Else
                    ' The right label in G:K follows the left label's layout cell for cell, one
                    ' record later.
                    If Print_option = "H" Then

                        ws.Range("G" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri & ":K" & Ri).MergeCells = True
                        ws.Range("G" & Ri).NumberFormat = "@"
                        ws.Range("G" & Ri).RowHeight = 12
                        ws.Range("G" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("G" & Ri).FormulaR1C1 = ("To,")

                        ws.Range("G" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri + 1).RowHeight = 12
                        If ws.Range("G" & Ri).FormulaR1C1() = "" Then

                            ws.Range("G" & Ri).Font.Name = address_fonttype
                            ws.Range("G" & Ri).Font.Size = address_fontsize

                            ws.Range("G" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                        Else
                            ws.Range("G" & Ri + 1 & ":K" & Ri + 1).MergeCells = True
                            ws.Range("G" & Ri + 1).Font.Name = address_fonttype
                            ws.Range("G" & Ri + 1).Font.Size = address_fontsize
                            ws.Range("G" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                        End If

                        ws.Range("G" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri & ":K" & Ri).MergeCells = True
                        ws.Range("G" & Ri).NumberFormat = "@"
                        ws.Range("G" & Ri).RowHeight = 12
                        ws.Range("G" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("G" & Ri).FormulaR1C1 = ("To,")

                        ws.Range("G" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri + 1).RowHeight = 12
                        If ws.Range("G" & Ri).FormulaR1C1() = "" Then

                            ws.Range("G" & Ri).Font.Name = address_fonttype
                            ws.Range("G" & Ri).Font.Size = address_fontsize

                            ws.Range("G" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                        Else
                            ws.Range("G" & Ri + 1 & ":K" & Ri + 1).MergeCells = True
                            ws.Range("G" & Ri + 1).Font.Name = address_fonttype
                            ws.Range("G" & Ri + 1).Font.Size = address_fontsize
                            ws.Range("G" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                        End If

                    Else
                        ws.Range("G" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri & ":K" & Ri).MergeCells = True
                        ws.Range("G" & Ri).NumberFormat = "@"
                        ws.Range("G" & Ri).RowHeight = 12
                        ws.Range("G" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("G" & Ri).FormulaR1C1 = ("To,")
                        ws.Range("G" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri + 1).RowHeight = 12
                        If ws.Range("G" & Ri).FormulaR1C1() = "" Then
                            ws.Range("G" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                        Else
                            ws.Range("G" & Ri + 1 & ":K" & Ri + 1).MergeCells = True
                            ws.Range("G" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                        End If
                    End If

                    ' As on the left, the address and phone drop one row when the name took row
                    ' Ri+1.
                    If ws.Range("G" & Ri + 1).FormulaR1C1 = "" Then
                        ws.Range("G" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri + 1 & ":K" & Ri + 4).MergeCells = True
                        ws.Range("G" & Ri + 1 & ":K" & Ri + 4).WrapText = True

                        If Print_option = "H" Then

                            ws.Range("G" & Ri + 1).Font.Name = address_fonttype
                            ws.Range("G" & Ri + 1).Font.Size = address_fontsize
                            ws.Range("G" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                        Else
                            ws.Range("G" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                        End If


                        ws.Range("G" & Ri + 5 & ":K" & Ri + 5).MergeCells = True
                        ws.Range("G" & Ri + 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("G" & Ri + 5).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                        ws.Range("G" & Ri + 8).RowHeight = 2
                    Else
                        ws.Range("G" & Ri + 2).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                        ws.Range("G" & Ri + 2 & ":K" & Ri + 5).MergeCells = True
                        ws.Range("G" & Ri + 2 & ":K" & Ri + 5).WrapText = True
                        If Print_option = "H" Then
                            ws.Range("G" & Ri + 2).Font.Name = address_fonttype
                            ws.Range("G" & Ri + 2).Font.Size = address_fontsize
                            ws.Range("G" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                        Else
                            ws.Range("G" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                        End If


                        ws.Range("G" & Ri + 6 & ":K" & Ri + 6).MergeCells = True
                        ws.Range("G" & Ri + 6).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                        ws.Range("G" & Ri + 6).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                        ws.Range("G" & Ri + 8).RowHeight = 2
                    End If
                    ws.Range("G" & Ri + 7 & ":K" & Ri + 7).RowHeight = 12
                    ws.Range("G" & Ri + 6 & ":K" & Ri + 6).RowHeight = 12
                    ws.Range("G" & Ri + 5 & ":K" & Ri + 5).RowHeight = 12
                    ws.Range("G" & Ri + 4 & ":K" & Ri + 4).RowHeight = 12
                    ws.Range("G" & Ri + 1 & ":K" & Ri + 3).RowHeight = 12
                    ' Both records of this row are done, so rowno steps again and Ri moves to the
                    ' next 9-row block.
                    ws.Range("G" & Ri + 8 & ":K" & Ri + 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                    rowno = rowno + 1
                    Ri = Ri + 9
                End If
            End While

        Else

            ' Three across: columns D and H, each two characters wide, separate the labels in A:C,
            ' E:G and I:K.
            ws.Columns(4).ColumnWidth = 2
            ws.Columns(8).ColumnWidth = 2

            ' For three across, CN is the number of full rows of three before the position: Int(N
            ' / 3), less one when N is a multiple of 3. For example, 7 gives CN 2 and Ri 19, while
            ' 6 and 5 both give CN 1 and Ri 10.
            If txt_no.Text <> "" Then
                If Val(txt_no.Text) > 1 Then

                    W = Val(txt_no.Text)
                    If Val(txt_no.Text) Mod 3 = 0 Then
                        CN = Int(W / 3) - 1
                    Else
                        CN = Int(W / 3)
                    End If


                    Ri = CN * 9 + 1
                    For r = 1 To Ri
                        If r Mod 9 = 0 Then
                            ws.Range("A" & r).RowHeight = 2
                        Else
                            ws.Range("A" & r).RowHeight = 12
                        End If
                    Next

                    ' The remainder picks the column of the first label. A remainder of 1 starts
                    ' at A; 2 jumps to WOabort for E; 0 jumps to abort2 for I. So 7 prints first
                    ' at A19, 5 at E10 and 6 at I10.
                    If Val(txt_no.Text) Mod 3 = 1 Then
                    ElseIf Val(txt_no.Text) Mod 3 = 2 Then
                        GoTo WOabort
                    ElseIf Val(txt_no.Text) Mod 3 = 0 Then
                        GoTo abort2
                    End If

                End If
            End If

            ' Each pass fills A:C, E:G and I:K in turn and leaves by Exit While as soon as the
            ' records run out, so Ri advances only after a full row of three.
            While (rowno <> ds.Tables(0).Rows.Count)

                ws.Range("A" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ' Each label here is three columns wide, so the merges cover A:C rather than A:E.
                ws.Range("A" & Ri & ":C" & Ri).MergeCells = True
                ws.Range("A" & Ri).NumberFormat = "@"
                ws.Range("A" & Ri).RowHeight = 12
                ws.Range("A" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("A" & Ri).FormulaR1C1 = ("To,")

                ws.Range("A" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("A" & Ri + 1).RowHeight = 12
                ' As in two across, A{Ri} already holds "To,", so the name normally goes into
                ' merged row Ri+1 and the address into Ri+2 to Ri+5.
                If ws.Range("A" & Ri).FormulaR1C1() = "" Then
                    If Print_option = "H" Then

                        ws.Range("A" & Ri).Font.Name = address_fonttype
                        ws.Range("A" & Ri).Font.Size = address_fontsize
                        ws.Range("A" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))
                    Else
                        ws.Range("A" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If
                Else
                    ws.Range("A" & Ri + 1 & ":C" & Ri + 1).MergeCells = True

                    If Print_option = "H" Then
                        ws.Range("A" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("A" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))
                    Else
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If

                End If

                ' The address takes Ri+1 to Ri+4 only when the name cell is empty. Otherwise it
                ' takes Ri+2 to Ri+5 with the phone at Ri+6.
                If ws.Range("A" & Ri + 1).FormulaR1C1 = "" Then
                    ws.Range("A" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("A" & Ri + 1 & ":C" & Ri + 4).MergeCells = True
                    ws.Range("A" & Ri + 1 & ":C" & Ri + 4).WrapText = True

                    If Print_option = "H" Then

                        ws.Range("A" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("A" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                    Else
                        ws.Range("A" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                    End If

                    ws.Range("A" & Ri + 5 & ":C" & Ri + 5).MergeCells = True
                    ws.Range("A" & Ri + 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("A" & Ri + 5).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                    ws.Range("A" & Ri + 8).RowHeight = 2
                Else
                    ws.Range("A" & Ri + 2).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("A" & Ri + 2 & ":C" & Ri + 5).MergeCells = True
                    ws.Range("A" & Ri + 2 & ":C" & Ri + 5).WrapText = True

                    If Print_option = "H" Then

                        ws.Range("A" & Ri + 2).Font.Name = address_fonttype
                        ws.Range("A" & Ri + 2).Font.Size = address_fontsize
                        ws.Range("A" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                    Else
                        ws.Range("A" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                    End If

                    ws.Range("A" & Ri + 6 & ":C" & Ri + 6).MergeCells = True
                    ws.Range("A" & Ri + 6).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("A" & Ri + 6).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                    ws.Range("A" & Ri + 8).RowHeight = 2
                End If

                ' These are the same row heights and cut-line border as the two-across labels,
                ' limited to A:C.
                ws.Range("A" & Ri + 7 & ":C" & Ri + 7).RowHeight = 12
                ws.Range("A" & Ri + 6 & ":C" & Ri + 6).RowHeight = 12
                ws.Range("A" & Ri + 5 & ":C" & Ri + 5).RowHeight = 12
                ws.Range("A" & Ri + 4 & ":C" & Ri + 4).RowHeight = 12
                ws.Range("A" & Ri + 1 & ":C" & Ri + 3).RowHeight = 12
                ws.Range("A" & Ri + 8 & ":C" & Ri + 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                rowno = rowno + 1
' WOabort is both the step from the first to the second label of a row and the entry point for a
' start position with remainder 2.
WOabort:
                ' Records are checked again before each further label, since a short last row can
                ' end the data partway across.
                If rowno = ds.Tables(0).Rows.Count Then
                    Exit While
                End If

                ws.Range("A" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("E" & Ri & ":G" & Ri).MergeCells = True
                ws.Range("E" & Ri).NumberFormat = "@"
                ws.Range("E" & Ri).RowHeight = 12
                ws.Range("E" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("E" & Ri).FormulaR1C1 = ("To,")

                ws.Range("E" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("E" & Ri + 1).RowHeight = 12
                If ws.Range("E" & Ri).FormulaR1C1() = "" Then
                    If Print_option = "H" Then
                        ws.Range("E" & Ri).Font.Name = address_fonttype
                        ws.Range("E" & Ri).Font.Size = address_fontsize
                        ws.Range("E" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))
                    Else
                        ws.Range("E" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If

                Else
                    ws.Range("E" & Ri + 1 & ":G" & Ri + 1).MergeCells = True

                    If Print_option = "H" Then
                        ws.Range("E" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("E" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("E" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))
                    Else
                        ws.Range("E" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If


                End If
                ' The middle label puts the address at E{Ri+1} only when that cell is empty;
                ' otherwise it goes at E{Ri+2}, with the phone at E{Ri+6}.
                If ws.Range("E" & Ri + 1).FormulaR1C1 = "" Then
                    ws.Range("E" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("E" & Ri + 1 & ":G" & Ri + 4).MergeCells = True
                    ws.Range("E" & Ri + 1 & ":G" & Ri + 4).WrapText = True
                    If Print_option = "H" Then

                        ws.Range("E" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("E" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("E" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                    Else
                        ws.Range("E" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                    End If

                    ws.Range("E" & Ri + 5 & ":G" & Ri + 5).MergeCells = True
                    ws.Range("E" & Ri + 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("E" & Ri + 5).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                    ws.Range("E" & Ri + 8).RowHeight = 2
                Else
                    ws.Range("E" & Ri + 2).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("E" & Ri + 2 & ":G" & Ri + 5).MergeCells = True
                    ws.Range("E" & Ri + 2 & ":G" & Ri + 5).WrapText = True
                    If Print_option = "H" Then

                        ws.Range("E" & Ri + 2).Font.Name = address_fonttype
                        ws.Range("E" & Ri + 2).Font.Size = address_fontsize
                        ws.Range("E" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                    Else

                        ws.Range("E" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                    End If

                    ws.Range("E" & Ri + 6 & ":G" & Ri + 6).MergeCells = True
                    ws.Range("E" & Ri + 6).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("E" & Ri + 6).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                    ws.Range("E" & Ri + 8).RowHeight = 2
                End If

                ws.Range("E" & Ri + 7 & ":G" & Ri + 7).RowHeight = 12
                ws.Range("E" & Ri + 6 & ":G" & Ri + 6).RowHeight = 12
                ws.Range("E" & Ri + 5 & ":G" & Ri + 5).RowHeight = 12
                ws.Range("E" & Ri + 4 & ":G" & Ri + 4).RowHeight = 12
                ws.Range("E" & Ri + 1 & ":G" & Ri + 3).RowHeight = 12
                ws.Range("E" & Ri + 8 & ":G" & Ri + 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                rowno = rowno + 1

' abort2 is the entry point for a start position that is a multiple of 3, and also the step to the
' third label of the row.
abort2:
                If rowno = ds.Tables(0).Rows.Count Then
                    Exit While
                End If

                ' The third label repeats the same layout in I:K.
                ws.Range("I" & Ri).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("I" & Ri & ":K" & Ri).MergeCells = True
                ws.Range("I" & Ri).NumberFormat = "@"
                ws.Range("I" & Ri).RowHeight = 12
                ws.Range("I" & Ri).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("I" & Ri).FormulaR1C1 = ("To,")

                ws.Range("I" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                ws.Range("I" & Ri + 1).RowHeight = 12
                If ws.Range("I" & Ri).FormulaR1C1() = "" Then
                    If Print_option = "H" Then
                        ws.Range("I" & Ri).Font.Name = address_fonttype
                        ws.Range("I" & Ri).Font.Size = address_fontsize
                        ws.Range("I" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                    Else
                        ws.Range("I" & Ri).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If

                Else
                    ws.Range("I" & Ri + 1 & ":K" & Ri + 1).MergeCells = True
                    If Print_option = "H" Then
                        ws.Range("I" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("I" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("I" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("hcname")))

                    Else
                        ws.Range("I" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("cname")))

                    End If

                End If
                If ws.Range("I" & Ri + 1).FormulaR1C1 = "" Then
                    ws.Range("I" & Ri + 1).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("I" & Ri + 1 & ":K" & Ri + 4).MergeCells = True
                    ws.Range("I" & Ri + 1 & ":K" & Ri + 4).WrapText = True
                    If Print_option = "H" Then

                        ws.Range("I" & Ri + 1).Font.Name = address_fonttype
                        ws.Range("I" & Ri + 1).Font.Size = address_fontsize
                        ws.Range("I" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                    Else

                        ws.Range("I" & Ri + 1).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                    End If

                    ws.Range("I" & Ri + 5 & ":K" & Ri + 5).MergeCells = True
                    ws.Range("I" & Ri + 5).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("I" & Ri + 5).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                    ws.Range("I" & Ri + 8).RowHeight = 2
                Else
                    ws.Range("I" & Ri + 2).VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    ws.Range("I" & Ri + 2 & ":K" & Ri + 5).MergeCells = True
                    ws.Range("I" & Ri + 2 & ":K" & Ri + 5).WrapText = True
                    If Print_option = "H" Then
                        ws.Range("I" & Ri + 2).Font.Name = address_fonttype
                        ws.Range("I" & Ri + 2).Font.Size = address_fontsize
                        ws.Range("I" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("haddress"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HSTATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("HCONTRY"))) & ""
                    Else
                        ws.Range("I" & Ri + 2).FormulaR1C1 = Trim(Trim(ds.Tables(0).Rows(rowno).Item("address"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("CITY"))) & "-" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("pin"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("STATE"))) & "," & Trim(Trim(ds.Tables(0).Rows(rowno).Item("COUNTRY"))) & ""
                    End If


                    ws.Range("I" & Ri + 6 & ":K" & Ri + 6).MergeCells = True
                    ws.Range("I" & Ri + 6).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                    ws.Range("I" & Ri + 6).FormulaR1C1 = "Phone:" & Trim(Trim(ds.Tables(0).Rows(rowno).Item("tel"))) & " " & Trim(Trim(ds.Tables(0).Rows(rowno).Item("mobile")))
                    ws.Range("I" & Ri + 8).RowHeight = 2
                End If

                ws.Range("I" & Ri + 7 & ":K" & Ri + 7).RowHeight = 12
                ws.Range("I" & Ri + 6 & ":K" & Ri + 6).RowHeight = 12
                ws.Range("I" & Ri + 5 & ":K" & Ri + 5).RowHeight = 12
                ws.Range("I" & Ri + 4 & ":K" & Ri + 4).RowHeight = 12
                ws.Range("I" & Ri + 1 & ":K" & Ri + 3).RowHeight = 12
                ws.Range("I" & Ri + 8 & ":K" & Ri + 8).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                ' Only after the third label does Ri move down one block.
                rowno = rowno + 1
                Ri = Ri + 9
            End While
        End If

        ' The data set is emptied and the shared connection con closed before the workbook is
        ' finished; the rest works on the sheet alone.
        ds.Clear()
        ds = Nothing
        con.Close()

        ' An older ADDRESS-BOOK_Master.xls in C:\Reports is deleted before saving. With On Error
        ' Resume Next, a failed Kill, such as on a file open in Excel, only sets Err. Each attempt
        ' clears Err first; a failure shows a message and tries again, so the routine waits here
        ' until the file can be deleted.
        On Error Resume Next
        If FS.FileExists("c:\Reports\" & M_DBName & "_Master.xls") = True Then
            While Not Formclose
                Err.Clear()
                Kill("c:\Reports\" & M_DBName & "_Master.xls")
                If Err.Number = 0 Then
                    Formclose = True
                    Exit While
                Else
                    MsgBox("Please Close " & M_DBName & "_Master", MsgBoxStyle.Critical, "File Already Opened")

                End If
            End While
        End If

        ' Normal error handling is restored, so later Excel calls throw again.
        On Error GoTo 0
        FS = Nothing

        ' Ri is the first row of the last block, so Ri+9 covers that whole block plus one row. The
        ' print area runs across to K, the right edge of both layouts.
        ws.Range("A1:Z" & Ri + 9).WrapText = True

        With ws.PageSetup
            .BlackAndWhite = True
            .PrintArea = "A1:K" & Ri + 9
            ' PageSetup takes margins in points, so the inch values are converted through
            ' InchesToPoints.
            .TopMargin = App_Excel.InchesToPoints(0.5)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            .LeftMargin = App_Excel.InchesToPoints(0.25)
            .RightMargin = App_Excel.InchesToPoints(0.25)
            .PaperSize = Excel.XlPaperSize.xlPaperA4
            .Orientation = Excel.XlPageOrientation.xlPortrait
        End With

        ' Gridlines are hidden in the window, so on screen only the cut-line borders show.
        App_Excel.ActiveWindow.DisplayGridlines = False
        ' The file name is ADDRESS-BOOK followed by the day, month, year and the hours, minutes
        ' and seconds, so each run gets its own file. After SaveAs the workbook is that new file,
        ' so Save writes to it and the empty Details file made at the start can then be deleted.
        wb.SaveAs("C:\reports\" & M_DBName & Format(Now, "ddMMyyyy HHmmss") & ".xls", 1, , , , , 1)
        wb.Save()

        Kill(tmp_ReportPath)

    End Sub
#End Region


End Class
