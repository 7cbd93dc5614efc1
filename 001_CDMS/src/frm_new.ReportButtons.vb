' Builds, shows and prints Excel reports and looks up a patient for the form. Prepare runs the
' builder chosen by the radio buttons, then reads the shared check_flag to decide whether the
' report succeeded; View and Print then act on the shared App_Excel instance. The two page-setup
' routines format worksheet ws up to CurrentRow_No and save workbook wb under c:\Reports with a
' timestamped name, so the report builders must fill ws, wb and the last-column value first. The
' patient lookup passes the chosen registration number through HelpCode to Show_reg_patient.
Imports Scripting

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form


    Private Sub btn_prepare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prepare.Click

        ' Prepare is disabled first so it cannot be clicked again while a report is being built.
        btn_prepare.Enabled = False

        ' Each option is tested on its own line, so every checked option runs its builder.
        If rdb_dwedfg.Checked Then general_para()
        If rdb_FUP.Checked Then FollowUp()
        If rdb_recby.Checked Then RecommendedBy()
        If rdb_drug.Checked Then Report_Drug()
        If rdb_company.Checked Then Report_Drug_summary()
        If rb_pres.Checked Then Report_All_presciption_new()
        If rb_appmt.Checked Then Daily_Appointment_report()
        If rb_dpr.Checked Then daily_pt_report()
        If rb_diag.Checked Then Report_Diagnosis()
        If rb_dcenter.Checked Then Report_Diagnosis_Center()
        If rdb_fees.Checked Then fees_receipt()

        ' check_flag is read as the failure signal left by the builder, and it is reset here so
        ' the next attempt starts clear. On success Prepare stays disabled until Cancel enables it
        ' again.
        If check_flag Then
            MessageBox.Show("Report Not Prepare")
            check_flag = False
            btn_prepare.Enabled = True
        Else
            MessageBox.Show("Report Prepare")
            btn_view.Enabled = True
            btn_print.Enabled = True
            btn_prepare.Enabled = False
            btn_view.Focus()
        End If

    End Sub

    Public Sub validate_control()

        Dim fromd, tod As String

        fromd = Insert_Date(txt_rptfrom.Text)
        tod = Insert_Date(txt_rpto.Text)

        ' The dates are compared only when both boxes hold exactly 10 characters; otherwise no
        ' message appears and flag is left as it was.
        If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then
            If Len(txt_rptfrom.Text) = 10 And Len(txt_rpto.Text) = 10 Then

                ' The checks read characters 1-4, 5-6 and 7-8 of the converted strings, so they
                ' assume a year, month, day layout. A from-year of 2024 against a to-year of 2023
                ' fails here.
                If CInt(Microsoft.VisualBasic.Left(fromd, 4)) > CInt(Microsoft.VisualBasic.Left(tod, 4)) Then
                    MsgBox("To Date Less Than From Date", MsgBoxStyle.Critical, "Invalid Data")
                    txt_rptfrom.Focus()
                    flag = True

                End If
                ' This check is reached only when the years are equal, so it compares months; for
                ' example, month 07 against month 03 fails.
                If CInt(Microsoft.VisualBasic.Left(fromd, 4)) = CInt(Microsoft.VisualBasic.Left(tod, 4)) And CInt(Mid(fromd, 5, 2)) > CInt(Mid(tod, 5, 2)) Then
                    MsgBox("To Date Less Than From Date", MsgBoxStyle.Critical, "Invalid Data")
                    txt_rptfrom.Focus()
                    flag = True

                End If
                ' With year and month equal, the day decides. flag is only ever set to True here,
                ' never cleared, so the caller must reset it.
                If CInt(Microsoft.VisualBasic.Left(fromd, 4)) = CInt(Microsoft.VisualBasic.Left(tod, 4)) And CInt(Mid(fromd, 5, 2)) = CInt(Mid(tod, 5, 2)) And CInt(Mid(fromd, 7, 2)) > CInt(Mid(tod, 7, 2)) Then
                    MsgBox("To Date Less Than From Date", MsgBoxStyle.Critical, "Invalid Data")
                    txt_rptfrom.Focus()
                    flag = True
                End If

            End If
        End If

    End Sub
    Private Sub btn_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_view.Click
        ' Any exception is discarded. If showing Excel fails, the next line is skipped and View
        ' stays enabled.
        Try

            App_Excel.Visible = True
            btn_view.Enabled = False

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try

            ' Both branches open Excel's print dialog; the only difference is that Excel is made
            ' visible first when it is hidden.
            If App_Excel.Visible = True Then
                App_Excel.Dialogs(Excel.XlBuiltInDialog.xlDialogPrint).Show()
            Else
                App_Excel.Visible = True
                App_Excel.Dialogs(Excel.XlBuiltInDialog.xlDialogPrint).Show()
            End If
            ' Both buttons are disabled once the dialog closes, whether or not anything was
            ' printed.
            btn_print.Enabled = False
            btn_view.Enabled = False

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Formats and saves the diagnosis report. last_col and CurrentRow_No must already describe the
    ''' filled area, because the borders, wrapping and print area all use them.
    ''' </summary>
    Public Sub Page_SetUp_Diagnosis()
        ' CurrentRow_No is joined into the address as text, so a value of 25 with last_col "H"
        ' gives "A1:H25".
        ws.Range("A1:" & last_col & CurrentRow_No).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        ws.Range("A1:" & last_col & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        App_Excel.ActiveWindow.Zoom = 100
        ws.PageSetup.Zoom = 80
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.Range("A1:" & last_col & CurrentRow_No).WrapText = True

        With ws.PageSetup
            .PrintArea = "A1:" & last_col & CurrentRow_No
            ' Rows 1 to 4 repeat at the top of every printed page.
            .PrintTitleRows = "1:4"
            .LeftFooter = Format(Now, "dd-MMM-yyyy hh:mm tt")
            .HeaderMargin = App_Excel.InchesToPoints(0.25)
            .FooterMargin = App_Excel.InchesToPoints(0.25)
            .TopMargin = App_Excel.InchesToPoints(0.75)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            ' &P and &N are Excel footer codes for the current page number and the total page
            ' count.
            .RightFooter = "PAGE &P/&N"
            .LeftMargin = App_Excel.InchesToPoints(0.75)
            .RightMargin = App_Excel.InchesToPoints(0.25)
            .BlackAndWhite = True
            If Rdb_Portrait.Checked = True Then
                .Orientation = Excel.XlPageOrientation.xlPortrait
            Else
                .Orientation = Excel.XlPageOrientation.xlLandscape
            End If
            ' The Colored option decides BlackAndWhite, overriding the value set just above.
            If Rdb_Colored.Checked = True Then
                .BlackAndWhite = False
            Else
                .BlackAndWhite = True
            End If
        End With
        App_Excel.ActiveWindow.DisplayGridlines = False
        ' Freezing panes with A4 active keeps rows 1 to 3 on screen while the user scrolls.
        ws.Range("A4").Activate()
        App_Excel.ActiveWindow.FreezePanes = True
        Dim oFSO As Scripting.FileSystemObject
        ' This local flag is separate from the form-level flag that validate_control sets.
        Dim flag As Boolean
        If rb_diag.Checked Then
            ' The timestamp runs from day down to second, so reports made in different seconds get
            ' different file names. If neither option is checked, heading keeps its previous
            ' value.
            heading = "Periodical Investigation" & Format(Now, " ddMMyyyy HHmmss ")
        ElseIf rb_dcenter.Checked Then
            heading = "Investigation Center Wise Report" & Format(Now, " ddMMyyyy HHmmss ")

        End If
        oFSO = New Scripting.FileSystemObject
        ' Resume Next lets Kill fail without an exception; Err.Number then shows whether the old
        ' file was deleted. The loop repeats the message until the user closes the file and the
        ' delete succeeds.
        On Error Resume Next
        If oFSO.FileExists("c:\Reports\" & heading & ".xls") Then
            Do Until flag
                Err.Clear()
                Kill("c:\Reports\" & heading & ".xls")
                If Err.Number = 0 Then
                    flag = True
                    Exit Do
                Else
                    MsgBox("Please Close " & heading, MsgBoxStyle.Critical, "File Already Opened")
                End If
            Loop
        End If
        ' Normal error handling is restored, so a failure in SaveAs is raised.
        On Error GoTo 0
        oFSO = Nothing

        wb.SaveAs("C:\reports\" & heading & ".xls")
        wb.Save()
        ' The temporary file at tmp_ReportPath is deleted only after the workbook has been saved
        ' under its report name.
        Kill(tmp_ReportPath)


    End Sub

    ''' <summary>
    ''' Same steps as the diagnosis variant, but the column comes from col_str and the title rows
    ''' and file name depend on which report option is checked.
    ''' </summary>
    Public Sub Page_SetUp_DCenter()

        ws.Range("A1:" & col_str & CurrentRow_No).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        ws.Range("A1:" & col_str & CurrentRow_No).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        App_Excel.ActiveWindow.Zoom = 100
        ws.PageSetup.Zoom = 80
        App_Excel.ActiveWindow.DisplayZeros = False
        ws.Range("A1:" & col_str & CurrentRow_No).WrapText = True

        With ws.PageSetup
            .PrintArea = "A1:" & col_str & CurrentRow_No
            ' The diagnosis report repeats four title rows and the center report three; with
            ' neither checked, PrintTitleRows is left unchanged.
            If rb_diag.Checked Then
                .PrintTitleRows = "1:4"
            ElseIf rb_dcenter.Checked Then
                .PrintTitleRows = "1:3"
            End If

            .LeftFooter = Format(Now, "dd-MMM-yyyy hh:mm tt")
            .HeaderMargin = App_Excel.InchesToPoints(0.25)
            .FooterMargin = App_Excel.InchesToPoints(0.25)
            .TopMargin = App_Excel.InchesToPoints(0.75)
            .BottomMargin = App_Excel.InchesToPoints(0.5)
            .RightFooter = "PAGE &P/&N"
            .LeftMargin = App_Excel.InchesToPoints(0.75)
            .RightMargin = App_Excel.InchesToPoints(0.25)

            .BlackAndWhite = True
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
        ws.Range("A4").Activate()
        App_Excel.ActiveWindow.FreezePanes = True
        Dim oFSO As Scripting.FileSystemObject
        Dim flag As Boolean
        If rb_diag.Checked Then
            heading = "Periodical Investigation" & Format(Now, " ddMMyyyy HHmmss ")
        ElseIf rb_dcenter.Checked Then
            ' Detail takes precedence over Summary. If neither is checked, heading keeps its
            ' earlier value.
            If chk_detail.Checked = True Then
                heading = "Investigation Center Wise Detail" & Format(Now, " ddMMyyyy HHmmss ")
            ElseIf chk_summary.Checked = True Then
                heading = "Investigation Center Wise Summary" & Format(Now, " ddMMyyyy HHmmss ")
            End If
        End If


        oFSO = New Scripting.FileSystemObject
        On Error Resume Next
        If oFSO.FileExists("c:\Reports\" & heading & ".xls") Then
            Do Until flag
                Err.Clear()
                Kill("c:\Reports\" & heading & ".xls")
                If Err.Number = 0 Then
                    flag = True
                    Exit Do
                Else
                    MsgBox("Please Close " & heading, MsgBoxStyle.Critical, "File Already Opened")
                End If
            Loop
        End If
        On Error GoTo 0
        oFSO = Nothing

        wb.SaveAs("C:\reports\" & heading & ".xls")
        wb.Save()
        Kill(tmp_ReportPath)


    End Sub


    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Format with "ddMMyyyy" yields eight characters, fewer than the 10 that validate_control
        ' requires before it compares dates.
        txt_rptfrom.Text = Format(Now, "ddMMyyyy")
        txt_rpto.Text = Format(Now, "ddMMyyyy")
        btn_prepare.Enabled = True
        btn_print.Enabled = False
        btn_view.Enabled = False
        txt_ptno.Text = ""
        txt_pat_name.Text = ""

        cmb_rp_diag.SelectedIndex = -1
        cmb_rp_shift.SelectedIndex = -1
        cmb_rp_type.SelectedIndex = -1

    End Sub
    ''' <summary>
    ''' Lays out the help window's columns and opens a Registration search prefilled with pno and
    ''' pname. The chosen key comes back in HelpCode.
    ''' </summary>
    Private Sub call_reg_patient(ByVal pno As String, ByVal pname As String)
        Try
            frm_helpwindow.Left = 500
            frm_helpwindow.Width = 500
            frm_helpwindow.Height = 650
            frm_helpwindow.Top = 50
            frm_helpwindow.txt_fld1.Width = 60

            frm_helpwindow.txt_fld2.Text = pno
            frm_helpwindow.lblfld2.Left = 80
            frm_helpwindow.txt_fld2.Left = 80
            frm_helpwindow.txt_fld2.Width = 140

            frm_helpwindow.txt_fld3.Text = pname
            frm_helpwindow.lblfld3.Left = 220
            frm_helpwindow.txt_fld3.Left = 220
            frm_helpwindow.txt_fld3.Width = 70

            frm_helpwindow.lblfld4.Left = 290
            frm_helpwindow.txt_fld4.Left = 290
            frm_helpwindow.txt_fld4.Width = 70

            frm_helpwindow.lblfld5.Left = 360
            frm_helpwindow.txt_fld5.Left = 360
            frm_helpwindow.txt_fld5.Width = 120
            frm_helpwindow.HelpWindow("reg_examdate,reg_name", "Registration", "", "reg_no", "1 = 1", 5, _
                                      "reg_no", "Reg No", 50, _
                                      "reg_name", "Patient Name", 150, _
                                      "reg_contactno", "Contact No.", 70, _
                                      "reg_dob", "Date of Birth", 70, _
                                      "reg_address", "Address", 120, "", "", "", "", "", "", "", "", "")
            Dim searchbt As Integer = 0

            ' An empty HelpCode means nothing was chosen, so the patient fields stay as they were.
            If HelpCode = "" Then
                Exit Sub
            End If

            ' current_srno is copied from HelpCode here because Show_reg_patient clears HelpCode
            ' when it finishes.
            current_srno = HelpCode
            Show_reg_patient()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Show_reg_patient()

        Dim MyData As New DataSet
        Dim MySql As String = ""

        ' CInt makes the key numeric in the SQL. A non-numeric HelpCode throws, and the Try in
        ' call_reg_patient shows the message.
        MySql = "Select * from Registration where reg_no = " & CInt(HelpCode) & " "
        MyData = New DataSet
        MyData = Getdata(MySql)

        ' If no row is found, both text boxes are left unchanged.
        If MyData.Tables(0).Rows.Count > 0 Then
            ' Joining with "" turns a DBNull column into an empty string instead of raising an
            ' error.
            txt_ptno.Text = MyData.Tables(0).Rows(0).Item("reg_no") & ""
            txt_pat_name.Text = Trim(MyData.Tables(0).Rows(0).Item("reg_name") & "")
        End If
        MyData.Clear()
        MyData = Nothing
        ' HelpCode is cleared so that a later lookup cannot reuse this key.
        HelpCode = ""

    End Sub

    Private Sub txt_ptno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_ptno.KeyPress
        ' Enter, space or Tab starts the lookup with the trimmed number; SendKeys then moves focus
        ' to the next control.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Or e.KeyChar = Chr(9) Then
            call_reg_patient(Trim(txt_ptno.Text), "")
            SendKeys.Send(vbTab)
        End If
    End Sub

End Class
