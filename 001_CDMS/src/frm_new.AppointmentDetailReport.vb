' Builds the appointment detail report: it reads the filter controls on the form, queries
' appointments joined to the doctor's login record, and writes the rows to a new Excel workbook
' grouped under each doctor's name. The heading writers set up title, date-range and column-header
' rows and leave CurrentRow_No at the header row, so the data loop continues from there.
' Form-level state such as ws, wb, heading, last_col, CurrentRow_No, check_flag and rp_flag is
' shared between these methods and the callers that read the flags afterwards.
Imports System.Data.OleDb

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Public Sub Daily_Appointment_report()
        ' A from date shorter than ten characters stops the report before any query runs, and
        ' check_flag tells the caller that nothing was produced.
        If Len(txt_rptfrom.Text) < 10 Then
            MessageBox.Show("Invalid From Date")
            check_flag = True
            Exit Sub
        End If
        Dim ds As DataSet = New DataSet
        Dim str11 As String
        Dim x As Integer

        str11 = ""
        ' Starting with an always-true condition lets every optional filter below be appended with
        ' a leading " and ", whichever of them are present.
        str11 = " 1=1 "
        If Trim(cmb_rp_type.Text) <> "" Then
            str11 = str11 & " and appmt_type='" & Replace(Trim(cmb_rp_type.Text), "'", "''") & "'"
        End If
        If Trim(cmb_rp_shift.Text) <> "" Then
            ' Only the first letter of the chosen shift, upper-cased, is compared, so "Morning"
            ' matches a stored "M".
            str11 = str11 & " and appmt_shift='" & Replace(UCase(Microsoft.VisualBasic.Left(cmb_rp_shift.Text, 1)), "'", "''") & "'"
        End If
        If Trim(cmb_doctor4.Text) <> "" Then
            ' The doctor filter uses the combo box's bound value without quotes, so it is compared
            ' with appmt_drname as a number, the same key joined to login_srno.
            str11 = str11 & " and appmt_drname =" & Trim(cmb_doctor4.SelectedValue) & ""
        End If
        Dim str As String
        ' Both dates must be complete to use a range; otherwise only the single from date is
        ' queried. rp_flag is set only in the range case.
        If Len(txt_rpto.Text) = 10 And Len(txt_rptfrom.Text) = 10 Then
            str = ""
            str = "Select appointment.*,login.doctor_name from appointment,login where appointment.appmt_drname=login.login_srno and " & _
            " appmt_date >='" & Replace(Module1.Insert_Date(txt_rptfrom.Text), "'", "''") & "' and  appmt_date <='" & Replace(Module1.Insert_Date(txt_rpto.Text), "'", "''") & _
            "' and " & str11 & _
            " order by appmt_drname,appmt_date,appmt_time"
            rp_flag = True
        Else
            str = "Select appointment.*,login.doctor_name from appointment,login where appointment.appmt_drname=login.login_srno and appmt_date='" & _
            Replace(Module1.Insert_Date(txt_rptfrom.Text), "'", "''") & "' and " & str11 & _
            " order by appmt_drname,appmt_date,appmt_time"
        End If

        ds = New DataSet
        ds = Module1.Getdata(str)
        heading = "Daily Patient Appointment Detail"

        ' An empty result exits before any file or workbook is created.
        If ds.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        Else

        End If


        ''''''''''''''''''''''''''''''''''''' NEW REPORT START ''''''''''''''''''''''

        Module1.tmp_ReportPath = "C:\Reports\Details.xls"
        Dim fs As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
        Dim tmp_cnt As Integer = 0
        ' Existing files are never overwritten: if Details.xls and Details1.xls both exist, the
        ' loop stops at Details2.xls.
        Do While fs.FileExists(tmp_ReportPath)
            tmp_cnt += 1
            Module1.tmp_ReportPath = "C:\Reports\Details" & tmp_cnt & ".xls"

        Loop

        ' Opening for output and closing at once leaves an empty file at the chosen path, which
        ' Excel then opens as the workbook to fill.
        FileOpen(12, Module1.tmp_ReportPath, OpenMode.Output)
        FileClose()


        wb = App_Excel.Workbooks.Open(Module1.tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet

        Dim NewRow_No As Integer
        CurrentRow_No = 1
        ' The heading writer resets CurrentRow_No to the header row (3), so the increment below
        ' places the first doctor band on row 4.
        Write_Headings_Appointment()

        CurrentRow_No = CurrentRow_No + 1
        NewRow_No = CurrentRow_No

        Dim docts As String

        ' x starts at zero as an uninitialised Integer. Each pass of this loop writes one doctor
        ' band in merged columns A to G, followed by that doctor's appointments on the rows below
        ' it.
        Do While x < ds.Tables(0).Rows.Count
            docts = Trim(ds.Tables(0).Rows(x)("appmt_drname") & "")

            ws.Range("A" & CurrentRow_No & ":" & "G" & CurrentRow_No).MergeCells = True
            ws.Range("A" & CurrentRow_No & ":" & "G" & CurrentRow_No).Font.Bold = True
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(x)("doctor_name") & "")
            ' The inner loop runs while the row still belongs to the current doctor; a change of
            ' appmt_drname returns control to the outer loop for the next band.
            While Trim(ds.Tables(0).Rows(x)("appmt_drname") & "") = docts
                CurrentRow_No = CurrentRow_No + 1
                ' Text format stops Excel from re-interpreting the formatted date or time as its
                ' own value.
                ws.Range("A" & CurrentRow_No).NumberFormat = "@"
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = Module1.Select_Date(Trim(ds.Tables(0).Rows(x)("appmt_date") & ""))
                ws.Range("B" & CurrentRow_No).NumberFormat = "@"
                If Trim(ds.Tables(0).Rows(x)("appmt_time") & "") <> "" Then
                    ' A four-character time such as "0930" becomes "09:30" by joining the first
                    ' two and last two characters.
                    ws.Range("B" & CurrentRow_No).FormulaR1C1 = Microsoft.VisualBasic.Left(ds.Tables(0).Rows(x)("appmt_time"), 2) & ":" & Microsoft.VisualBasic.Right(ds.Tables(0).Rows(x)("appmt_time"), 2)
                End If
                Dim sft As String
                sft = Trim(ds.Tables(0).Rows(x)("appmt_shift") & "")
                ' The raw shift code is written first and then replaced for the four known codes,
                ' so any other code stays visible as stored.
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(x)("appmt_shift") & "")
                Select Case sft
                    Case "M"
                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Morning"
                    Case "A"
                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "After Noon"
                    Case "E"
                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Evening"
                    Case "N"
                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Night"

                End Select

                ws.Range("D" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(x)("appmt_type") & "")
                ws.Range("E" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(x)("appmt_with") & "")
                ws.Range("F" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(x)("appmt_email") & "")
                ws.Range("G" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(x)("appmt_contact") & "")

                x = x + 1
                ' Exit Do leaves the outer loop as well, so the While test is never evaluated with
                ' x past the last row. Skipping the spacing increment also leaves CurrentRow_No on
                ' the last data row.
                If x = ds.Tables(0).Rows.Count Then Exit Do

            End While

            CurrentRow_No = CurrentRow_No + 1
        Loop

        ds.Clear()
        ds = Nothing

        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.PageSetup.Zoom = 85

        With ws
            ' Wrapping covers everything from the title row through the last written row.
            .Range("A1:G" & CurrentRow_No).WrapText = True
        End With

        Page_SetUp_List()

        ''''''''''''''''''''''''''''''''' NEW REPORT END ''''''''''''''''''''''''''''''


    End Sub
    ''' <summary>
    ''' Lays out the appointment headings: a merged bold title in row 1, the date range in row 2,
    ''' and shaded, bold, centred column captions in row 3, with column widths set through those
    ''' cells. It sets last_col to "G" so the merged ranges span all seven data columns.
    ''' </summary>
    Private Sub Write_Headings_Appointment()

        CurrentRow_No = 3



        ws.Range("A" & CurrentRow_No).ColumnWidth = 10

        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Date"

        ws.Range("B" & CurrentRow_No).ColumnWidth = 5

        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Time"

        ws.Range("C" & CurrentRow_No).ColumnWidth = 10

        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Shift"

        ws.Range("D" & CurrentRow_No).ColumnWidth = 10
        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Patient Type"

        ws.Range("E" & CurrentRow_No).ColumnWidth = 25

        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Name"

        ws.Range("F" & CurrentRow_No).ColumnWidth = 15

        ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Email"

        ws.Range("G" & CurrentRow_No).ColumnWidth = 10

        ws.Range("G" & CurrentRow_No).FormulaR1C1 = "Contact No."

        last_col = "G"
        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True

        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A2:" & last_col & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading
        ' The caption uses the raw text of both date boxes, even when the query above used only
        ' the from date.
        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).Interior.Color = RGB(192, 192, 192)
        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).Font.Bold = True

    End Sub

    ''' <summary>
    ''' Uses the same three-row layout for a six-column fee report that ends at column F, with
    ''' CurrentRow_No again left at 3 for the caller's data rows.
    ''' </summary>
    Private Sub Write_Headings_Fees()


        CurrentRow_No = 3


        ws.Range("A" & CurrentRow_No).ColumnWidth = 10

        ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Date"

        ws.Range("B" & CurrentRow_No).ColumnWidth = 10

        ws.Range("B" & CurrentRow_No).FormulaR1C1 = "Reg No."

        ws.Range("C" & CurrentRow_No).ColumnWidth = 20

        ws.Range("C" & CurrentRow_No).FormulaR1C1 = "Name"

        ws.Range("D" & CurrentRow_No).ColumnWidth = 10

        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "Fees Amt."

        ws.Range("E" & CurrentRow_No).ColumnWidth = 10
        ws.Range("E" & CurrentRow_No).FormulaR1C1 = "Package Receipt"

        ws.Range("F" & CurrentRow_No).ColumnWidth = 10

        ws.Range("F" & CurrentRow_No).FormulaR1C1 = "Total"

        last_col = "F"
        ws.Range("A1:" & last_col & "1").MergeCells = True
        ws.Range("A2:" & last_col & "2").MergeCells = True

        ws.Range("A1:" & last_col & "1").Font.Bold = True
        ws.Range("A1:" & last_col & "2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A2:" & last_col & "2").Font.Size = 9
        ws.Range("A1").FormulaR1C1 = heading
        ws.Range("A2").FormulaR1C1 = "From Date : " & txt_rptfrom.Text & " To Date : " & txt_rpto.Text

        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).Interior.Color = RGB(192, 192, 192)
        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ws.Range("A" & CurrentRow_No & ":" + last_col & CurrentRow_No).Font.Bold = True

    End Sub
End Class
