''' <summary>
''' Form for picking contact email addresses: the user filters contacts by name, email and category,
''' the matching emails appear in a checked list, and when the form is disposed the still-checked
''' emails are copied into the shared arr_email array. Load fills the category combo, the search
''' button builds whr_clause, and show_data reads it, so show_data needs a search to have run first.
''' Enter acts like Tab in the inputs, and Down arrow jumps to the results list.
''' </summary>
Public Class frm_search
  
    Private whr_clause As String
    Private ord_str As String
 
    Dim curr As Double

    Private Sub frm_search_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
       
        ' Runs on every activation, so the form snaps back to this spot whenever it regains focus.
        Me.Top = 101
        Me.Left = 620
    End Sub

    Private Sub frm_search_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Dim i, idx As Integer
        idx = 0
        arr_email = Nothing
        ' arr_email starts as one empty slot; each checked item fills the current slot and then
        ' grows the array, so it always ends with one unused slot. Two checked items give three
        ' elements, the last one Nothing.
        ReDim Preserve arr_email(0)
        For i = 0 To lst_record.Items.Count - 1
            If lst_record.GetItemChecked(i) = True Then
                arr_email(idx) = lst_record.Items(i)
                ReDim Preserve arr_email(UBound(arr_email) + 1)
                idx = idx + 1
            End If
        Next

    End Sub

    Private Sub frm_search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call connection()
        fill_cat()
    End Sub

    Private Sub btn_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_search.Click
        ' " 1=1 " is always true, so each filter below can add " and ..." without checking whether
        ' an earlier condition exists.
        whr_clause = " 1=1 "
        ord_str = ""
        If txt_name.Text <> "" Then
            ' Input is trimmed and uppercased, and single quotes are doubled so the text stays
            ' inside the SQL literal. The trailing % makes this a prefix match.
            whr_clause = whr_clause & " and Cname like'" & Replace(UCase(Trim(txt_name.Text)), "'", "''") & "%'"
        End If
        If txt_email.Text <> "" Then
            whr_clause = whr_clause & " and email like'" & Replace(UCase(Trim(txt_email.Text)), "'", "''") & "%' "
        End If
        If cmb_cat.Text <> "" Then
            whr_clause = whr_clause & " and Category like'" & Replace(UCase(Trim(cmb_cat.Text)), "'", "''") & "%'"
        End If
        Call show_data()
    End Sub

    Public Sub show_data()
        Dim qry As String
        Dim rs As DataSet

        rs = New DataSet
        Dim count As Integer = 0
        ' Rows with an empty email are left out, and results follow id1 order.
        qry = " select * from contact where email <> '' and " & whr_clause & " order by id1"
        rs = New DataSet
        rs = Getdata(qry)

        Me.lst_record.Items.Clear()
        For count = 0 To rs.Tables(0).Rows.Count - 1
            lst_record.Items.Add(rs.Tables(0).Rows.Item(count)("email") & "")
            ' The list was cleared first, so the row index equals the new item's index; every
            ' result starts checked.
            lst_record.SetItemCheckState(count, CheckState.Checked)
        Next
        rs.Clear()


    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub btn_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reset.Click
        txt_name.Text = ""
        txt_email.Text = ""
        cmb_cat.Text = ""
        ' Resetting SelectedIndex as well as Text leaves no category selected.
        cmb_cat.SelectedIndex = -1
    End Sub

    Public Sub fill_cat()
        Dim qry As String = ""
        Dim rsum As DataSet

        rsum = New DataSet
        qry = "Select distinct category from contact"
        rsum = New DataSet
        rsum = Getdata(qry)
        ' Categories are appended to the combo's existing items.
        If rsum.Tables(0).Rows.Count() > 0 Then
            For i As Integer = 0 To rsum.Tables(0).Rows.Count - 1
                Me.cmb_cat.Items.Add(rsum.Tables(0).Rows.Item(i)("category") & "")
            Next
        End If
        rsum.Clear()
    End Sub

    Private Sub txt_email_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_email.KeyDown
        ' Down arrow moves focus from the filter box to the results list.
        If e.KeyCode = Keys.Down Then
            Me.lst_record.Focus()
        End If
    End Sub

    Private Sub txt_name_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_name.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.lst_record.Focus()
        End If
    End Sub

    Private Sub txt_name_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_name.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter sends Tab, moving focus to the next control in tab order.
            SendKeys.Send(Chr(9))
        End If
      

    End Sub

    Private Sub txt_email_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_email.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(9))
        End If

    End Sub

    Private Sub cmb_cat_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_cat.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.lst_record.Focus()
        End If
    End Sub

    Private Sub cmb_cat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_cat.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(9))
        End If

    End Sub
End Class
