Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the daily patient list in a new workbook. Each doctor gets one bold row across A to
    ''' F, followed by one row per patient visit. Both date boxes must hold at least 10 characters.
    ''' If they don't, or if no row matches, check_flag is set to True and nothing is written.
    ''' </summary>
    Sub daily_pt_report()
        If Len(txt_rpto.Text) < 10 Or Len(txt_rptfrom.Text) < 10 Then
            MessageBox.Show("Fill Date")
            check_flag = True
        Else

            Dim ds As New DataSet
            Dim strsql As String = ""
            Dim strwhere As String

            strwhere = ""
            strwhere = " 1=1 "

            ' Only the first letter of the shift is sent, upper-cased, so a shift typed as
            ' "morning" filters on 'M'.
            If Trim(cmb_rp_shift.Text) <> "" Then
                strwhere = strwhere + " and registration_d.shift='" + UCase(Microsoft.VisualBasic.Left(cmb_rp_shift.Text, 1)) + "'"
            End If

            If Trim(cmb_doctor4.Text) <> "" Then
                strwhere = strwhere + " and registration_d.check_by =" & Val(cmb_doctor4.SelectedValue) & ""
            End If

            ' The loops below depend on the ORDER BY on check_by, examination date and reg_no.
            ' Each doctor's rows must sit next to each other, and so must each patient's rows for
            ' one date.
            strsql = "Select Registration.*,registration_d.reg_no,registration_d.examination_date,registration_d.fees,registration_d.check_by,registration_d.shift,login.doctor_name from registration ,registration_d,login where registration_d.check_by=login.login_srno and " & _
                     " registration_d.examination_date >='" & Insert_Date(txt_rptfrom.Text) & "'" & _
                     "and registration_d.examination_date <='" & Insert_Date(txt_rpto.Text) & "'" & _
                     "and registration_d.reg_no=registration.reg_no and " & strwhere & " order by  registration_d.check_by,registration_d.examination_date,registration_d.reg_no "
            ds = New DataSet
            ds = Getdata(strsql)
            heading = "Daily Patient Summary"
            If ds.Tables(0).Rows.Count <= 0 Then
                MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
                check_flag = True
                Exit Sub
            End If

            ' The first free name is taken: Details.xls, then Details1.xls, Details2.xls and so
            ' on. FileOpen in Output mode creates an empty file at that path, and FileClose closes
            ' it before Excel opens it.
            tmp_ReportPath = "C:\Reports\Details.xls"
            Dim oFile As Scripting.FileSystemObject
            oFile = New Scripting.FileSystemObject

            Dim inti As Integer = 0
            Do While oFile.FileExists(tmp_ReportPath) = True
                inti = inti + 1
                tmp_ReportPath = "C:\Reports\Details" & inti & ".xls"
            Loop
            FileOpen(12, tmp_ReportPath, OpenMode.Output)
            FileClose()

            wb = App_Excel.Workbooks.Open(tmp_ReportPath)
            wb.Worksheets(1).Activate()
            ws = wb.ActiveSheet()

            ' Write_Headings sets CurrentRow_No to 3 whatever it holds here. The increment after
            ' the call makes row 4 the first data row.
            CurrentRow_No = 1
            Write_Headings()
            CurrentRow_No = CurrentRow_No + 1
            Dim i As Integer
            Dim doc_code As String
            Dim rnum As String
            Dim rd As String

            ' i starts at 0, the VB default. Each outer pass writes one doctor row on the current
            ' row for a run of equal check_by values.
            Do While i < ds.Tables(0).Rows.Count

                ' doc_code holds Val of check_by as a string, so a check_by of 3 compares as "3"
                ' against each following row.
                doc_code = Val(ds.Tables(0).Rows(i).Item("check_by") & "")
                ws.Range("A" & CurrentRow_No & ":" & "F" & CurrentRow_No).MergeCells = True
                ws.Range("A" & CurrentRow_No & ":" & "F" & CurrentRow_No).Font.Bold = True
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("doctor_name") & "")

                Do While doc_code = ds.Tables(0).Rows(i).Item("check_by") & ""
                    CurrentRow_No = CurrentRow_No + 1
                    ' The leading apostrophe makes Excel keep the registration number as text. The
                    ' "@" format on E does the same for the date string.
                    ws.Range("A" & CurrentRow_No).FormulaR1C1 = "'" + Trim(ds.Tables(0).Rows(i).Item("registration.reg_no") & "")
                    ws.Range("E" & CurrentRow_No).NumberFormat = "@"
                    ws.Range("E" & CurrentRow_No).FormulaR1C1 = (Select_Date(ds.Tables(0).Rows(i).Item("examination_date") & ""))
                    rd = ds.Tables(0).Rows(i).Item("examination_date") & ""
                    rnum = Trim(ds.Tables(0).Rows(i).Item("registration.reg_no") & "")
                    ' Rows with the same reg_no and examination date share one sheet row. Columns
                    ' B to F are rewritten for each such row, so the values of the last one
                    ' remain.
                    Do While Trim(ds.Tables(0).Rows(i).Item("registration.reg_no") & "") = rnum And ds.Tables(0).Rows(i).Item("examination_date") & "" = rd
                        ws.Range("B" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("reg_initial") & "") + " " + Trim(ds.Tables(0).Rows(i).Item("reg_name") & "")
                        ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("reg_address") & "")
                        ws.Range("D" & CurrentRow_No).FormulaR1C1 = "'" + Trim(ds.Tables(0).Rows(i).Item("reg_contactno") & "")
                        ws.Range("F" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("fees") & "")
                        i = i + 1

                        ' Each nested loop exits as soon as i reaches the row count, so no level
                        ' reads past the last row, and the outer checks then end the whole report.
                        If i = ds.Tables(0).Rows.Count Then Exit Do
                    Loop

                    If i = ds.Tables(0).Rows.Count Then Exit Do
                Loop

                If i = ds.Tables(0).Rows.Count Then Exit Do

                ' Moves past the last patient row, so the next doctor row lands directly below
                ' with no blank row between groups.
                CurrentRow_No = CurrentRow_No + 1
            Loop
            ds.Clear()
            ds = Nothing

            ' These settings apply to Excel's active window, which is this workbook's after the
            ' Activate call above.
            App_Excel.ActiveWindow.Zoom = 100
            App_Excel.ActiveWindow.DisplayZeros = False

            ws.PageSetup.Zoom = 85
            ws.Range("A1:H" & CurrentRow_No).WrapText = True
            Page_SetUp_List()
        End If

    End Sub

    ''' <summary>
    ''' Lists follow-up visits in a new workbook, grouped by doctor, with follow-up date, reg no,
    ''' name, contact and email in A to E. It stops with check_flag True if a date box holds fewer
    ''' than 10 characters or no row matches.
    ''' </summary>
    Sub FollowUp()

        Dim ds As New DataSet
        Dim strsql, strwhere As String
        Dim i As Integer
        Dim doctor_code As String

        strwhere = ""
        strwhere = " 1=1 "
        If Len(txt_rptfrom.Text) < 10 Or Len(txt_rpto.Text) < 10 Then
            MessageBox.Show("fill from Date and To Date")
            check_flag = True
            Exit Sub
        End If
        If Trim(cmb_doctor4.Text) <> "" Then
            strwhere = strwhere + " and registration_d.check_by =" & Val(cmb_doctor4.SelectedValue) & ""
        End If

        strsql = ""
        ' Rows with an empty follow_up are excluded. Ordering by doctor_name and then follow_up
        ' keeps each doctor's rows together, sorted by follow-up date.
        strsql = "Select Registration_d.*,Registration.reg_name,Registration.reg_contactno,Registration.reg_emailid,login.doctor_name from Registration_d,Registration,login where registration_d.check_by=login.login_srno and  registration_d.reg_no=registration.reg_no " & _
                 " and registration_d.follow_up >='" & Insert_Date(txt_rptfrom.Text) & "' and  registration_d.follow_up <='" & Insert_Date(txt_rpto.Text) & "' and registration_d.follow_up<>'' and " & strwhere & " order by login.doctor_name,follow_up"

        rp_flag = True

        ds = New DataSet
        ds = Getdata(strsql)
        heading = "Follow Up Report"
        If ds.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Record For Printing", MsgBoxStyle.Information, "No Record")
            check_flag = True
            Exit Sub
        End If

        tmp_ReportPath = "C:\Reports\Details.xls"
        Dim oFile As Scripting.FileSystemObject
        oFile = New Scripting.FileSystemObject

        Dim intI As Integer = 0
        Do While oFile.FileExists(tmp_ReportPath) = True
            intI = intI + 1
            tmp_ReportPath = "C:\Reports\Details" & intI & ".xls"
        Loop
        FileOpen(12, tmp_ReportPath, OpenMode.Output)
        FileClose()

        wb = App_Excel.Workbooks.Open(tmp_ReportPath)
        wb.Worksheets(1).Activate()
        ws = wb.ActiveSheet()

        CurrentRow_No = 1
        ' Unlike daily_pt_report, the row pointer is raised at the top of each doctor group. The
        ' first doctor line therefore goes one row below wherever Write_Headings_Followup leaves
        ' CurrentRow_No.
        Write_Headings_Followup()

        Do While i < ds.Tables(0).Rows.Count
            CurrentRow_No = CurrentRow_No + 1
            doctor_code = Val(ds.Tables(0).Rows(i).Item("check_by") & "")
            ws.Range("A" & CurrentRow_No & ":" & "E" & CurrentRow_No).MergeCells = True
            ws.Range("A" & CurrentRow_No & ":" & "E" & CurrentRow_No).Font.Bold = True
            ws.Range("A" & CurrentRow_No).FormulaR1C1 = "Doctor Name: " & Trim(ds.Tables(0).Rows(i).Item("doctor_name") & "")

            ' Both sides go through Val here. The group continues while each row's check_by
            ' matches the doctor that opened it.
            Do While doctor_code = Val(ds.Tables(0).Rows(i).Item("check_by") & "")
                CurrentRow_No = CurrentRow_No + 1

                ' The text format keeps the follow-up date exactly as Select_Date returns it.
                ws.Range("A" & CurrentRow_No).NumberFormat = "@"
                ws.Range("A" & CurrentRow_No).FormulaR1C1 = Select_Date(Trim(ds.Tables(0).Rows(i).Item("follow_up") & ""))
                ws.Range("B" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("reg_no") & "")
                ws.Range("C" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("reg_name") & "")
                ' The apostrophe keeps the contact number as text, so leading zeros stay.
                ws.Range("D" & CurrentRow_No).FormulaR1C1 = "'" + Trim(ds.Tables(0).Rows(i).Item("reg_contactno") & "")
                ws.Range("E" & CurrentRow_No).FormulaR1C1 = Trim(ds.Tables(0).Rows(i).Item("reg_emailid") & "")
                i = i + 1
                If i = ds.Tables(0).Rows.Count Then Exit Do
            Loop

            If i = ds.Tables(0).Rows.Count Then Exit Do

        Loop
        ds.Clear()
        ds = Nothing


        App_Excel.ActiveWindow.Zoom = 100
        App_Excel.ActiveWindow.DisplayZeros = False


        ws.PageSetup.Zoom = 85
        ws.Range("A1:E" & CurrentRow_No).WrapText = True
        Page_SetUp_List()

    End Sub

End Class
