' Stand-in for the COM interop of the Excel host program (Microsoft.Office.Interop.Excel), which
' can't be had here. Only the members CDMS calls. Cell values are kept by address; SaveAs and Save
' write the used cells to the named file as tab-separated text (one line per row, a tab between
' columns), so a report's content can be read. Visible, printing and formatting are accepted and
' do nothing.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
        xlVAlignTop = -4160
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlPaperSize
        xlPaperA4 = 9
    End Enum

    Public Enum XlBuiltInDialog
        xlDialogPrint = 8
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
        Public ReadOnly Property ActiveWindow As New Window
        Public ReadOnly Property Dialogs As New Dialogs

        Public Function InchesToPoints(Inches As Double) As Double
            Return Inches * 72
        End Function
    End Class

    Public Class Workbooks
        ' Opens the file as a one-sheet workbook. A file this stand-in saved earlier (tab-separated
        ' text) is read back into the cells; an empty file gives an empty sheet.
        Public Function Open(Filename As String) As Workbook
            Dim wb As New Workbook With {.FullName = Filename}
            Dim lines = File.ReadAllLines(Filename)
            For r = 0 To lines.Length - 1
                Dim fields = lines(r).Split(ControlChars.Tab)
                For c = 0 To fields.Length - 1
                    If fields(c) <> "" Then wb.ActiveSheet.SetCell(r + 1, c + 1, fields(c))
                Next
            Next
            Return wb
        End Function
    End Class

    Public Class Workbook
        Public Property FullName As String
        Public ReadOnly Property ActiveSheet As New Worksheet

        ' The workbook has one sheet, Worksheets(1).
        Public ReadOnly Property Worksheets(Index As Object) As Worksheet
            Get
                If CInt(Index) <> 1 Then Throw New ArgumentOutOfRangeException("Index")
                Return ActiveSheet
            End Get
        End Property

        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing,
                          Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                          Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As Object = Nothing, Optional ConflictResolution As Object = Nothing,
                          Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing,
                          Optional TextVisualLayout As Object = Nothing, Optional Local As Object = Nothing)
            If Filename IsNot Nothing Then FullName = CStr(Filename)
            Save()
        End Sub

        Public Sub Save()
            File.WriteAllLines(FullName, ActiveSheet.UsedRows())
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly cells As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        ' Merged areas (row1, col1, row2, col2): as in Excel, only the top-left cell holds a value.
        Private ReadOnly merged As New List(Of Integer())
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property HPageBreaks As New HPageBreaks

        Public Sub Activate()
        End Sub

        ' An address in A1 style, any case, "$" allowed: one cell ("B7") or a block ("A1:Q5").
        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Dim parts = CStr(Cell1).Split(":"c)
                If parts.Length > 2 Then Throw New ArgumentException("Bad range address: " & CStr(Cell1))
                Dim a = ParseCell(parts(0)), b = ParseCell(parts(parts.Length - 1))
                Return New Range(Me, Math.Min(a(0), b(0)), Math.Min(a(1), b(1)), Math.Max(a(0), b(0)), Math.Max(a(1), b(1)))
            End Get
        End Property

        ' One whole column, by number (1 is column A).
        Public ReadOnly Property Columns(Index As Object) As Range
            Get
                Return New Range(Me, 1, CInt(Index), 1048576, CInt(Index))
            End Get
        End Property

        Private Shared Function ParseCell(address As String) As Integer()
            Dim m = Regex.Match(address.Trim(), "^\$?([A-Za-z]{1,3})\$?([0-9]+)$")
            If Not m.Success Then Throw New ArgumentException("Bad cell address: " & address)
            Dim col = 0
            For Each ch In m.Groups(1).Value.ToUpperInvariant()
                col = col * 26 + (AscW(ch) - 64)
            Next
            Return {CInt(m.Groups(2).Value), col}
        End Function

        Friend Function GetCell(row As Integer, col As Integer) As Object
            Dim v As Object = Nothing
            cells.TryGetValue(Tuple.Create(row, col), v)
            Return v
        End Function

        Friend Sub Merge(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            merged.Add({row1, col1, row2, col2})
            For r = row1 To row2
                For c = col1 To col2
                    If r <> row1 OrElse c <> col1 Then cells.Remove(Tuple.Create(r, c))
                Next
            Next
        End Sub

        Friend Sub SetCell(row As Integer, col As Integer, value As Object)
            For Each m In merged
                If row >= m(0) AndAlso row <= m(2) AndAlso col >= m(1) AndAlso col <= m(3) AndAlso (row <> m(0) OrElse col <> m(1)) Then Return
            Next
            If value Is Nothing OrElse TypeOf value Is String AndAlso CStr(value) = "" Then
                cells.Remove(Tuple.Create(row, col))
            Else
                cells(Tuple.Create(row, col)) = value
            End If
        End Sub

        Friend Shared Function CellText(value As Object) As String
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Function

        ' Rows 1 to the last used row, columns 1 to the last used column, tab between columns.
        ' Tabs and line breaks inside a cell become spaces.
        Friend Function UsedRows() As List(Of String)
            Dim maxRow = 0, maxCol = 0
            For Each k In cells.Keys
                maxRow = Math.Max(maxRow, k.Item1)
                maxCol = Math.Max(maxCol, k.Item2)
            Next
            Dim lines As New List(Of String)
            For r = 1 To maxRow
                Dim fields(maxCol - 1) As String
                For c = 1 To maxCol
                    fields(c - 1) = Regex.Replace(CellText(GetCell(r, c)), "\r\n|[\t\r\n]", " ")
                Next
                lines.Add(String.Join(ControlChars.Tab, fields))
            Next
            Return lines
        End Function
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row1, col1, row2, col2 As Integer

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.sheet = sheet : Me.row1 = row1 : Me.col1 = col1 : Me.row2 = row2 : Me.col2 = col2
        End Sub

        ' Reading gives the top-left cell's value (Nothing when empty); setting sets every cell.
        ' As in Excel, a leading apostrophe only marks the entry as text and is not part of the value.
        Public Property Value As Object
            Get
                Return sheet.GetCell(row1, col1)
            End Get
            Set(v As Object)
                If TypeOf v Is String AndAlso CStr(v).StartsWith("'") Then v = CStr(v).Substring(1)
                For r = row1 To row2
                    For c = col1 To col2
                        sheet.SetCell(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public Property FormulaR1C1 As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = v
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return Worksheet.CellText(Value)
            End Get
        End Property

        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        Public ReadOnly Property Interior As New Interior
        Private merge As Object

        ' Setting True merges the block: its other cells lose their values and take none later.
        Public Property MergeCells As Object
            Get
                Return merge
            End Get
            Set(v As Object)
                merge = v
                If CBool(v) Then sheet.Merge(row1, col1, row2, col2)
            End Set
        End Property
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        Public Property NumberFormat As Object
        Public Property WrapText As Object

        Public Function BorderAround(Optional LineStyle As Object = Nothing, Optional Weight As Object = Nothing,
                                     Optional ColorIndex As Object = Nothing, Optional Color As Object = Nothing) As Object
            Return Nothing
        End Function

        Public Function Activate() As Object
            Return Nothing
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
        Public Property ColorIndex As Object
        Public Property Name As Object
        Public Property Size As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

    Public Class PageSetup
        Public Property Zoom As Object
        Public Property BlackAndWhite As Object
        Public Property Orientation As Object
        Public Property PaperSize As Object
        Public Property PrintArea As Object
        Public Property PrintTitleRows As Object
        Public Property LeftFooter As Object
        Public Property RightFooter As Object
        Public Property TopMargin As Object
        Public Property BottomMargin As Object
        Public Property LeftMargin As Object
        Public Property RightMargin As Object
        Public Property HeaderMargin As Object
        Public Property FooterMargin As Object
    End Class

    Public Class HPageBreaks
        Public Function Add(Before As Object) As Object
            Return Nothing
        End Function
    End Class

    Public Class Window
        Public Property Zoom As Object
        Public Property DisplayZeros As Object
        Public Property DisplayGridlines As Object
        Public Property FreezePanes As Object
    End Class

    Public Class Dialogs
        Default Public ReadOnly Property Item(Index As XlBuiltInDialog) As Dialog
            Get
                Return New Dialog
            End Get
        End Property
    End Class

    Public Class Dialog
        ' No printer here: the dialog reports Cancel (False) and nothing is printed.
        Public Function Show() As Boolean
            Return False
        End Function
    End Class

End Namespace
