Partial Public Class frm_AddressPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the contacts that match the filter fields to a new Excel worksheet, one row per
    ''' contact, then saves it under a timestamped name in the reports folder. It uses the App_Excel
    ''' instance it is given. validate_Controls always returns False, so the run always goes on to
    ''' the query.
    ''' </summary>
    Public Sub Print_Data()
        Dim SortedOn As String
        Dim rcdset4 As DataSet
        rcdset4 = New DataSet
        Dim x, zz1, i As Integer
        SortedOn = "ADDRESS-BOOK"
        ' validate_Controls only appends clauses that each begin with " AND ", and the query text
        ' opens with "WHERE 1=1" so the result is valid SQL. For example, a city of "pune" adds "
        ' AND city = 'PUNE'". With every field blank, all contacts are exported.
        where_str = ""
        where_string = ""
        If validate_Controls(where_str) Then Exit Sub
        rcdset4 = Getdata("select * from contact WHERE 1=1 " + where_string + "  order by id1")
        ' With no rows, the Excel references are cleared and check_flag is set before leaving, so
        ' no file is created.
        If rcdset4.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "No Record")
            wb = Nothing
            ws = Nothing
            check_flag = True
            App_Excel = Nothing
            rcdset4.Clear()
            rcdset4 = Nothing
            Exit Sub
        End If
        ' Finds the first unused temporary name: Details.xls, then Details1.xls, Details2.xls and
        ' so on.
        tmp_ReportPath = "C:\Reports\Details.xls"
        Dim fsoo = New Scripting.FileSystemObject
        Dim iii As Integer = 0

        Do While fsoo.FileExists(tmp_ReportPath)
            iii = iii + 1
            tmp_ReportPath = "C:\Reports\Details" & iii & ".xls"
        Loop
        ' Opening the file for output and closing it leaves an empty file at tmp_ReportPath, which
        ' Workbooks.Open then opens.
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()
        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ' x is the worksheet row being written. Row 1 holds the headers and data starts at row 2.
        x = 1
        zz1 = 1
        ws = wb.ActiveSheet
        x = 1
        ws.Range("A" & x & ":Q" & x).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & x).FormulaR1C1() = "Id"
        ws.Range("B" & x).FormulaR1C1() = "Name"
        ws.Range("C" & x).FormulaR1C1() = "Address"
        ws.Range("D" & x).FormulaR1C1() = "City"
        ws.Range("E" & x).FormulaR1C1() = "State"
        ws.Range("F" & x).FormulaR1C1() = "Country"
        ws.Range("G" & x).FormulaR1C1() = "Pin"
        ws.Range("H" & x).FormulaR1C1() = "Ph.O)"
        ws.Range("I" & x).FormulaR1C1() = "Mobile"
        ws.Range("J" & x).FormulaR1C1() = "Fax"
        ws.Range("K" & x).FormulaR1C1() = "Email"
        ws.Range("L" & x).FormulaR1C1() = "Category"
        ws.Range("M" & x).FormulaR1C1() = "Business"
        ws.Range("N" & x).FormulaR1C1() = "DOB"
        ws.Range("O" & x).FormulaR1C1() = "Blood Group"
        ws.Range("A" & x & ":Q" & x).Font.Bold = True
        x = x + 1
        i = 0
        Do While i < rcdset4.Tables(0).Rows.Count
            ' In Hindi mode, the name, address, city, state and country come from the h-prefixed
            ' columns, and columns B to F get the Kruti Dev 030 font at size 14. Every other
            ' column is read from the same fields as in English mode.
            If (Print_option = "H") = True Then
                ws.Range("A" & x).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("A" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("id1") & "")
                ws.Range("B" & x & ":F" & x).Font.Name = "Kruti Dev 030"
                ws.Range("B" & x & ":F" & x).Font.Size = 14
                ws.Range("B" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("hcname") & "")
                ws.Range("C" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("hAddress") & "")
                ws.Range("D" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("hcity") & "")
                ws.Range("E" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("hstate") & "")
                ws.Range("F" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("hcontry") & "")
                ws.Range("G" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("pin") & "")
                ws.Range("H" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("tel") & "")
                ws.Range("I" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("mobile") & "")
                ws.Range("J" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("fax") & "")
                ws.Range("K" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("email") & "")
                ws.Range("L" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("Category") & "")
                ws.Range("M" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("BUSINESS") & "")
                ' The text format makes Excel keep the DOB string as written rather than
                ' converting it. A blank or null DOB leaves the cell empty.
                ws.Range("N" & x).NumberFormat = "@"
                If Trim(rcdset4.Tables(0).Rows(i).Item("DOB") & "") <> "" Then
                    ws.Range("N" & x & ":N" & x).FormulaR1C1() = Select_Date(rcdset4.Tables(0).Rows(i).Item("DOB"))
                End If

                ws.Range("O" & x & ":O" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("BGROUP") & "")
                ' Both counters advance once per record, so x stays i + 2. With 3 records, rows 2
                ' to 4 are filled and x ends at 5.
                i = i + 1
                x = x + 1
            Else
                ws.Range("A" & x & ":Q" & x).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ws.Range("A" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("id1") & "")
                ws.Range("B" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("Cname") & "")
                ws.Range("C" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("Address") & "")
                ws.Range("D" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("city") & "")
                ws.Range("E" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("State") & "")
                ws.Range("F" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("country") & "")
                ws.Range("G" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("pin") & "")
                ws.Range("H" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("tel") & "")
                ws.Range("I" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("mobile") & "")
                ws.Range("J" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("fax") & "")
                ws.Range("K" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("email") & "")
                ws.Range("L" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("Category") & "")
                ws.Range("M" & x).FormulaR1C1() = Trim(rcdset4.Tables(0).Rows(i).Item("BUSINESS") & "")
                ws.Range("N" & x).NumberFormat = "@"
                If Trim(rcdset4.Tables(0).Rows(i).Item("DOB") & "") <> "" Then
                    ws.Range("N" & x).FormulaR1C1() = Select_Date(rcdset4.Tables(0).Rows(i).Item("DOB"))
                End If
                ws.Range("O" & x).FormulaR1C1() = Trim(Trim(rcdset4.Tables(0).Rows(i).Item("BGROUP") & "")) & ""
                i = i + 1
                x = x + 1
            End If
        Loop
        ' Because x ends one past the last data row, this range and the later A1:Q ranges also
        ' cover one empty row.
        ws.Range("A1:Q" & x).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        rcdset4.Clear()
        rcdset4 = Nothing
        ' The dataset has already been filled and cleared, so the connection is no longer needed
        ' for this export.
        con.Close()
        ws.Columns(1).ColumnWidth = 5
        ws.Columns(2).ColumnWidth = 12
        ws.Columns(3).ColumnWidth = 12
        ws.Columns(4).ColumnWidth = 12
        ws.Columns(5).ColumnWidth = 7
        ws.Columns(6).ColumnWidth = 7
        ws.Columns(7).ColumnWidth = 7
        ws.Columns(8).ColumnWidth = 7
        ws.Columns(9).ColumnWidth = 7
        ws.Columns(10).ColumnWidth = 7
        ws.Columns(11).ColumnWidth = 10
        ws.Columns(12).ColumnWidth = 10
        ws.Columns(13).ColumnWidth = 10
        ws.Columns(14).ColumnWidth = 10
        ws.Columns(15).ColumnWidth = 6
        ' A width of 0 hides columns P and Q, which are inside the formatted A:Q ranges but have
        ' no headers.
        ws.Columns(16).ColumnWidth = 0
        ws.Columns(17).ColumnWidth = 0
        ' The timestamp gives a name that is unique to the second, in the form ADDRESS-BOOK
        ' followed by ddMMyyyy HHmmss.
        On Error Resume Next
        SortedOn = SortedOn & Format(Now, "ddMMyyyy HHmmss")
        If fsoo.FileExists("c:\Reports\" & SortedOn & "_Master.xls") Then
            ' Retries the delete until it succeeds. After each failure, the user is asked to close
            ' the file before the next attempt. Err.Clear runs before each try so that an earlier
            ' error is not read as a new failure.
            Do While 1
                Err.Clear()
                Kill("c:\Reports\" & SortedOn & "_Master.xls")
                If Err.Number = 0 Then
                    Exit Do
                Else
                    MsgBox("Please Close " & SortedOn & "_Master", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "File Already Opened")
                End If
            Loop
        End If
        ' Restores normal error raising, so a failure in the formatting or saving below stops the
        ' method.
        On Error GoTo 0
        fsoo = Nothing
        ws.Range("A1:Q" & x).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        ws.Range("A1:Z" & x).WrapText = True

        ' Row 1 repeats on every printed page. The footer shows the current page over the total
        ' page count.
        With ws.PageSetup
            .BlackAndWhite = True
            .PrintArea = "A1:Q" & x
            .PrintTitleRows = "1:1"
            .TopMargin = App_Excel.InchesToPoints(0.5)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            .RightFooter = "PAGE &P/&N"
            .LeftMargin = App_Excel.InchesToPoints(0.15)
            .RightMargin = App_Excel.InchesToPoints(0.15)
            .PaperSize = Excel.XlPaperSize.xlPaperA4
            .Orientation = Excel.XlPageOrientation.xlLandscape
        End With
        App_Excel.ActiveWindow.DisplayGridlines = False
        ' The workbook is saved under the timestamped name before the temporary file is deleted,
        ' so the Kill removes only the empty Details file and not the report.
        wb.SaveAs("C:\reports\" & SortedOn & ".xls", 1)
        wb.Save()
        Kill(tmp_ReportPath)
    End Sub


End Class
