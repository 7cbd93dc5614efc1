Imports System.Data.SqlClient
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a file and copies it into the Uploads folder under app_path with a time
    ''' stamp added to its name. It then adds a row to dgv_attachment with the original bare name in
    ''' cell 0 and the copied path in cell 1. Cancelling the dialog leaves the grid untouched.
    ''' </summary>
    Sub OpenFile()
        Dim objOpenFile As New System.Windows.Forms.OpenFileDialog
        Dim objFSO As New Scripting.FileSystemObject
        objOpenFile.Filter = "Rich Text Format (*.rtf)|*.rtf|Text Files (*.txt)|*.txt|Word Documents (*.doc;*.docx)|*.doc;*.docx|Image Files (*.bmp;*.jpg;*.gif)|*.bmp;*.jpg;*.gif|All Files(*.*)|*.*"
        ' FilterIndex is 1-based, so 3 preselects the Word documents entry of the filter list.
        objOpenFile.FilterIndex = 3
        objOpenFile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If objOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            strattach = objOpenFile.FileName
        Else
            Exit Sub
        End If
        strFileName = strattach
        If strFileName <> "" Then
            ' Splits on "/" first. When the path has no "/", UBound is 0, so it splits again on
            ' "\". The last piece is the bare file name, so C:\Docs\scan.jpg gives scan.jpg.
            temp_array1 = Split(strFileName, "/")
            If UBound(temp_array1) < 1 Then
                temp_array1 = Split(strFileName, "\")
            End If
            strFileName = temp_array1(UBound(temp_array1))
        End If
        ' The index is read before Add. With the grid's trailing new row, Add inserts the row at
        ' this same index, so the cells written below belong to the added row.
        attachcount = dgv_attachment.Rows.Count - 1
        dgv_attachment.Rows.Add()
        dgv_attachment.Rows(attachcount).Cells(0).Value = strFileName
        If strFileName <> "" Then
            ' The ddMMyy HHmmss stamp goes between the name and the extension, so scan.jpg becomes
            ' scan, then the stamp, then .jpg. File.Copy does not overwrite, and the stamp keeps
            ' repeated uploads of one file from colliding unless they happen within the same
            ' second.
            strFileName = System.IO.Path.GetFileNameWithoutExtension(strFileName) & Format(Now, "ddMMyy HHmmss") & System.IO.Path.GetExtension(strFileName)
            System.IO.File.Copy(strattach, app_path & "\Uploads\" & strFileName)
            pathname = app_path & "\Uploads\" & strFileName
        End If
        dgv_attachment.Rows(attachcount).Cells(1).Value = pathname
    End Sub

    ''' <summary>
    ''' Explorer is given the quoted path, so a name with spaces stays one argument and the file
    ''' opens in the program Windows associates with it. An empty name does nothing.
    ''' </summary>
    Private Sub Open_Files(ByVal File_Name As String)
        If File_Name = "" Then
            Exit Sub
        Else
            Shell("EXPLORER.EXE """ & File_Name & """", AppWinStyle.MinimizedFocus)
        End If
    End Sub
    ''' <summary>
    ''' Writes every row of dgv_appmt back to Appointment. Rows with no appmt_srno in cell 7 are
    ''' inserted and the others are updated. Both grids are then reloaded from the database.
    ''' </summary>
    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Dim i1 As Integer = 0
        Dim rowi As Integer
        Dim mSQLCmd As String
        Dim strfromtime, strtotime, strfromnoon, strtonoon, strfromeve, strtoeve, strfromnight, strtonight, strinterval As String

        ' If the first row has no time, nothing is saved and no message is shown.
        If Trim(dgv_appmt.Rows(0).Cells(0).Value & "") = "" Then Exit Sub
        For rowi = 0 To dgv_appmt.Rows.Count - 1
            ' A Nothing cell compares equal to "" in VB, so rows with no time are skipped.
            If dgv_appmt.Rows(rowi).Cells(0).Value = "" Then Continue For
            If Trim(dgv_appmt.Rows(rowi).Cells(7).Value & "") = "" Then
                mSQLCmd = " insert into Appointment(appmt_time,appmt_with,appmt_contact,appmt_email,appmt_date,appmt_id,appmt_type,appmt_shift,appmt_regno,appmt_drname) values"
                ' Column map: 0 time, 1 name (stored upper-case), 2 contact, 3 email, 4 date, 5
                ' appmt_id, 6 type, 9 regno, and 11 shift, of which only the first letter is
                ' stored, so "Morning" gives M. The doctor key comes from cmb_doctor1.
                mSQLCmd = mSQLCmd & "(" & SqlQuote(Insert_time(Trim(dgv_appmt.Rows(rowi).Cells(0).Value))) & "," & SqlQuote(Trim(UCase(dgv_appmt.Rows(rowi).Cells(1).Value))) & "," & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(2).Value)) & "," & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(3).Value)) & "," & SqlQuote(Trim(Insert_Date(dgv_appmt.Rows(rowi).Cells(4).Value))) & "," & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(5).Value & "")) & "," & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(6).Value)) & "," & SqlQuote(Microsoft.VisualBasic.Left(dgv_appmt.Rows(rowi).Cells(11).Value, 1)) & "," & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(9).Value & "")) & "," & SqlQuote(cmb_doctor1.SelectedValue) & ")"
                IUD(mSQLCmd)
            ElseIf Trim(dgv_appmt.Rows(rowi).Cells(7).Value & "") <> "" Then
                ' Updates match on both appmt_id and appmt_srno, and they leave appmt_drname
                ' unchanged.
                mSQLCmd = vbTab & "update Appointment set appmt_time=" & SqlQuote(Insert_time(Trim(dgv_appmt.Rows(rowi).Cells(0).Value))) & ",appmt_with=" & SqlQuote(Trim(UCase(dgv_appmt.Rows(rowi).Cells(1).Value))) & ",appmt_contact=" & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(2).Value)) & ",appmt_email=" & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(3).Value)) & ",appmt_date=" & SqlQuote(Trim(Insert_Date(dgv_appmt.Rows(rowi).Cells(4).Value))) & ",appmt_type=" & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(6).Value)) & ",appmt_shift=" & SqlQuote(Microsoft.VisualBasic.Left(dgv_appmt.Rows(rowi).Cells(11).Value, 1)) & ","
                mSQLCmd = mSQLCmd & "appmt_regno=" & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(9).Value & "")) & " where appmt_id=" & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(5).Value & "")) & " and appmt_srno=" & SqlQuote(Trim(dgv_appmt.Rows(rowi).Cells(7).Value & ""))
                IUD(mSQLCmd)
            End If
        Next rowi
        MessageBox.Show("Successfully Saved")
        fill_date_appmt()
        filldate()
    End Sub

    ''' <summary>
    ''' Doubles each single quote and wraps the result in quotes, so it's becomes 'it''s'. The value
    ''' &amp; "" step turns Nothing into an empty quoted string.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        Return "'" & Replace(value & "", "'", "''") & "'"
    End Function

    Private Sub dgv_date_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_date.CellClick
        fill_date_appmt()
    End Sub

    ''' <summary>
    ''' Reloads dgv_appmt with the chosen doctor's appointments for the date selected in dgv_date,
    ''' ordered by time and skipping cancelled ones. Any error, such as dgv_date having no current
    ''' row, is shown in a message box.
    ''' </summary>
    Sub fill_date_appmt()
        Dim strSQL As String
        Dim dsAdapter As New DataSet()
        Try
            Dim strVisdate As String
            strVisdate = Insert_Date(dgv_date.CurrentRow.Cells(0).Value)
            If Trim(cmb_doctor1.Text) = "" Then
                ' The "or appmt_status is NULL" test is needed because NULL <> 'C' is not true in
                ' SQL, so rows with no status would otherwise drop out. When the doctor combo has
                ' no text, the query uses drsrno instead of the combo's value.
                strSQL = "Select * from Appointment where appmt_date='" & strVisdate & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_drname=" & drsrno & " order by appmt_time"
            Else
                strSQL = "Select * from Appointment where appmt_date='" & strVisdate & "' and (appmt_status <>'C' or appmt_status is NULL) and appmt_drname=" & cmb_doctor1.SelectedValue & "  order by appmt_time"
            End If


            dsAdapter = New DataSet
            dsAdapter = Getdata(strSQL)
            ' Rows are cleared before refilling, so grid row i always matches data row i.
            dgv_appmt.Rows.Clear()
            If dsAdapter.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dsAdapter.Tables(0).Rows.Count - 1
                    dgv_appmt.Rows.Add()
                    If Trim(dsAdapter.Tables(0).Rows(i)("appmt_time").ToString() & "") <> "" Then
                        dgv_appmt.Rows(i).Cells(0).Value = select_time(Trim(dsAdapter.Tables(0).Rows(i)("appmt_time").ToString() & ""))
                    Else
                        dgv_appmt.Rows(i).Cells(0).Value = ""
                    End If
                    dgv_appmt.Rows(i).Cells(1).Value = dsAdapter.Tables(0).Rows(i)("appmt_with").ToString() & ""
                    dgv_appmt.Rows(i).Cells(2).Value = dsAdapter.Tables(0).Rows(i)("appmt_contact").ToString() & ""
                    dgv_appmt.Rows(i).Cells(3).Value = dsAdapter.Tables(0).Rows(i)("appmt_email").ToString() & ""
                    dgv_appmt.Rows(i).Cells(4).Value = Select_Date(Trim(dsAdapter.Tables(0).Rows(i)("appmt_date").ToString() & ""))
                    dgv_appmt.Rows(i).Cells(5).Value = dsAdapter.Tables(0).Rows(i)("appmt_id").ToString() & ""
                    dgv_appmt.Rows(i).Cells(6).Value = Trim(dsAdapter.Tables(0).Rows(i)("appmt_type").ToString() & "")
                    dgv_appmt.Rows(i).Cells(7).Value = Trim(dsAdapter.Tables(0).Rows(i)("appmt_srno").ToString() & "")
                    ' Cell 11 holds the raw shift code. The colours below mark M, A, E and N the
                    ' same way btn_ok_Click does, and any other code keeps the default colour.
                    dgv_appmt.Rows(i).Cells(11).Value = Trim(dsAdapter.Tables(0).Rows(i)("appmt_shift").ToString() & "")
                    dgv_appmt.Rows(i).Cells(13).Value = Trim(dsAdapter.Tables(0).Rows(i)("appmt_gender").ToString() & "")
                    dgv_appmt.Rows(i).Cells(9).Value = dsAdapter.Tables(0).Rows(i)("appmt_regno").ToString() & ""

                    If Trim(dsAdapter.Tables(0).Rows(i)("appmt_shift").ToString() & "") = "M" Then
                        dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.Lavender
                    End If

                    If Trim(dsAdapter.Tables(0).Rows(i)("appmt_shift").ToString() & "") = "A" Then
                        dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.MistyRose
                    End If

                    If Trim(dsAdapter.Tables(0).Rows(i)("appmt_shift").ToString() & "") = "E" Then
                        dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.Cornsilk
                    End If

                    If Trim(dsAdapter.Tables(0).Rows(i)("appmt_shift").ToString() & "") = "N" Then
                        dgv_appmt.Rows(i).DefaultCellStyle.BackColor = Color.Wheat
                    End If
                Next i
            End If
            dsAdapter.Clear()
            dsAdapter.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the new-appointment panel and disables the other grids and buttons until
    ''' btn_exit_appmt or btn_ok turns them back on. txt_m, txt_a, txt_e and txt_n are cleared
    ''' because "Y" in any of them makes btn_ok_Click skip that shift.
    ''' </summary>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        cmb_doctor.Text = cmb_doctor1.Text
        dgv_appmt.Rows.Clear()
        gp_newappmt.Visible = True
        dgv_appmt.Enabled = False
        dgv_date.Enabled = False
        gp_buttons.Enabled = False
        btn_next.Enabled = False
        btn_prev.Enabled = False
        txt_fromtime.Text = ""
        txt_date.Text = ""
        txt_interval.Text = ""
        txt_fromeve.Text = ""
        txt_fromnight.Text = ""
        txt_fromtime.Text = ""
        txt_fromnoon.Text = ""
        txt_totime.Text = ""
        txt_tonoon.Text = ""
        txt_toeve.Text = ""
        txt_tonight.Text = ""
        txt_m.Text = ""
        txt_a.Text = ""
        txt_e.Text = ""
        txt_n.Text = ""
        txt_fromeve.Enabled = True
        txt_toeve.Enabled = True
        txt_fromnight.Enabled = True
        txt_tonight.Enabled = True
        txt_fromnoon.Enabled = True
        txt_tonoon.Enabled = True
        txt_fromtime.Enabled = True
        txt_totime.Enabled = True
        cmb_doctor.Focus()
        Dim strsql As String
        ' The first setup row supplies the default from and to times for the four shifts. With no
        ' setup row, the time boxes stay empty.
        strsql = "select * from setup"
        Dim ds As New DataSet()
        ds = Getdata(strsql)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_fromtime.Text = select_time(ds.Tables(0).Rows(0).Item("shift1_from") & "")
            txt_fromnoon.Text = select_time(ds.Tables(0).Rows(0).Item("shift2_from") & "")
            txt_fromeve.Text = select_time(ds.Tables(0).Rows(0).Item("shift3_from") & "")
            txt_fromnight.Text = select_time(ds.Tables(0).Rows(0).Item("shift4_from") & "")
            txt_totime.Text = select_time(ds.Tables(0).Rows(0).Item("shift1_to") & "")
            txt_tonoon.Text = select_time(ds.Tables(0).Rows(0).Item("shift2_to") & "")
            txt_toeve.Text = select_time(ds.Tables(0).Rows(0).Item("shift3_to") & "")
            txt_tonight.Text = select_time(ds.Tables(0).Rows(0).Item("shift4_to") & "")
        End If
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        GP_APPOINTMENT.Visible = False
    End Sub

    Private Sub btn_exit_appmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit_appmt.Click
        gp_newappmt.Visible = False
        dgv_date.Enabled = True
        dgv_appmt.Enabled = True
        gp_buttons.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
        ' pagingDS is replaced with an empty DataSet, dropping whatever it held.
        pagingDS = New DataSet
    End Sub

    Private Sub btn_cancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel1.Click
        ' Discards unsaved grid edits by rebuilding dgv_appmt from the database.
        pagingDS = New DataSet
        dgv_appmt.Rows.Clear()
        fill_date_appmt()
    End Sub

    Private Sub btn_exitblk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exitblk.Click
        gp_block.Visible = False
        gp_buttons.Enabled = True
        gp_newappmt.Enabled = True
        dgv_appmt.Enabled = True
        dgv_date.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the block panel with cmb_doctor1's doctor and locks the rest of the form.
    ''' btn_exitblk_Click undoes each of these Enabled changes.
    ''' </summary>
    Private Sub btn_block_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_block.Click
        gp_block.Visible = True
        cmb_doctor3.Text = cmb_doctor1.Text
        dgv_days.Focus()
        dgv_date.Enabled = False
        dgv_appmt.Enabled = False
        gp_newappmt.Enabled = False
        gp_buttons.Enabled = False
        btn_next.Enabled = False
        btn_prev.Enabled = False


    End Sub

End Class
