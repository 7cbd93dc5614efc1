' A single Windows form for browsing and editing rows of the diary table (id, diary_date, sub,
' detail, related). Records are shown one at a time in text boxes and all at once in grid1. The
' field current holds the id on display, and the navigation buttons, save, cancel and delete all
' move it through Current_Srno before show_data reloads the boxes. Add and Edit only switch the
' mode in X and the button states; btn_save then builds an insert or an update from X. Every query
' string goes through Getdata for reads and IUD for writes, after connection() has run in Load.
Imports System.Globalization
Imports System.Math
Public Class frm_diary
    ''' <summary>
    ''' Mode flag: "add" after btn_add, "edit" after btn_edit, and "" after a successful add or a
    ''' cancel; btn_save treats anything other than "add" as an update.
    ''' </summary>
    Dim X As String
    ''' <summary>
    ''' current is the id of the record in the text boxes, and 0 means none has been located yet.
    ''' </summary>
    Dim current, meditrow, mtotrow As Double
    Dim sqry As String

    Private Sub frm_diary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Pins the form to a fixed position on screen each time it is activated.
        Me.Top = 83
        Me.Left = 20
    End Sub
    Private Sub frm_diary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' connection() runs before any query below, so it has to stay first in Load.
        connection()
        btn_add.Enabled = True
        btn_cancel.Enabled = False
        btn_first.Enabled = True
        btn_last.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
        btn_save.Enabled = False
        btn_edit.Enabled = True
        btn_delete.Enabled = True
        ' Starts on the smallest id. With an empty table Current_Srno returns the 0 passed in, so
        ' show_data is skipped and the boxes stay blank.
        current = Current_Srno("diary", "id", current, "F")
        If current <> 0 Then
            show_data()
        End If
        fillgrid()
    End Sub
    ''' <summary>
    ''' Row count from the last fillgrid, which btn_save checks against its 100-row limit.
    ''' </summary>
    Dim dairy_count As Integer
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim dsa As DataSet
        Dim i As Integer = 0
        Dim sqry As String
        dsa = New DataSet
        ' The next id is the current maximum plus one; for example, a maximum of 7 gives 8.
        sqry = "select max(id) as m_id from diary"
        dsa = New DataSet
        dsa = Getdata(sqry)
        If dsa.Tables(0).Rows.Count > 0 Then
            ' On an empty table max(id) still returns one row holding NULL; appending "" turns it
            ' into "", Val gives 0, and the new id becomes 1.
            txt_id.Text = Val(dsa.Tables(0).Rows(0)("m_id") & "") + 1

        Else
            txt_id.Text = 1
        End If
        ' Setting current to 0 makes the later "L" lookup in save or cancel search for ids above
        ' 0, so it lands on the highest id, which is the row just inserted.
        current = 0
        txt_id.Enabled = False
        txt_date.Text = ""


        txt_rltn.Text = ""

        txt_sub.Text = ""
        txt_dtl.Text = ""

        X = "add"
        btn_add.Enabled = False
        btn_cancel.Enabled = True
        btn_first.Enabled = False
        btn_last.Enabled = False
        btn_next.Enabled = False
        btn_prev.Enabled = False
        btn_save.Enabled = True
        btn_edit.Enabled = False
        btn_delete.Enabled = False
        Me.txt_date.Focus()
        dsa.Clear()
        dsa.Dispose()
    End Sub

    Private Sub btn_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_edit.Click
        ' Only the mode and the buttons change here; the record already in the boxes becomes the
        ' target of the update in btn_save.
        X = "edit"
        btn_add.Enabled = False
        btn_cancel.Enabled = True
        btn_first.Enabled = False
        btn_last.Enabled = False
        btn_next.Enabled = False
        btn_prev.Enabled = False
        btn_save.Enabled = True
        btn_edit.Enabled = False
        btn_delete.Enabled = False
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        Dim sqry As String
        ' The buttons go back to browse mode before the confirmation, so they stay that way even
        ' if the user answers No.
        btn_add.Enabled = True
        btn_cancel.Enabled = False
        btn_first.Enabled = True
        btn_last.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
        btn_save.Enabled = False
        btn_edit.Enabled = True
        btn_delete.Enabled = True
        If txt_id.Text = "" Then
            Exit Sub
        End If
        If MsgBox("Are You Sure", vbInformation + vbYesNo, "Delete") = vbYes Then
            sqry = "delete from diary where id=" & Val(txt_id.Text) & ""
            IUD(sqry)

            MessageBox.Show("record deleted")
        Else

            Exit Sub
        End If
        ' After a delete the grid is refreshed and the view jumps to the first id; if no rows
        ' remain, "F" returns the deleted id unchanged and show_data blanks the boxes.
        fillgrid()
        current = Current_Srno("diary", "id", current, "F")
        If current <> 0 Then
            show_data()
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''
    'Function for Getting Current Sr.No
    ''''''''''''''''''''''''''''''''''''''
    Private Function Current_Srno(ByVal tab_Name As String, ByVal col_Name As String, ByVal Sr_No As Double, ByVal Nav_Type As String) As Double

        ' Builds a Top 1 query on col_Name relative to Sr_No: "F" gives the smallest value, "P"
        ' the nearest below, "N" the nearest above, and "L" the largest value above Sr_No. When
        ' nothing matches, Sr_No comes back unchanged, so Prev on the first record or Next on the
        ' last simply reloads it.
        Dim ds As New DataSet
        Dim sqry As String = ""
        Dim c_No As Double

        If Nav_Type = "F" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where  1=1 order by " & col_Name & " ASC"
        ElseIf Nav_Type = "P" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where " & col_Name & "<" & Sr_No & " order by " & col_Name & " DESC"
        ElseIf Nav_Type = "N" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where " & col_Name & ">" & Sr_No & " order by " & col_Name & " ASC"
        ElseIf Nav_Type = "L" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where " & col_Name & ">" & Sr_No & " order by " & col_Name & " Desc"
        End If
        '.......................................
        ds = New DataSet
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            ' The value is read from the "id" column whatever col_Name is passed, so callers here
            ' always pass "id".
            c_No = ds.Tables(0).Rows(0)("id") & ""
        Else
            c_No = Sr_No
        End If
        ds.Clear()
        ds = Nothing
        Return c_No
    End Function
    Public Sub show_data()
        Dim dss As New DataSet
        Dim sqry As String = ""

        ' The boxes are cleared before the lookup, so an id that no longer exists leaves them
        ' empty rather than showing stale data.
        txt_id.Text = ""
        txt_date.Text = ""

        txt_rltn.Text = ""

        txt_sub.Text = ""
        txt_dtl.Text = ""

        sqry = "select * from diary where id=" & current & ""
        dss = New DataSet
        dss = Getdata(sqry)
        If dss.Tables(0).Rows.Count > 0 Then


            txt_id.Text = Val(dss.Tables(0).Rows(0)("id") & "")
            ' The stored date goes through Select_Date for display, and btn_save reverses this
            ' through Insert_Date.
            txt_date.Text = (Select_Date(CStr(dss.Tables(0).Rows(0)("diary_date") & "")))

            txt_sub.Text = Trim(dss.Tables(0).Rows(0)("sub") & "")

            txt_dtl.Text = Trim(dss.Tables(0).Rows(0)("detail") & "")
            txt_rltn.Text = Trim(dss.Tables(0).Rows(0)("related") & "")
        End If
        dss.Clear()
        dss = Nothing
    End Sub

    Private Sub btn_first_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_first.Click

        current = Current_Srno("diary", "id", current, "F")
        If current <> 0 Then
            show_data()
        End If
    End Sub

    Private Sub btn_prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prev.Click
        current = Current_Srno("diary", "id", current, "P")
        If current <> 0 Then
            show_data()
        End If
    End Sub

    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        current = Current_Srno("diary", "id", current, "N")
        If current <> 0 Then
            show_data()
        End If
    End Sub

    Private Sub btn_last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_last.Click
        current = Current_Srno("diary", "id", current, "L")
        If current <> 0 Then
            show_data()
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''
    'Function for Filling Grid
    ''''''''''''''''''''''''''''''''''''''
    Public Sub fillgrid()
        Dim sqry As String = ""
        Dim ds As DataSet
        ds = New DataSet
        ' Rebuilds the grid from scratch on every call. The columns are, in order, id, date,
        ' subject, detail and related, matching the cells filled below.
        sqry = "select * from diary"
        ds = New DataSet
        ds = Getdata(sqry)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Clear Data
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        grid1.Rows.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            With grid1
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'FILL DATA
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    .Rows.Add()
                    .Rows(i).Cells(0).Value = Val(ds.Tables(0).Rows(i)("id") & "")
                    .Rows(i).Cells(1).Value = Select_Date(CStr(ds.Tables(0).Rows(i)("diary_date") & ""))
                    .Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i)("sub") & "")
                    .Rows(i).Cells(3).Value = Trim(ds.Tables(0).Rows(i)("detail") & "")
                    .Rows(i).Cells(4).Value = Trim(ds.Tables(0).Rows(i)("related") & "")
                Next
            End With

        End If
        ' The count is taken even when there are no rows, so dairy_count drops to 0 for an empty
        ' table.
        dairy_count = ds.Tables(0).Rows.Count
        ds.Clear()
        ds = Nothing
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        btn_add.Enabled = True
        btn_cancel.Enabled = False
        btn_first.Enabled = True
        btn_last.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
        btn_save.Enabled = False
        btn_edit.Enabled = True
        btn_delete.Enabled = True
        ' Returns to the highest id above current. After an aborted add current is 0, so this
        ' shows the newest record.
        current = Current_Srno("diary", "id", current, "L")
        If current <> 0 Then
            show_data()
        End If
        ' Clearing X leaves save, if reached, in update mode; save is disabled here anyway.
        X = ""
        btn_add.Focus()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Collects every missing required field into one numbered message. For example, an empty date
    ''' and detail give "1. Date" and "2. Detail". The related field is optional.
    ''' </summary>
    Private Function Check_Empty() As Boolean
        Dim Err As Boolean
        Dim err_count As Integer
        Dim mstr As String = ""
        Dim err_msg As String = ""

        If txt_id.Text = "" Then
            err_count += 1
            mstr += CStr(err_count) & ". Id" & vbCrLf
            Err = True
        End If
        If txt_date.Text = "" Then
            err_count += 1
            mstr += CStr(err_count) & ". Date" & vbCrLf
            Err = True
        End If
        If txt_sub.Text = "" Then
            err_count += 1
            mstr += CStr(err_count) & ". Subject" & vbCrLf
            Err = True
        End If
        If txt_dtl.Text = "" Then
            err_count += 1
            mstr += CStr(err_count) & ". Detail" & vbCrLf
            Err = True
        End If

        If Err = True Then
            MsgBox(err_msg & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & mstr, MsgBoxStyle.Critical, "Empty")
        End If

        ' True means at least one field was empty and the caller must not save.
        Return Err
    End Function

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        ' Saving is refused without a message once the grid or the last fill counted more than 100
        ' rows.
        If Val(grid1.Rows.Count) > 100 Or dairy_count > 100 Then
            Exit Sub
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Check Empty Field
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Check_Empty() Then Exit Sub

        Dim sqry As String

        Dim dss_S As DataSet
        Dim Max_db_Sr_No As Double = 0
        '............................
        dss_S = New DataSet

        '/////////////////////////////////////////////////
        'CHECK ADD OR EDIT
        '/////////////////////////////////////////////////
        If X = "add" Then

            '/////////////////////////////////////////////////
            'ADD
            '/////////////////////////////////////////////////

            sqry = "insert into diary (id,diary_date,sub,detail,related) values(" & Val(txt_id.Text) & " , '" & Insert_Date(txt_date.Text) & "','" & Replace(txt_sub.Text, "'", "''") & "','" & Replace(txt_dtl.Text, "'", "''") & "','" & Replace(txt_rltn.Text, "'", "''") & "')"
            IUD(sqry)
            MessageBox.Show("Saved Successfully")
            X = ""
        Else
            '/////////////////////////////////////////////////
            'EDIT
            '/////////////////////////////////////////////////

            sqry = " update diary set diary_date='" & Insert_Date(txt_date.Text) & "',sub='" & Replace(Trim(txt_sub.Text), "'", "''") & "',detail='" & Replace(Trim(txt_dtl.Text), "'", "''") & "',related='" & Replace(Trim(txt_rltn.Text), "'", "''") & "'where id = " & Val(txt_id.Text) & ""
            IUD(sqry)
            MessageBox.Show("Updated successfully")

        End If
        btn_add.Enabled = True
        btn_cancel.Enabled = False
        btn_first.Enabled = True
        btn_last.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
        btn_save.Enabled = False
        btn_edit.Enabled = True
        btn_delete.Enabled = True
        ' Relocates through "L" from current, then rebuilds the grid so it shows the saved row.
        current = Current_Srno("diary", "id", current, "L")
        If current <> 0 Then
            show_data()
        End If
        fillgrid()
    End Sub

    Private Sub txt_date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_date.KeyPress

        ' Enter moves focus to the next control by sending Tab.
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_date_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_date.Validating
        Try
            ' An empty entry or one of exactly four characters is accepted as it stands. Anything
            ' shorter than 10 characters is rejected and cleared.
            If txt_date.Text = "" Then
                Exit Sub
            ElseIf Len(Trim(txt_date.Text)) = 4 Then
                Exit Sub
            ElseIf Len(Trim(txt_date.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_date.Focus()
                txt_date.Text = ""
                Exit Sub
            ElseIf Len(txt_date.Text) = 10 Then
                ' For a 10-character entry, characters 1-2, 4-5 and 7-10 are read as day, month
                ' and year. An impossible date, such as day 31 in a 30-day month, makes ParseExact
                ' throw, and the Catch below shows the same message and clears the box.
                If IsDate(DateTime.ParseExact(Mid(txt_date.Text, 1, 2) & Mid(txt_date.Text, 4, 2) & Mid(txt_date.Text, 7, 4), "ddMMyyyy", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) = False Then
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_date.Text = ""
            txt_date.Focus()
        End Try
    End Sub

    Private Sub txt_id_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_id.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_dtl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_dtl.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send(vbTab)

        End If
        ' Apostrophes are swallowed as they are typed in the subject, detail and related boxes.
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_rltn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_rltn.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_sub_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sub.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_id_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_id.LostFocus
        ' A lookup is made when the user leaves the id box with a value in it. txt_id is disabled
        ' during an add, so this mostly applies to browsing.
        If Trim(txt_id.Text) = "" Then
            Exit Sub
        End If
        Dim ds As DataSet
        Dim sqry As String

        ds = New DataSet
        sqry = " select * from diary where id= " & Val(txt_id.Text) & ""

        ds = New DataSet
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            ' A matching id becomes the current record, so navigation continues from it.
            current = Val(txt_id.Text)
            show_data()
        Else
            ' For an unknown id the date is prefilled with today in dd/MM/yyyy form, and the other
            ' fields are cleared before the message.
            txt_date.Text = Format(Now, "dd/MM/yyyy")

            txt_sub.Text = ""
            txt_dtl.Text = ""
            txt_rltn.Text = ""
            MsgBox("id not found")

        End If
        ds.Clear()
        ds.Dispose()
    End Sub

    Private Sub grid1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid1.CellClick
        Dim sqry As String = ""
        Dim mno As Integer = 0
        If grid1.CurrentRow Is Nothing Then Exit Sub
        ' The id is taken from the first grid cell of the clicked row and the record is re-read
        ' from the database, not from the grid.
        mno = grid1.CurrentRow.Cells(0).Value

        Dim ds As DataSet
        ds = New DataSet
        sqry = "select * from diary where id=" & Val(mno) & " "
        ds = New DataSet
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then


            ' These fill the same boxes as show_data but leave current unchanged, so Prev and Next
            ' still move from the previously navigated record.
            txt_id.Text = Val(ds.Tables(0).Rows(0)("id") & "")
            txt_date.Text = Select_Date(CStr(ds.Tables(0).Rows(0)("diary_date") & ""))

            txt_sub.Text = Trim(ds.Tables(0).Rows(0)("sub") & "")

            txt_dtl.Text = Trim(ds.Tables(0).Rows(0)("detail") & "")
            txt_rltn.Text = Trim(ds.Tables(0).Rows(0)("related") & "")
        End If
        ds.Clear()
        ds = Nothing
    End Sub

    Private Sub txt_id_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_id.TextChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
