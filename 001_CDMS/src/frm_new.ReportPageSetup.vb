' Finishes Excel reports that other form code has already filled into the shared workbook `wb` and
' sheet `ws`, then saves them under C:\Reports and deletes the temporary workbook file. Each of
' the three page-setup routines sets zoom, margins, footers and print options. Each then builds a
' timestamped file name in `heading` and clears any existing file of that name before saving. They
' depend on `App_Excel`, `wb`, `ws`, `last_col`, `CurrentRow_No` and `tmp_ReportPath` being set
' beforehand. The report date textboxes also get Enter-to-Tab navigation and length and format
' checks.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.StringReader

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finishes the patient prescription report: it borders the used area, sets portrait
    ''' black-and-white printing and saves under a fixed "Patient Prescription" name, overwriting
    ''' whatever `heading` held before.
    ''' </summary>
    Sub Page_SetUp_PatientDetail()
        Dim FSO As Scripting.FileSystemObject
        Dim Result As Boolean

        ws.Range("A3:L" & last_col).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        App_Excel.ActiveWindow.Zoom = 100
        ws.PageSetup.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        With ws.PageSetup
            .LeftFooter = Format(Now, "dd-MMM-yyyy hh:mm tt")
            .HeaderMargin = App_Excel.InchesToPoints(0.75)
            .FooterMargin = App_Excel.InchesToPoints(0.75)
            .TopMargin = App_Excel.InchesToPoints(0.75)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            ' In Excel footer codes, &P is the current page number and &N the total page count.
            .RightFooter = "PAGE &P/&N"
            .LeftMargin = App_Excel.InchesToPoints(0.2)
            .RightMargin = App_Excel.InchesToPoints(0.2)
            .Orientation = Excel.XlPageOrientation.xlPortrait
            .BlackAndWhite = True
        End With
        App_Excel.ActiveWindow.DisplayGridlines = False
        ' The format string keeps its surrounding spaces, so the file name reads "Patient
        ' Prescription ddMMyyyy HHmmss .xls", with a space before the extension.
        heading = "Patient Prescription" & Format(Now, " ddMMyyyy HHmmss ")
        FSO = New Scripting.FileSystemObjectClass
        ' Errors are suppressed so that a failed Kill sets Err instead of throwing. The loop then
        ' retries after each prompt until the delete succeeds, which blocks while the file is
        ' still open.
        On Error Resume Next
        If FSO.FileExists("c:\Reports\" & heading & ".xls") Then
            While Result = False
                Err.Clear()
                Kill("c:\Reports\" & heading & ".xls")
                If Err.Number = 0 Then
                    Result = True
                    Exit While
                Else
                    MsgBox("Please Close " & heading, MsgBoxStyle.Critical, "File Already Opened")
                End If
            End While
        End If
        ' Normal error handling returns here, so a failure in SaveAs or Kill below raises an
        ' error.
        On Error GoTo 0
        FSO = Nothing

        ' After SaveAs, the workbook belongs to the new file, so `tmp_ReportPath` can be deleted.
        ' This relies on `tmp_ReportPath` being the file the workbook was opened from.
        wb.SaveAs(Filename:="C:\reports\" & heading & ".xls")
        wb.Save()
        Kill(tmp_ReportPath)

    End Sub
    ''' <summary>
    ''' Same flow as Page_SetUp_PatientDetail, but no borders are drawn and the right footer is
    ''' fixed text instead of page numbers.
    ''' </summary>
    Sub Page_SetUp()
        Dim FSO As Scripting.FileSystemObject
        Dim Result As Boolean
        App_Excel.ActiveWindow.Zoom = 100
        ws.PageSetup.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        With ws.PageSetup
            .LeftFooter = Format(Now, "dd-MMM-yyyy hh:mm tt")
            .RightFooter = "www.clinicreports.example"
            .HeaderMargin = App_Excel.InchesToPoints(0.75)
            .FooterMargin = App_Excel.InchesToPoints(0.75)
            .TopMargin = App_Excel.InchesToPoints(0.75)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            .LeftMargin = App_Excel.InchesToPoints(0.2)
            .RightMargin = App_Excel.InchesToPoints(0.2)
            .Orientation = Excel.XlPageOrientation.xlPortrait
            .BlackAndWhite = True
        End With
        App_Excel.ActiveWindow.DisplayGridlines = False
        heading = "Patient Prescription" & Format(Now, " ddMMyyyy HHmmss ")
        FSO = New Scripting.FileSystemObjectClass
        On Error Resume Next
        If FSO.FileExists("c:\Reports\" & heading & ".xls") Then
            While Result = False
                Err.Clear()
                Kill("c:\Reports\" & heading & ".xls")
                If Err.Number = 0 Then
                    Result = True
                    Exit While
                Else
                    MsgBox("Please Close " & heading, MsgBoxStyle.Critical, "File Already Opened")
                End If
            End While
        End If
        On Error GoTo 0
        FSO = Nothing

        wb.SaveAs(Filename:="C:\reports\" & heading & ".xls")
        wb.Save()
        Kill(tmp_ReportPath)

    End Sub
    ''' <summary>
    ''' Finishes list-style reports over A1 to column `last_col`, row `CurrentRow_No`. Unlike the
    ''' other two routines, it appends the timestamp to the existing `heading`, so the caller must
    ''' set `heading` first, and a second call would stack two timestamps.
    ''' </summary>
    Public Sub Page_SetUp_List()
        Dim FSO As Scripting.FileSystemObject
        Dim Result As Boolean
        ' Builds the range address from `last_col` and `CurrentRow_No`. For example, column "H"
        ' and row 25 give "A1:H25".
        ws.Range("A1:" & last_col & CurrentRow_No).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        ws.Range("A1:" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
        App_Excel.ActiveWindow.Zoom = 100
        ' Prints at 80% scale while the on-screen window stays at 100%.
        ws.PageSetup.Zoom = 80
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.Range("A1:" & last_col & CurrentRow_No).WrapText = True
        With ws.PageSetup
            .PrintArea = "A1:" & last_col & CurrentRow_No
            ' Repeats rows 1 to 3 on every printed page, matching the frozen panes set below.
            .PrintTitleRows = "1:3"
            .LeftFooter = Format(Now, "dd-MMM-yyyy hh:mm tt")
            .HeaderMargin = App_Excel.InchesToPoints(0.25)
            .FooterMargin = App_Excel.InchesToPoints(0.25)
            .TopMargin = App_Excel.InchesToPoints(0.75)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            .RightFooter = "PAGE &P/&N"
            .LeftMargin = App_Excel.InchesToPoints(0.75)
            .RightMargin = App_Excel.InchesToPoints(0.25)
            .BlackAndWhite = True
            ' Orientation and colour follow the form's radio buttons, so the fixed BlackAndWhite
            ' setting above is always overridden.
            If Rdb_Portrait.Checked = True Then
                .Orientation = Excel.XlPageOrientation.xlPortrait
            Else
                .Orientation = Excel.XlPageOrientation.xlLandscape
            End If
            If Rdb_Colored.Checked = True Then
                .BlackAndWhite = False
            Else
                .BlackAndWhite = True
            End If
        End With

        App_Excel.ActiveWindow.DisplayGridlines = False
        ' Freezing with A4 active locks rows 1 to 3 on screen.
        ws.Range("A4").Activate()
        App_Excel.ActiveWindow.FreezePanes = True
        heading = heading & Format(Now, " ddMMyyyy HHmmss ")
        FSO = New Scripting.FileSystemObjectClass
        On Error Resume Next
        If FSO.FileExists("c:\Reports\" & heading & ".xls") Then
            While Result = False
                Err.Clear()
                Kill("c:\Reports\" & heading & ".xls")
                If Err.Number = 0 Then
                    Result = True
                    Exit While
                Else
                    MsgBox("Please Close " & heading, MsgBoxStyle.Critical, "File Already Opened")
                End If
            End While
        End If
        On Error GoTo 0
        FSO = Nothing
        wb.SaveAs(Filename:="C:\reports\" & heading & ".xls")
        wb.Save()
        Kill(tmp_ReportPath)

    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab keystroke, which moves focus to the next control.
    ''' </summary>
    Private Sub txt_rptfrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_rptfrom.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Accepts an empty field, or a trimmed four-character entry, without further checks. Any other
    ''' trimmed entry shorter than 10 characters is rejected: the field is cleared and refocused.
    ''' </summary>
    Private Sub txt_rptfrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_rptfrom.Validating
        Try
            If txt_rptfrom.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_rptfrom.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_rptfrom.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_rptfrom.Focus()
                txt_rptfrom.Text = ""
                Exit Sub
            ElseIf Len(txt_rptfrom.Text) = 10 Then
                ' An impossible or non-numeric date makes ParseExact throw, and the Catch handles
                ' it. The IsDate test itself has no effect.
                If Not IsDate(DateTime.ParseExact(Mid(txt_rptfrom.Text, 1, 2) & Mid(txt_rptfrom.Text, 4, 2) & Mid(txt_rptfrom.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            ' The same reaction as for a short entry: the user is warned, the text is cleared and
            ' the field is refocused. `e.Cancel` is not set.
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_rptfrom.Text = ""
            txt_rptfrom.Focus()
        End Try
    End Sub

    Private Sub txt_rpto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_rpto.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Same rules as `txt_rptfrom_Validating`, applied to the report end-date field.
    ''' </summary>
    Private Sub txt_rpto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_rpto.Validating
        Try
            If txt_rpto.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_rpto.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_rpto.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_rpto.Focus()
                txt_rpto.Text = ""
                Exit Sub
            ElseIf Len(txt_rpto.Text) = 10 Then
                ' Characters 1-2, 4-5 and 7-10 become day, month and year, and a bad value throws
                ' into the Catch below.
                If Not IsDate(DateTime.ParseExact(Mid(txt_rpto.Text, 1, 2) & Mid(txt_rpto.Text, 4, 2) & Mid(txt_rpto.Text, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_rpto.Text = ""
            txt_rpto.Focus()
        End Try
    End Sub
End Class
