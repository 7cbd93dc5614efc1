' Maintains the medicine master list in an editable grid that a set of filter controls above it
' narrows down. On load, four lookup lists are read from Code_m, one per code_id ('MT', 'DQ', 'D',
' 'P'). Each list is bound both to a grid combo column and to a filter combo that gets an extra
' blank first entry. fillgridview then rebuilds the grid from Medicine_m using whichever filters
' are set. Saving writes every named row back as an update or an insert, and the grid's edit and
' delete handlers first refuse changes to medicines that registration_medicine rows refer to.
Imports System.Data.SqlClient
Public Class frm_medicine
    Dim flag As Boolean
    Public mcon As New dbConnection
    Public current_no As Integer
    ''' <summary>
    ''' Row and column of the cell whose edit last ended; CellEndEdit sets both, and CellEnter
    ''' compares against them.
    ''' </summary>
    Dim cur_row As Integer = 0
    Dim cur_col As Integer = 0

    ''' <summary>
    ''' Moves the form back to the same screen position, left 10 and top 80, every time it becomes
    ''' the active window.
    ''' </summary>
    Private Sub frm_medicine_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Left = 10
        Me.Top = 80
    End Sub

    ''' <summary>
    ''' The lookup lists are filled before the grid so that each combo column already holds its
    ''' items when fillgridview puts code values into its cells. The filter combos end at -1 here,
    ''' so that first grid load applies no filters.
    ''' </summary>
    Private Sub frm_medicine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill_medicinetype()
        fill_medicine_doseqty()
        fill_medicinedose()
        fill_precaution()
        fillgridview()
    End Sub

    ''' <summary>
    ''' Loads the 'D' codes from Code_m, the lookup that fillgridview matches against
    ''' medicine_dosetype. The code_name text is shown and the code_srno key is stored.
    ''' </summary>
    Sub fill_medicinedose()
        Dim strsql As String
        Dim ds As New DataSet
        Dim ds1 As DataSet
        Dim dt As DataTable
        Dim dr As DataRow
        fldDisplayMember = "code_name"
        fldvalueMember = "code_srno"
        ' The fldDisplayMember and fldvalueMember pair is set again at the start of each fill
        ' method, because every fill method reuses it to build its query and bindings.
        strsql = "Select " & fldDisplayMember & "," & fldvalueMember & " from Code_m where code_id =" & "'" & "D" & "'" & "order by code_arrangeno"
        ds = New DataSet
        ds = Getdata(strsql)
        Column3.Items.Clear()
        Column3.Items.Add("")
        ' The grid column is bound to the table from the first query and gets no blank row.
        Column3.DataSource = ds.Tables(0)
        Column3.DisplayMember = fldDisplayMember
        Column3.ValueMember = fldvalueMember
        ' A second query gives a separate table, so the blank row added below shows up only in the
        ' filter combo and not in the grid column's list.
        ds1 = New DataSet
        ds1 = Getdata(strsql)
        dt = New DataTable
        dt = ds1.Tables(0)
        ' Adds a blank entry at index 0 with only its display field set. fillgridview treats index
        ' 0 as "no filter" because it tests SelectedIndex > 0.
        dr = dt.NewRow()
        dr(0) = ""
        dt.Rows.InsertAt(dr, 0)
        cmb_doestype.Items.Clear()
        cmb_doestype.Items.Add("")
        cmb_doestype.DataSource = dt
        cmb_doestype.DisplayMember = fldDisplayMember
        cmb_doestype.ValueMember = fldvalueMember
        ' Clears the selection. The SelectedIndexChanged handlers skip the grid reload when the
        ' index is -1.
        cmb_doestype.SelectedIndex = -1
        ds.Dispose()
        ds1.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the 'DQ' codes, which fillgridview matches against medicine_doseqty. It binds them the
    ''' same two ways as fill_medicinedose: to Column4 and to cmb_doesqty.
    ''' </summary>
    Sub fill_medicine_doseqty()
        Dim strsql As String
        Dim ds As New DataSet
        Dim ds1 As DataSet
        Dim dt As DataTable
        Dim dr As DataRow
        fldDisplayMember = "code_name"
        fldvalueMember = "code_srno"
        strsql = "Select " & fldDisplayMember & "," & fldvalueMember & " from Code_m where code_id =" & "'" & "DQ" & "'" & " order by code_arrangeno"
        ds = New DataSet
        ds = Getdata(strsql)
        Column4.Items.Clear()
        Column4.Items.Add("")
        Column4.DataSource = ds.Tables(0)
        Column4.DisplayMember = fldDisplayMember
        Column4.ValueMember = fldvalueMember
        ds1 = New DataSet
        ds1 = Getdata(strsql)
        dt = New DataTable
        dt = ds1.Tables(0)
        dr = dt.NewRow()
        dr(0) = ""
        dt.Rows.InsertAt(dr, 0)
        cmb_doesqty.Items.Clear()
        cmb_doesqty.Items.Add("")
        cmb_doesqty.DataSource = dt
        cmb_doesqty.DisplayMember = fldDisplayMember
        cmb_doesqty.ValueMember = fldvalueMember
        cmb_doesqty.SelectedIndex = -1
        ds.Dispose()
        ds1.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the 'P' codes for medicine_precaution into Column5 and into cmb_precaution. The blank
    ''' first entry works the same way as in the other fill methods.
    ''' </summary>
    Sub fill_precaution()
        Dim strsql As String
        Dim ds As New DataSet
        Dim ds1 As DataSet
        Dim dt As DataTable
        Dim dr As DataRow
        fldDisplayMember = "code_name"
        fldvalueMember = "code_srno"
        strsql = "Select " & fldDisplayMember & "," & fldvalueMember & " from Code_m where code_id =" & "'" & "P" & "'" & " order by code_arrangeno"
        ds = New DataSet
        ds = Getdata(strsql)
        Column5.Items.Clear()
        Column5.Items.Add("")
        Column5.DataSource = ds.Tables(0)
        Column5.DisplayMember = Trim(fldDisplayMember)
        Column5.ValueMember = fldvalueMember
        ds1 = New DataSet
        ds1 = Getdata(strsql)
        dt = New DataTable
        dt = ds1.Tables(0)
        dr = dt.NewRow()
        dr(0) = ""
        dt.Rows.InsertAt(dr, 0)
        cmb_precaution.Items.Clear()
        cmb_precaution.Items.Add("")
        cmb_precaution.DataSource = dt
        cmb_precaution.DisplayMember = fldDisplayMember
        cmb_precaution.ValueMember = fldvalueMember
        cmb_precaution.SelectedIndex = -1
        ds.Dispose()
        ds1.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the 'MT' codes for medicine_type into Column2 and into cmb_type, with the same blank
    ''' entry at index 0 in the filter combo.
    ''' </summary>
    Sub fill_medicinetype()
        Dim strsql As String
        Dim ds As New DataSet
        Dim ds1 As DataSet
        Dim dt As DataTable
        Dim dr As DataRow
        fldDisplayMember = "code_name"
        fldvalueMember = "code_srno"
        strsql = "Select " & fldDisplayMember & "," & fldvalueMember & " from Code_m where code_id =" & "'" & "MT" & "'" & " order by code_arrangeno"
        ds = New DataSet
        ds = Getdata(strsql)
        Column2.Items.Clear()
        Column2.Items.Add("")
        Column2.DataSource = ds.Tables(0)
        Column2.DisplayMember = fldDisplayMember
        Column2.ValueMember = fldvalueMember
        ds1 = New DataSet
        ds1 = Getdata(strsql)
        dt = New DataTable
        dt = ds1.Tables(0)
        dr = dt.NewRow()
        dr(0) = ""
        dt.Rows.InsertAt(dr, 0)
        cmb_type.Items.Clear()
        cmb_type.DataSource = dt
        cmb_type.DisplayMember = fldDisplayMember
        cmb_type.ValueMember = fldvalueMember
        cmb_type.SelectedIndex = -1
        ds.Dispose()
        ds1.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds every grid row from Medicine_m, keeping only records that match every filter
    ''' currently set. The filter combo handlers, the name box's Validated event, the save and the
    ''' delete all call it again.
    ''' </summary>
    Sub fillgridview()
        Dim ds As New DataSet
        Dim strsql As String
        Dim strwhere As String = ""
        Dim cnt, cnt1 As Integer
        ' Starting with an always-true condition lets each filter add its clause with a leading "
        ' and ", whichever filters happen to be set.
        strwhere = " 1=1 "
        ' Index 0 is the blank entry and -1 means nothing is selected, so neither one adds a
        ' condition.
        If cmb_doesqty.SelectedIndex > 0 Then
            strwhere = strwhere & " and medicine_doseqty=" & cmb_doesqty.SelectedValue & ""
        End If
        If cmb_doestype.SelectedIndex > 0 Then
            strwhere = strwhere & " and medicine_dosetype=" & cmb_doestype.SelectedValue & ""
        End If
        If cmb_precaution.SelectedIndex > 0 Then
            strwhere = strwhere & " and medicine_precaution=" & cmb_precaution.SelectedValue & ""
        End If
        If cmb_type.SelectedIndex > 0 Then
            strwhere = strwhere & " and medicine_type=" & cmb_type.SelectedValue & ""
        End If
        ' Matches the typed text against the start of the name. For example, "PARA" gives a length
        ' of 4 and the clause left(medicine_name,4)= 'PARA'. Quotes are doubled so the text stays
        ' inside the SQL literal.
        If Trim(txt_name.Text) <> "" Then
            cnt = Len(Trim(txt_name.Text))
            strwhere = strwhere & " and left(medicine_name," & cnt & ")= '" & Replace(Trim(txt_name.Text), "'", "''") & "'"
        End If
        ' The sort is on the discontinue column, so records with no 'D' mark come before those
        ' marked 'D'.
        strsql = "select * from Medicine_m where" & strwhere & " order by medicine_discontinue"
        ds = New DataSet
        ds = Getdata(strsql)
        ' The grid is emptied first, so the new rows start at index 0 and cnt1 indexes them
        ' directly.
        dgv_codemaster.Rows.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For cnt1 = 0 To ds.Tables(0).Rows.Count - 1
                dgv_codemaster.Rows.Add()
                ' Grid layout as filled here and read back by btn_save_Click: 0 type, 1 name, 2
                ' company, 3 dose quantity, 4 dose type, 5 precaution, 6 arrange no, 7 srno, 8
                ' days, 9 discontinued flag. Appending "" turns a DBNull into an empty string
                ' before Trim.
                dgv_codemaster.Rows(cnt1).Cells(1).Value = UCase(Trim(ds.Tables(0).Rows(cnt1)("medicine_name") & ""))
                dgv_codemaster.Rows(cnt1).Cells(2).Value = UCase(Trim(ds.Tables(0).Rows(cnt1)("medicine_company") & ""))
                ' A lookup cell is filled only when the stored code is above zero. A blank or zero
                ' code leaves the combo cell empty instead of holding a value that matches no
                ' item.
                If CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_type") & "")) > 0 Then
                    dgv_codemaster.Rows(cnt1).Cells(0).Value = CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_type") & ""))
                End If
                If CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_dosetype") & "")) > 0 Then
                    dgv_codemaster.Rows(cnt1).Cells(4).Value = CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_dosetype") & ""))
                End If
                If CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_doseqty") & "")) > 0 Then
                    dgv_codemaster.Rows(cnt1).Cells(3).Value = CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_doseqty") & ""))
                End If

                If CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_precaution") & "")) > 0 Then
                    dgv_codemaster.Rows(cnt1).Cells(5).Value = CInt(Val(ds.Tables(0).Rows(cnt1)("medicine_precaution") & ""))
                End If
                dgv_codemaster.Rows(cnt1).Cells(6).Value = Val(ds.Tables(0).Rows(cnt1)("medicine_arrangeno") & "")
                dgv_codemaster.Rows(cnt1).Cells(7).Value = Trim((ds.Tables(0).Rows(cnt1)("medicine_srno") & ""))
                ' Any non-blank discontinue value ticks the checkbox. Saving writes back only 'D'
                ' or an empty string.
                If Trim((ds.Tables(0).Rows(cnt1)("medicine_discontinue") & "")) <> "" Then
                    dgv_codemaster.Rows(cnt1).Cells(9).Value = True
                Else
                    dgv_codemaster.Rows(cnt1).Cells(9).Value = False
                End If
                dgv_codemaster.Rows(cnt1).Cells(8).Value = Val(ds.Tables(0).Rows(cnt1)("medicine_days") & "")
            Next
        End If
        ds.Clear()
        ds.Dispose()
    End Sub


    ''' <summary>
    ''' After an edit to the name column of a record that is already saved, this checks
    ''' registration_medicine for references. If any exist, it rejects the edit by reloading the
    ''' whole row from Medicine_m. Otherwise it fills in a missing arrange number.
    ''' </summary>
    Private Sub dgv_codemaster_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellEndEdit
        Dim ds1 As DataSet
        Dim strsql As String
        cur_row = dgv_codemaster.CurrentCell.RowIndex
        cur_col = dgv_codemaster.CurrentCell.ColumnIndex
        ' A blank srno in cell 7 marks a row that has not been saved yet, so it needs no reference
        ' check.
        If (e.ColumnIndex = 1) And Trim(dgv_codemaster.CurrentRow.Cells(7).Value) <> "" Then
            ds1 = New DataSet
            strsql = ""
            strsql = "select * from registration_medicine where pm_medicine=" & Trim(dgv_codemaster.CurrentRow.Cells(7).Value) & ""
            ds1 = New DataSet
            ds1 = Getdata(strsql)
            ' Only the reference count matters; the reload below overwrites every cell of the
            ' current row, so other edits to it are undone as well.
            If ds1.Tables(0).Rows.Count > 0 Then
                MsgBox("You can't Edit this information.Because this information is used in other master and entries", MsgBoxStyle.Information, "Denied")
                strsql = "select * from medicine_m where medicine_srno=" & Trim(dgv_codemaster.CurrentRow.Cells(7).Value) & ""
                ds1 = New DataSet
                ds1 = Getdata(strsql)
                ' Uses the same cell mapping and the same "> 0" rule as fillgridview, so the
                ' restored row looks just as it did after the last load.
                dgv_codemaster.CurrentRow.Cells(1).Value = UCase(Trim(ds1.Tables(0).Rows(0)("medicine_name") & ""))
                dgv_codemaster.CurrentRow.Cells(2).Value = UCase(Trim(ds1.Tables(0).Rows(0)("medicine_company") & ""))
                If CInt(Val(ds1.Tables(0).Rows(0)("medicine_type") & "")) > 0 Then
                    dgv_codemaster.CurrentRow.Cells(0).Value = CInt(Val(ds1.Tables(0).Rows(0)("medicine_type") & ""))
                End If
                If CInt(Val(ds1.Tables(0).Rows(0)("medicine_dosetype") & "")) > 0 Then
                    dgv_codemaster.CurrentRow.Cells(4).Value = CInt(Val(ds1.Tables(0).Rows(0)("medicine_dosetype") & ""))
                End If
                If CInt(Val(ds1.Tables(0).Rows(0)("medicine_doseqty") & "")) > 0 Then
                    dgv_codemaster.CurrentRow.Cells(3).Value = CInt(Val(ds1.Tables(0).Rows(0)("medicine_doseqty") & ""))
                End If

                If CInt(Val(ds1.Tables(0).Rows(0)("medicine_precaution") & "")) > 0 Then
                    dgv_codemaster.CurrentRow.Cells(5).Value = CInt(Val(ds1.Tables(0).Rows(0)("medicine_precaution") & ""))
                End If
                dgv_codemaster.CurrentRow.Cells(6).Value = Val(ds1.Tables(0).Rows(0)("medicine_arrangeno") & "")
                dgv_codemaster.CurrentRow.Cells(7).Value = Trim((ds1.Tables(0).Rows(0)("medicine_srno") & ""))
                If Trim((ds1.Tables(0).Rows(0)("medicine_discontinue") & "")) <> "" Then
                    dgv_codemaster.CurrentRow.Cells(9).Value = True
                Else
                    dgv_codemaster.CurrentRow.Cells(9).Value = False
                End If
                dgv_codemaster.CurrentRow.Cells(8).Value = Val(ds1.Tables(0).Rows(0)("medicine_days") & "")
                Exit Sub
            End If
        End If
        ' A blank arrange number defaults to the row's position counting from 1. For example, the
        ' third row, index 2, gets 3.
        If Trim(dgv_codemaster.CurrentRow.Cells(6).Value) = "" Then
            dgv_codemaster.CurrentRow.Cells(6).Value = dgv_codemaster.CurrentRow.Index + 1
        End If
        ds.Clear()
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Writes each grid row that has a name to Medicine_m. A row with a positive srno is updated by
    ''' that key; any other row is inserted. Every statement goes through IUD one at a time.
    ''' </summary>
    Private Sub btn_save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Dim srno_str, str_name, str_type, str_precaution, str_dos, str_dostype, str_todis, str_days, compulsory_discontinue As String
        Dim cnt As Integer
        Dim strsql As String
        srno_str = ""
        str_name = ""
        str_type = ""
        str_precaution = ""
        str_dos = ""
        str_dostype = ""
        str_todis = ""
        str_days = ""
        compulsory_discontinue = ""
        cnt = 0
        Try
            ' The loop stops one row short of the end, so the grid's last row is never saved; that
            ' is where the grid keeps its blank row for new entries when adding rows is allowed.
            For i = 0 To (dgv_codemaster.Rows.Count - 2)
                ' Rows without a name are skipped, so an empty row never becomes a record.
                If dgv_codemaster.Rows(i).Cells(1).Value = "" Then
                    Continue For
                End If
                ' The checkbox becomes 'D' when ticked and an empty string when not; fillgridview
                ' later sorts on this value.
                If dgv_codemaster.Rows(i).Cells(9).Value = True Then
                    compulsory_discontinue = "D"
                Else
                    compulsory_discontinue = ""
                End If
                str_todis = str_todis & compulsory_discontinue & Space(1 - Len(compulsory_discontinue))
                cnt = cnt + 1
                ' A new row has a blank srno, which Val turns into 0, so it is inserted. Blank
                ' numeric cells are also saved as 0 through Val, and text is upper-cased with its
                ' quotes doubled.
                If Val(dgv_codemaster.Rows(i).Cells(7).Value) > 0 Then
                    strsql = "update medicine_m set " & "medicine_arrangeno=" & Val(dgv_codemaster.Rows(i).Cells(6).Value) & ",medicine_name='" & Replace(Trim(UCase(Trim(dgv_codemaster.Rows(i).Cells(1).Value))), "'", "''") & "',medicine_type=" & Val(dgv_codemaster.Rows(i).Cells(0).Value) & ",medicine_dosetype=" & Val(dgv_codemaster.Rows(i).Cells(4).Value) & ",medicine_doseqty=" & Val(dgv_codemaster.Rows(i).Cells(3).Value) & ",medicine_precaution=" & Val(dgv_codemaster.Rows(i).Cells(5).Value) & ",medicine_discontinue='" & compulsory_discontinue & "',medicine_days=" & Val(dgv_codemaster.Rows(i).Cells(8).Value) & ",medicine_company='" & Replace(Trim(UCase(dgv_codemaster.Rows(i).Cells(2).Value)), "'", "''") & "' where medicine_srno=" & Val(dgv_codemaster.Rows(i).Cells(7).Value) & ""
                    Call IUD(strsql)
                Else
                    strsql = "insert into medicine_m(medicine_arrangeno,medicine_name,medicine_type,medicine_dosetype,medicine_doseqty,medicine_precaution,medicine_discontinue,medicine_days,medicine_company)values(" & Val(dgv_codemaster.Rows(i).Cells(6).Value) & ",'" & Replace(Trim(UCase(dgv_codemaster.Rows(i).Cells(1).Value)), "'", "''") & "'," & Val(dgv_codemaster.Rows(i).Cells(0).Value) & "," & Val(dgv_codemaster.Rows(i).Cells(4).Value) & "," & Val(dgv_codemaster.Rows(i).Cells(3).Value) & "," & Val(dgv_codemaster.Rows(i).Cells(5).Value) & ",'" & compulsory_discontinue & "'," & Val(dgv_codemaster.Rows(i).Cells(8).Value) & ",'" & Replace(Trim(UCase(dgv_codemaster.Rows(i).Cells(2).Value & "")), "'", "''") & "')"
                    Call IUD(strsql)
                End If
            Next
            MessageBox.Show("Saved Successfully")
            ' The reload runs only when every row saved; any exception ends the loop and shows its
            ' message, leaving rows before the failing one written and the grid as it was.
            fillgridview()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btn_exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub dgv_codemaster_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_codemaster.CellEnter
        If cur_row > dgv_codemaster.CurrentCell.RowIndex And dgv_codemaster.CurrentCell.ColumnIndex = cur_col + 1 Then
        End If
    End Sub


    Private Sub dgv_codemaster_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_codemaster.CellMouseClick
    End Sub

    Private Sub dgv_codemaster_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_codemaster.CellMouseDoubleClick
    End Sub


    ''' <summary>
    ''' Delete removes the current record only when registration_medicine has no rows that refer to
    ''' its srno and the user confirms; the grid then reloads. Enter is turned into a move to the
    ''' next cell.
    ''' </summary>
    Private Sub dgv_codemaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_codemaster.KeyDown
        Dim ds1 As DataSet
        Dim strsql As String
        If e.KeyCode = Keys.Delete Then
            ds1 = New DataSet
            strsql = ""
            ' The reference check here quotes the srno as a string literal, while the check in
            ' CellEndEdit uses it as a bare number.
            strsql = "select * from registration_medicine where pm_medicine='" & Trim(dgv_codemaster.CurrentRow.Cells(7).Value) & "'"
            ds1 = New DataSet
            ds1 = Getdata(strsql)
            If ds1.Tables(0).Rows.Count > 0 Then
                MsgBox("You can't Delete this information.Because this information is used in other master and entries", MsgBoxStyle.Information, "Denied")
            Else
                ' Answering No ends the handler before anything is deleted or disposed.
                If MsgBox("Are You Sure", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
                    Exit Sub
                End If
                strsql = ""
                ' Deletes by the srno in cell 7; fillgridview then redraws the grid without that
                ' record.
                strsql = "delete from medicine_m where medicine_srno=" & Trim(dgv_codemaster.CurrentRow.Cells(7).Value) & ""
                Call IUD(strsql)
                fillgridview()
            End If
        End If
        ds.Dispose()
        ' The grid by default moves down a row on Enter; the queued Up then Tab moves the focus to
        ' the next cell in the same row instead.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{up}")
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Hooks the key filter only into the text columns (name, company, arrange no, days), where the
    ''' editing control is a TextBox. The cast would fail for the combo and checkbox columns.
    ''' </summary>
    Private Sub dgv_codemaster_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_codemaster.EditingControlShowing
        If ((dgv_codemaster.CurrentCell.ColumnIndex = 1) Or (dgv_codemaster.CurrentCell.ColumnIndex = 2) Or (dgv_codemaster.CurrentCell.ColumnIndex = 6) Or (dgv_codemaster.CurrentCell.ColumnIndex = 8)) And Not e.Control Is Nothing Then
            Dim tb As TextBox = CType(e.Control, TextBox)
            ' The grid reuses its editing control from one edit to the next, so the handler is
            ' removed before it is added to keep it attached only once.
            RemoveHandler tb.KeyPress, AddressOf TextBox_KeyPress
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPress
        Else
            Return
        End If
    End Sub
    ''' <summary>
    ''' Filters typed characters by the column being edited. It checks the column again on every key
    ''' because a reused TextBox may still carry this handler.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not dgv_codemaster.CurrentCell.ColumnIndex = 1 And Not dgv_codemaster.CurrentCell.ColumnIndex = 2 And Not dgv_codemaster.CurrentCell.ColumnIndex = 6 And Not dgv_codemaster.CurrentCell.ColumnIndex = 8 Then
            Exit Sub
        End If
        ' Between them, the two checks for the arrange number column block letters, spaces and
        ' '.', leaving only digits and control keys such as Backspace.
        If dgv_codemaster.CurrentCell.ColumnIndex = 6 Then
            If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ".") Then
                e.Handled = True
            End If
            If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = " " Or Char.IsLetter(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
        ' Apostrophes are blocked in the name and company columns, as the text goes into quoted
        ' SQL literals.
        If dgv_codemaster.CurrentCell.ColumnIndex = 1 Then
            If e.KeyChar = "'" Then
                e.Handled = True
            End If
        End If
        If dgv_codemaster.CurrentCell.ColumnIndex = 2 Then
            If e.KeyChar = "'" Then
                e.Handled = True
            End If
        End If
        ' The days column takes only digits and control keys, so Val reads a whole number from it
        ' when saving.
        If dgv_codemaster.CurrentCell.ColumnIndex = 8 Then
            If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter in a filter combo sends Tab, moving the focus on to the next control.
    ''' </summary>
    Private Sub cmb_type_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_type.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    ''' <summary>
    ''' Reloads the grid when the selection changes; -1, which the fill methods set, causes no
    ''' reload.
    ''' </summary>
    Private Sub cmb_type_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_type.SelectedIndexChanged
        If cmb_type.SelectedIndex < 0 Then
        Else
            fillgridview()
        End If

    End Sub

    ''' <summary>
    ''' Blocks apostrophes in the name filter and turns Enter into Tab, which moves the focus away
    ''' and fires Validated.
    ''' </summary>
    Private Sub txt_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_name.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    ''' <summary>
    ''' The name filter is applied when the focus leaves the box, not on each key.
    ''' </summary>
    Private Sub txt_name_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_name.Validated
        fillgridview()
    End Sub

    Private Sub cmb_doesqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_doesqty.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Same as the type combo: any real selection, including the blank entry at index 0, reloads
    ''' the grid.
    ''' </summary>
    Private Sub cmb_doesqty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_doesqty.SelectedIndexChanged
        If cmb_doesqty.SelectedIndex < 0 Then
        Else
            fillgridview()
        End If

    End Sub

    Private Sub cmb_doestype_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_doestype.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Picking the blank entry at index 0 also reloads, and fillgridview then drops this filter.
    ''' </summary>
    Private Sub cmb_doestype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_doestype.SelectedIndexChanged
        If cmb_doestype.SelectedIndex < 0 Then
        Else
            fillgridview()
        End If

    End Sub

    Private Sub cmb_precaution_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_precaution.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid for any selection except -1; index 0 removes the precaution filter.
    ''' </summary>
    Private Sub cmb_precaution_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_precaution.SelectedIndexChanged
        If cmb_precaution.SelectedIndex < 0 Then
        Else
            fillgridview()
        End If

    End Sub
End Class
