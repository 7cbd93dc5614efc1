''' <summary>
''' Maintains one category of rows in the code_m lookup table, chosen by the shared code_id value,
''' through an editable grid whose column 2 holds each row's code_srno key. Load sets the heading
''' and fills the grid. Save walks the grid, updates rows that already carry a key and inserts the
''' rest, then reloads the grid and refreshes the matching list on frm_new. Edits and Delete key
''' presses on a saved row are first checked against the registration tables, so codes already in
''' use cannot be renamed or removed. For code_id "G", each examination type can own parameter rows,
''' stored in code_m with code_dc set to the parent's code_srno and edited in the second grid on
''' gp_other.
''' </summary>
Public Class frm_codemaster
    Dim flag As Boolean
    Public mcon As New dbConnection()
    Public current_no As Integer 'for entry update
    Private Sub frm_codemaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    Private cur_row As Integer = 0
    Private cur_col As Integer = 0
    Private Sub frm_codemaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column 1 shows code_hindiname, so it gets the shared font_name at size 14; the other
        ' columns keep the grid's default font.
        dgv_codemaster.Columns.Item(1).DefaultCellStyle.Font = New Font(font_name, 14, FontStyle.Regular)
        ' Each category only changes the heading, and gp_other stays hidden until a "G" row is
        ' double-clicked. An unmatched code_id leaves the label text set in the designer.
        If code_id = "D" Then
            Label1.Text = "Dose Type"
            gp_other.Visible = False
        End If
        If code_id = "T" Then
            Label1.Text = "Investigation"
            gp_other.Visible = False
        End If
        If code_id = "G" Then
            Label1.Text = "Examination Type"
            gp_other.Visible = False
        End If
        If code_id = "P" Then
            Label1.Text = "Precaution"
            gp_other.Visible = False
        End If
        If code_id = "MT" Then
            Label1.Text = "Medicine Type"
            gp_other.Visible = False
        End If
        If code_id = "DQ" Then
            Label1.Text = "Dose Quantity"
            gp_other.Visible = False
        End If
        fillgridview()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Try
            Dim s As String = ""
            ' The loop stops at Count - 2 so the grid's trailing new-entry row is skipped. A row
            ' whose name is blank is neither saved nor deleted; its cells are only blanked.
            For i As Integer = 0 To dgv_codemaster.Rows.Count - 2
                If dgv_codemaster.Rows(i).Cells(0).Value = "" Then
                    dgv_codemaster.Rows(i).Cells(0).Value = ""
                    dgv_codemaster.Rows(i).Cells(4).Value = ""
                    dgv_codemaster.Rows(i).Cells(1).Value = ""
                    dgv_codemaster.Rows(i).Cells(5).Value = ""
                    dgv_codemaster.Rows(i).Cells(6).Value = ""
                Else
                    ' Column 2 holds code_srno for rows loaded from the database and is empty for
                    ' rows typed in, so Val gives 0 and the row is inserted. Names are stored
                    ' upper-cased, and single quotes are doubled so they survive inside the SQL
                    ' literal.
                    If Val(dgv_codemaster.Rows(i).Cells(2).Value) > 0 Then
                        ' For "T" the stored hindi name is read from column 6 instead of column 1;
                        ' fillgridview loads the same value into both columns.
                        If code_id = "T" Then
                            s = "update code_m set code_name='" & Replace(UCase(dgv_codemaster.Rows(i).Cells(0).Value), "'", "''") & "',code_id='" & code_id & "',code_hindiname='" & Replace(dgv_codemaster.Rows(i).Cells(6).Value, "'", "''") & "',code_dc = '" & Replace(dgv_codemaster.Rows(i).Cells(5).Value, "'", "''") & "'  where code_srno=" & Trim(dgv_codemaster.Rows(i).Cells(2).Value) & ""
                        Else
                            s = "update code_m set code_name='" & Replace(UCase(dgv_codemaster.Rows(i).Cells(0).Value), "'", "''") & "',code_id='" & code_id & "',code_hindiname='" & Replace(dgv_codemaster.Rows(i).Cells(1).Value, "'", "''") & "',code_dc = '" & Replace(dgv_codemaster.Rows(i).Cells(5).Value, "'", "''") & "'  where code_srno=" & Trim(dgv_codemaster.Rows(i).Cells(2).Value) & ""
                        End If
                        IUD(s)
                    Else
                        If code_id = "T" Then
                            s = "insert into code_m(code_name,code_id,code_hindiname,code_dc)values('" & Replace(UCase(dgv_codemaster.Rows(i).Cells(0).Value), "'", "''") & "','" & code_id & "','" & Replace(dgv_codemaster.Rows(i).Cells(6).Value, "'", "''") & "','" & Replace(dgv_codemaster.Rows(i).Cells(5).Value, "'", "''") & "')"

                        Else
                            s = "insert into code_m(code_name,code_id,code_hindiname,code_dc)values('" & Replace(UCase(dgv_codemaster.Rows(i).Cells(0).Value), "'", "''") & "','" & code_id & "','" & Replace(dgv_codemaster.Rows(i).Cells(1).Value, "'", "''") & "','" & Replace(dgv_codemaster.Rows(i).Cells(5).Value, "'", "''") & "')"
                        End If
                        IUD(s)

                    End If
                End If


            Next
            ' The reload brings newly inserted rows back with their new code_srno, so a second
            ' save updates them rather than inserting them again.
            MessageBox.Show("Saved Successfully")
            fillgridview()
            ' Only the frm_new list for the current category is rebuilt; "G" has no case here.
            Select Case code_id
                Case "D"
                    frm_new.filldose()
                Case "T"
                    frm_new.fill_test()

                Case "DQ"
                    frm_new.filldoseqty()
                Case "P"
                    frm_new.fillprocedure()
                Case "MT"
                    frm_new.filltype()
            End Select

        Catch ex As Exception
            ' Rows written before an error stay written, and the rest of the loop is skipped.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
   

    ''' <summary>
    ''' Rebuilds dgv_codemaster from code_m for the current code_id, filling columns in the layout
    ''' that btn_save_Click and the edit handlers read back: 0 name, 1 hindi name, 2 code_srno, 3
    ''' code_id, 4 code_arrangeno, 5 code_dc, 6 hindi name again.
    ''' </summary>
    Sub fillgridview()
        Dim ds As New DataSet
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim s As String

        ' For "G" only parent rows (empty or null code_dc) are read, since parameter rows share
        ' the same code_id; this query has no ORDER BY.
        If code_id = "G" Then
            s = "select code_arrangeno,code_name,code_srno,code_hindiname,code_id,code_dc from code_m where code_id='" & code_id & "' and (code_dc='' or code_dc is null) "
        Else
            s = "select code_arrangeno,code_name,code_srno,code_hindiname,code_id,code_dc from code_m where code_id='" & code_id & "' order by code_arrangeno"
        End If
        ds = New DataSet
        ds = Getdata(s)
        dgv_codemaster.Rows.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            While i <= ds.Tables(0).Rows.Count - 1
                ' For "G", rows that carry a code_dc are skipped, and j counts only added rows so
                ' the grid stays packed. Every row in the result has the queried code_id, so
                ' reading it from row 0 gives the same value as reading it from row i.
                If Trim("" & ds.Tables(0).Rows(0).Item("code_id") & "") = "G" And Trim("" & ds.Tables(0).Rows(i).Item("code_dc") & "") <> "" Then
                Else
                    dgv_codemaster.Rows.Add()
                    dgv_codemaster.Rows(j).Cells(0).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("code_name") & ""))
                    dgv_codemaster.Rows(j).Cells(1).Value = Trim("" & ds.Tables(0).Rows(i).Item("code_hindiname") & "")
                    dgv_codemaster.Rows(j).Cells(2).Value = Trim("" & ds.Tables(0).Rows(i).Item("code_srno") & "")
                    dgv_codemaster.Rows(j).Cells(3).Value = UCase(Trim("" & ds.Tables(0).Rows(0).Item("code_id") & ""))
                    dgv_codemaster.Rows(j).Cells(4).Value = Trim("" & ds.Tables(0).Rows(i).Item("code_arrangeno") & "")
                    dgv_codemaster.Rows(j).Cells(5).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("code_dc") & ""))
                    dgv_codemaster.Rows(j).Cells(6).Value = Trim("" & ds.Tables(0).Rows(i).Item("code_hindiname") & "")
                    j = j + 1
                End If

                i = i + 1
                If i = ds.Tables(0).Rows.Count Then
                    Exit While
                End If
            End While
        End If

        ds.Clear()
        ds.Dispose()
    End Sub

    Private Sub dgv_codemaster_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellClick

    End Sub

    ''' <summary>
    ''' Only for "G": opens the parameter panel for the double-clicked examination type and lists
    ''' its children, the code_m rows whose code_dc equals that row's code_srno. btn_ok_Click also
    ''' calls this with Nothing arguments, so it reads CurrentRow rather than e.
    ''' </summary>
    Private Sub dgv_codemaster_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellDoubleClick

        If code_id = "G" Then
            Dim s As String = ""
            Dim ds As New DataSet
            ' A row without a name, such as the new-entry row, just clears the parameter grid and
            ' leaves the panel as it was.
            If Trim(dgv_codemaster.CurrentRow.Cells(0).Value) = "" Then
                dgv_other.Rows.Clear()
                Exit Sub
            End If
            s = Trim(dgv_codemaster.CurrentRow.Cells(2).Value)
            gp_other.Visible = True
            gp_other.Left = 307
            gp_other.Top = 42
            Label1.Text = "Parameters"
            dgv_other.Rows.Clear()
            ' An unsaved type has no code_srno yet, so it gets an empty parameter list in a
            ' visible panel.
            If s = "" Then
            Else
                Dim str As String = "select * from code_m where code_id='" & code_id & "' and code_dc='" & (dgv_codemaster.CurrentRow.Cells(2).Value) & "'"
                ds = New DataSet
                ds = Getdata(str)
                ds = New DataSet
                ds = Getdata(str)
                If ds.Tables(0).Rows.Count > 0 Then
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        dgv_other.Rows.Add()
                        ' Parameter grid columns are 0 name, 1 code_srno and 2 code_dc (the parent
                        ' key); btn_ok_Click reads them back in this order.
                        dgv_other.Rows(i).Cells(0).Value = UCase(Trim("" & ds.Tables(0).Rows(i).Item("code_name") & ""))
                        dgv_other.Rows(i).Cells(1).Value = Trim("" & ds.Tables(0).Rows(i).Item("code_srno") & "")
                        dgv_other.Rows(i).Cells(2).Value = Trim("" & ds.Tables(0).Rows(i).Item("code_dc") & "")
                    Next
                Else

                End If
            End If

            ds.Clear()
            ds.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' After an edit on a saved row, looks for uses of its code_srno in the registration tables. If
    ''' any exist, the edit is undone by reloading the row from code_m. Edits to column 1 are kept
    ''' even on rows in use.
    ''' </summary>
    Private Sub dgv_codemaster_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellEndEdit
        Dim ds1 As New DataSet
        Dim s1 As String = ""
        If Trim(dgv_codemaster.CurrentRow.Cells(2).Value) <> "" Then
            ' Categories "T" and "G" are both checked against registration_gt.pg_code; the others
            ' are checked against their matching registration_medicine column.
            Select Case code_id
                Case "T"
                    s1 = "select * from registration_gt where pg_code=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "D"
                    s1 = "select * from registration_medicine where pm_does=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "P"
                    s1 = "select * from registration_medicine where pm_precaution=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "MT"
                    s1 = "select * from registration_medicine where pm_type=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "DQ"
                    s1 = "select * from registration_medicine where pm_doseqty=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "G"
                    s1 = "select * from registration_gt where pg_code=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
            End Select
            ds1 = New DataSet
            ds1 = Getdata(s1)
            If ds1.Tables(0).Rows.Count > 0 Then
                ' Column 1 is the hindi name, so a change to it on a row in use is accepted
                ' without reloading.
                If e.ColumnIndex = 1 Then
                    Exit Sub
                End If
                MsgBox("You can't Edit this information.Because this information is used in other master and entries", MsgBoxStyle.Information, "Denied")
                s1 = "select * from code_m where code_srno=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                ds1 = New DataSet
                ds1 = Getdata(s1)

                ' Overwrites the saved columns of the current row with the stored values. For
                ' example, a renamed code that is in use goes back to its stored name. Column 6 is
                ' not reset here.
                dgv_codemaster.CurrentRow.Cells(0).Value = UCase(Trim("" & ds1.Tables(0).Rows(0).Item("code_name") & ""))
                dgv_codemaster.CurrentRow.Cells(1).Value = Trim("" & ds1.Tables(0).Rows(0).Item("code_hindiname") & "")
                dgv_codemaster.CurrentRow.Cells(2).Value = Trim("" & ds1.Tables(0).Rows(0).Item("code_srno") & "")
                dgv_codemaster.CurrentRow.Cells(3).Value = UCase(Trim("" & ds1.Tables(0).Rows(0).Item("code_id") & ""))
                dgv_codemaster.CurrentRow.Cells(4).Value = Trim("" & ds1.Tables(0).Rows(0).Item("code_arrangeno") & "")
                dgv_codemaster.CurrentRow.Cells(5).Value = UCase(Trim("" & ds1.Tables(0).Rows(0).Item("code_dc") & ""))
                Exit Sub
            End If
            ds1.Clear()
            ds1.Dispose()
        End If
        ' A new row gets a display arrangement number of its index plus one, so the fifth row gets
        ' 5; btn_save_Click does not write this column.
        If Trim(dgv_codemaster.CurrentRow.Cells(2).Value) = "" Then
            dgv_codemaster.CurrentRow.Cells(4).Value = dgv_codemaster.CurrentRow.Index + 1
        End If
    End Sub

    Private Sub dgv_codemaster_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellEnter

    End Sub

    Private Sub dgv_codemaster_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_codemaster.CellMouseClick
        cur_row = dgv_codemaster.CurrentCell.RowIndex
    End Sub

    Private Sub dgv_codemaster_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_codemaster.CellMouseDoubleClick
    End Sub

    ''' <summary>
    ''' Delete removes the current row from code_m only after the same usage check as CellEndEdit
    ''' finds no references and the user confirms; the grid is then reloaded from the database.
    ''' </summary>
    Private Sub dgv_codemaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_codemaster.KeyDown

        Dim ds As New DataSet
        Dim s As String = ""
        If e.KeyCode = Keys.Delete Then
            Select Case code_id
                Case "T"
                    s = "select * from registration_gt where pg_code=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "D"
                    s = "select * from registration_medicine where pm_does=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "P"
                    s = "select * from registration_medicine where pm_precaution=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "MT"
                    s = "select * from registration_medicine where pm_type=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "DQ"
                    s = "select * from registration_medicine where pm_doseqty=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
                Case "G"
                    s = "select * from registration_gt where pg_code=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
            End Select
            ds = New DataSet
            ds = Getdata(s)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("You can't Delete this information.Because this information is used in other master and entries", MsgBoxStyle.Information, "Denied")
                Exit Sub
            Else
                If MsgBox("Are You Sure", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            
            s = ""
            ' Deletion is by code_srno alone, so for "G" the type's parameter rows, which point at
            ' it through code_dc, remain in code_m.
            s = "delete from code_m where code_srno=" & Trim(dgv_codemaster.CurrentRow.Cells(2).Value) & ""
            IUD(s)
            fillgridview()
        End If

    End Sub
    
    ''' <summary>
    ''' The grid reuses its editing TextBox across cells, so the handler is removed before it is
    ''' added, keeping it attached once rather than once per edit.
    ''' </summary>
    Private Sub dgv_codemaster_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_codemaster.EditingControlShowing
        If (dgv_codemaster.CurrentCell.ColumnIndex = 0 Or dgv_codemaster.CurrentCell.ColumnIndex = 1 Or dgv_codemaster.CurrentCell.ColumnIndex = 5) And Not e.Control Is Nothing Then
            Dim tb As TextBox = CType(e.Control, TextBox)
            RemoveHandler tb.KeyPress, New KeyPressEventHandler(AddressOf TextBox_KeyPress)
            AddHandler tb.KeyPress, New KeyPressEventHandler(AddressOf TextBox_KeyPress)
        End If
    End Sub
    ''' <summary>
    ''' Filters keystrokes while columns 0, 1 and 5 are being edited; any other column returns at
    ''' once.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If dgv_codemaster.CurrentCell.ColumnIndex <> 0 And dgv_codemaster.CurrentCell.ColumnIndex <> 1 And dgv_codemaster.CurrentCell.ColumnIndex <> 5 Then
            Exit Sub
        End If
        If dgv_codemaster.CurrentCell.ColumnIndex = 4 Then
            If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
                e.Handled = True
            End If
            If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = " "c Or Char.IsLetter(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
        ' Column 0 rejects the single-quote key, so names can't be typed with an apostrophe.
        If dgv_codemaster.CurrentCell.ColumnIndex = 0 Then
            If e.KeyChar = Chr(39) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub dgv_codemaster_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellContentClick

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Saves the current examination type, finds its code_srno, then saves every parameter row in
    ''' dgv_other under that key and reloads the parameter list.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim i As Integer = 0
        Dim s As String
        ' The name is read before saving because btn_save_Click reloads the grid, after which
        ' CurrentRow may point to a different row.
        Dim mname As String = dgv_codemaster.CurrentRow.Cells(0).Value
        Dim code As Integer
        If (dgv_codemaster.CurrentRow.Cells(0).Value = "") Then
            Exit Sub
        Else
            ' Saving first gives a new type its code_srno, which the lookup below needs.
            ' btn_save_Click also shows its own message and refreshes frm_new.
            Call btn_save_Click(Nothing, Nothing)
        End If
        Dim ds As New DataSet()

        Try


            ' The parent is found by name among the parent rows of this code_id. If none matches,
            ' code stays 0 and the parameters are stored with code_dc '0'.
            s = "Select * from code_m where code_name='" & Replace(mname, "'", "''") & "' and code_id='" & code_id & "' and (code_dc='' or code_dc is null)"

            ds = New DataSet

            ds = Getdata(s)
            If ds.Tables(0).Rows.Count > 0 Then
                code = Val(ds.Tables(0).Rows(0).Item("code_srno").ToString & "")
            End If
            ' As in btn_save_Click, this skips the new-entry row, blanks nameless rows, updates
            ' rows with a code_srno in column 1 and inserts the rest. Parameter names are stored
            ' as typed, and the double-click view upper-cases them on display.
            For i = 0 To dgv_other.Rows.Count - 2
                If dgv_other.Rows(i).Cells(0).Value = "" Then
                    dgv_other.Rows(i).Cells(0).Value = ""
                    dgv_other.Rows(i).Cells(1).Value = ""
                    dgv_other.Rows(i).Cells(2).Value = ""
                Else
                    If Val(dgv_other.Rows(i).Cells(1).Value) > 0 Then
                        s = "update code_m set code_name='" & Replace(dgv_other.Rows(i).Cells(0).Value, "'", "''") & "',code_id='" & code_id & "',code_dc='" & code & "' where code_srno=" & Trim(dgv_other.Rows(i).Cells(1).Value) & ""
                        IUD(s)
                    Else
                        s = "insert into code_m(code_name,code_id,code_dc)values('" & Replace(dgv_other.Rows(i).Cells(0).Value, "'", "''") & "','" & code_id & "','" & code & "')"
                        IUD(s)
                    End If
                End If


            Next i
            ' Making the parent row current lets the double-click handler, which reads CurrentRow,
            ' reload that type's parameters, including any just inserted.
            For i = 0 To dgv_codemaster.Rows.Count - 2
                If Val(dgv_codemaster.Rows(i).Cells(2).Value) = code Then dgv_codemaster.CurrentCell = dgv_codemaster.Rows(i).Cells(0)
            Next i
            Call dgv_codemaster_CellDoubleClick(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The panel is shown only for "G", so the heading goes back to that category's label.
    ''' </summary>
    Private Sub btn_exit_other_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit_other.Click
        gp_other.Visible = False
        Label1.Text = "Examination Type"
    End Sub

    Private Sub dgv_other_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_other.CellContentClick

    End Sub
End Class
