' Runs a reusable lookup dialog that lets a caller pick a code from a table. HelpWindow receives a
' table name, an optional second table to left-join, a filter and up to seven field descriptions,
' sets up the filter boxes and list columns, and then runs the first search. Two query builders
' fill the list: showdata (checkbox ticked) matches text anywhere with LIKE, and showdata1 matches
' text from the left with left(). Depending on the row count, the search closes the form, takes
' the only row, or opens the dialog modally. The picked first-column text goes into HelpCode, and
' tmp_flag tells a first search apart from a search made while the dialog is already open.
Imports System.Data.OleDb
Imports System.Globalization


Public Class frm_helpwindow


    Public mcon As dbConnection = New dbConnection       ' Object of Database connection class  
    Public fldcode1 As Integer
    ''' <summary>
    ''' Main table placed after FROM; when HelpTblName2 is non-empty, it becomes the left side of a
    ''' left outer join.
    ''' </summary>
    Public HelpTblName As String
    Public HelpTblName2 As String
    ''' <summary>
    ''' Column names read by both query builders. HelpWindow fills only the first seven, and Hfld1
    ''' is the column whose value is both filtered as a number and returned through HelpCode.
    ''' </summary>
    Public Hfld1, Hfld2, Hfld3, Hfld4, Hfld5, Hfld6, Hfld7, Hfld8, Hfld9, Hfld10, Hfld11, Hfld12 As String
    ''' <summary>
    ''' Number of fields in use; the loops only have cases up to 7, so a larger count adds nothing
    ''' beyond field 7.
    ''' </summary>
    Public HelpNoOfField As Integer
    Public Where_Clause As String
    ''' <summary>
    ''' In the single-table query this is appended after an "and", so it must be a complete
    ''' condition. In the join query it becomes the ON condition and is not part of WHERE.
    ''' </summary>
    Public HelpWhere_Clause As String
    ''' <summary>
    ''' Empty means the next multi-row result should open the dialog; "F" (Find button) and "T"
    ''' (filter key press) mean the dialog is already showing, so only the list is refreshed.
    ''' </summary>
    Public tmp_flag As String
    ''' <summary>
    ''' Holds either "" or " order by ..."; only the single-table query appends it.
    ''' </summary>
    Public tmp_orderby As String

    Private Sub btn_exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_exit.Click
        tmp_flag = ""
        Me.Close()      'close on click
    End Sub

    ''' <summary>
    ''' Field arguments come in triples of column name, caption and width: fld1–fld3 for field 1,
    ''' fld4–fld6 for field 2, and so on. Fields 6 and 7 get a filter box and caption but no list
    ''' column, and their width arguments are not read. For example, NoOfField = 2 with fld1="code",
    ''' fld2="Code", fld3="80", fld4="name", fld5="Name", fld6="200" gives two list columns, 80 and
    ''' 200 wide. Returns True once the first search has finished, and the caller then reads
    ''' HelpCode.
    ''' </summary>
    Public Function HelpWindow(ByVal orderstring As String, ByVal tblname As String, ByVal tblname2 As String, ByVal fldCode As String, _
                               ByVal Where_Cl As String, ByVal NoOfField As Integer, _
                               Optional ByVal fld1 As String = "", Optional ByVal fld2 As String = "", Optional ByVal fld3 As String = "", _
                               Optional ByVal fld4 As String = "", Optional ByVal fld5 As String = "", Optional ByVal fld6 As String = "", _
                               Optional ByVal fld7 As String = "", Optional ByVal fld8 As String = "", Optional ByVal fld9 As String = "", _
                               Optional ByVal fld10 As String = "", Optional ByVal fld11 As String = "", Optional ByVal fld12 As String = "", _
                               Optional ByVal fld13 As String = "", Optional ByVal fld14 As String = "", Optional ByVal fld15 As String = "", _
                               Optional ByVal fld16 As String = "", Optional ByVal fld17 As String = "", Optional ByVal fld18 As String = "", _
                               Optional ByVal fld19 As String = "", Optional ByVal fld20 As String = "", Optional ByVal fld21 As String = "", _
                               Optional ByVal fld22 As String = "", Optional ByVal fld23 As String = "", Optional ByVal fld24 As String = "") As Boolean
        Try
            ' A new lookup starts with no pick and with the dialog not yet shown.
            HelpCode = ""
            tmp_flag = ""
            HelpTblName = tblname
            HelpTblName2 = tblname2
            HelpNoOfField = NoOfField
            HelpWhere_Clause = Where_Cl

            ' For example, orderstring "name" becomes " order by name", and an empty string adds
            ' no ordering.
            If orderstring <> "" Then
                tmp_orderby = " order by " & orderstring
            Else
                tmp_orderby = ""
            End If

            ' Clear removes both columns and items, so reusing the same form instance does not
            ' stack extra columns from an earlier call.
            lst_show.Clear()
            For i = 1 To NoOfField
                Select Case i
                    Case 1
                        ' CInt throws on a blank or non-numeric width, and the Catch then returns
                        ' False before any query runs.
                        lst_show.Columns.Add(fld2, CInt(fld3), HorizontalAlignment.Left)
                        txt_fld1.Visible = True
                        lblfld1.Visible = True
                        lblfld1.Text = fld2
                        Hfld1 = fld1
                    Case 2
                        lst_show.Columns.Add(fld5, CInt(fld6), HorizontalAlignment.Left)
                        txt_fld2.Visible = True
                        lblfld2.Visible = True
                        lblfld2.Text = fld5
                        Hfld2 = fld4
                    Case 3
                        lst_show.Columns.Add(fld8, CInt(fld9), HorizontalAlignment.Left)
                        txt_fld3.Visible = True
                        lblfld3.Visible = True
                        lblfld3.Text = fld8
                        Hfld3 = fld7
                    Case 4
                        lst_show.Columns.Add(fld11, CInt(fld12), HorizontalAlignment.Left)
                        txt_fld4.Visible = True
                        lblfld4.Visible = True
                        lblfld4.Text = fld11
                        Hfld4 = fld10
                    Case 5
                        lst_show.Columns.Add(fld14, CInt(fld15), HorizontalAlignment.Left)
                        txt_fld5.Visible = True
                        lblfld5.Visible = True
                        lblfld5.Text = fld14
                        Hfld5 = fld13
                    Case 6
                        txt_fld6.Visible = True
                        lblfld6.Visible = True
                        lblfld6.Text = fld17
                        Hfld6 = fld16
                    Case 7
                        txt_fld7.Visible = True
                        lblfld7.Visible = True
                        lblfld7.Text = fld20
                        Hfld7 = fld19
                End Select
            Next

            ' Because tmp_flag was just cleared, a multi-row result makes the builder call
            ' ShowDialog. This call therefore blocks until the user picks a row or exits, and only
            ' then does the function return True.
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub bt_find_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_find.Click
        Try
            ' Marks the dialog as open so a multi-row result only refreshes the list. A result of
            ' zero or one row still closes the form.
            tmp_flag = "F"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Parses the code box with the invariant culture, allowing only a sign and a decimal point,
    ''' then writes the number back as invariant text. The value placed in the SQL is therefore
    ''' always a plain numeric literal. For example, " -12.50 " gives "-12.50", while "1,000" or
    ''' "abc" give False with an empty literal.
    ''' </summary>
    Private Function CodeLiteral(ByVal text As String, ByRef literal As String) As Boolean
        Dim value As Decimal
        If Decimal.TryParse(Trim(text), NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, value) Then
            literal = value.ToString(CultureInfo.InvariantCulture)
            Return True
        End If
        literal = ""
        Return False
    End Function

    ''' <summary>
    ''' Builds the select list and the WHERE clause in a single pass over the fields. Field 1 is
    ''' always handled first and opens WHERE with either the code equality or "1=1", so every later
    ''' part can safely begin with " and ". For example, fields code and name, an empty code box and
    ''' "ab" in the name box give: select code,name from T where  1=1  and name like '%ab%'  and
    ''' &lt;HelpWhere_Clause&gt; &lt;order by&gt;.
    ''' </summary>
    Private Function showdata() As Boolean
        Dim tmp_insertstmt, tmp_wherecla As String
        Dim i As Integer
        Dim itmx As ListViewItem
        Dim dataset1 As New DataSet
        Try
            tmp_wherecla = "where "
            tmp_insertstmt = "select "
            For i = 1 To HelpNoOfField
                Select Case i
                    Case 1
                        tmp_insertstmt = tmp_insertstmt & Hfld1
                        If Trim(txt_fld1.Text) <> "" Then
                            Dim codeValue As String = ""
                            ' A code that is not a number ends the search at once, leaving the
                            ' list and HelpCode unchanged.
                            If Not CodeLiteral(txt_fld1.Text, codeValue) Then
                                Exit Function
                            End If
                            tmp_wherecla = tmp_wherecla & "" & Hfld1 & " = " & codeValue & " "
                        Else
                            tmp_wherecla = tmp_wherecla & " 1=1 "
                        End If
                    Case 2
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld2
                        ' Text fields always get a LIKE clause here, even when the box is empty
                        ' ('%%'). Doubling single quotes keeps the typed text inside the SQL
                        ' string literal.
                        tmp_wherecla = tmp_wherecla & " and " & Hfld2 & " like '%" & Replace(txt_fld2.Text, "'", "''") & "%' "
                    Case 3
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld3
                        tmp_wherecla = tmp_wherecla & " and " & Hfld3 & " like '%" & Replace(txt_fld3.Text, "'", "''") & "%'"
                    Case 4
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld4
                        ' Date boxes filter only when the trimmed text is exactly 10 characters, a
                        ' full dd/MM/yyyy entry; anything else leaves that column unfiltered.
                        If Len(Trim(txt_fld4.Text)) = 10 Then
                            tmp_wherecla = tmp_wherecla & " and " & Hfld4 & " like '%" & Insert_Date(txt_fld4.Text) & "%'"
                        End If
                    Case 5
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld5
                        tmp_wherecla = tmp_wherecla & " and " & Hfld5 & " like '%" & Replace(txt_fld5.Text, "'", "''") & "%'"
                    Case 6
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld6
                        If Len(Trim(txt_fld6.Text)) = 10 Then
                            tmp_wherecla = tmp_wherecla & " and " & Hfld6 & " like '%" & Insert_Date(txt_fld6.Text) & "%'"
                        End If
                    Case 7
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld7
                        If Len(Trim(txt_fld7.Text)) = 10 Then
                            tmp_wherecla = tmp_wherecla & " and " & Hfld7 & " like '%" & Insert_Date(txt_fld7.Text) & "%'"
                        End If
                End Select
            Next

            ' In the join form, the order-by set up in HelpWindow is not appended.
            If HelpTblName2 <> "" Then
                tmp_insertstmt = tmp_insertstmt & " from (" & HelpTblName & " left outer join " & HelpTblName2 + " on " & HelpWhere_Clause & " ) " & tmp_wherecla & ""
            Else
                tmp_insertstmt = tmp_insertstmt & " from " & HelpTblName & " " & tmp_wherecla & " and " & HelpWhere_Clause & " " & tmp_orderby
            End If

            dataset1 = New DataSet
            ' Only the first table of the returned DataSet is read; its columns are looked up by
            ' the same names used in the select list.
            dataset1 = Getdata(tmp_insertstmt)
            lst_show.Items.Clear()
            ' For each row, field 1 creates the list item and later fields add subitems to that
            ' same item, so Hfld1 must be field 1. Field 7 is selected and filtered but never
            ' shown in the list.
            For row = 0 To dataset1.Tables(0).Rows.Count - 1
                For x = 1 To HelpNoOfField
                    Select Case x
                        Case 1
                            itmx = lst_show.Items.Add(dataset1.Tables(0).Rows(row).Item(Hfld1))
                        Case 2
                            itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld2))
                        Case 3
                            ' Appending "" turns a DBNull value into an empty string before Trim.
                            itmx.SubItems.Add(Trim((dataset1.Tables(0).Rows(row).Item(Hfld3)) & ""))
                        Case 4
                            ' A blank or null date is shown empty; only a non-blank value goes
                            ' through Select_Date.
                            If Trim((dataset1.Tables(0).Rows(row).Item(Hfld4)) & "") <> "" Then
                                itmx.SubItems.Add(Select_Date((dataset1.Tables(0).Rows(row).Item(Hfld4))))
                            Else
                                itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld4) & "")
                            End If
                        Case 5
                            itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld5) & "")
                        Case 6
                            itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld6) & "")
                    End Select
                Next
            Next
            dataset1.Clear()
            dataset1.Dispose()
            ' Zero rows close the form, and HelpCode stays as HelpWindow left it. This also
            ' happens during a search inside the open dialog.
            If lst_show.Items.Count = 0 Then
                tmp_flag = ""
                Me.Close()
            End If
            ' A single match is taken automatically, even when it results from a search typed into
            ' the open dialog.
            If lst_show.Items.Count = 1 Then
                HelpCode = lst_show.Items(0).Text
                Me.Close()
            End If
            If lst_show.Items.Count > 1 Then
                If tmp_flag = "" Then
                    ' ShowDialog blocks here. The Find button and the filter-box key handlers run
                    ' inside it and call back into the builders with a non-empty tmp_flag, so the
                    ' dialog is never opened twice.
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Any error is shown to the user and swallowed, and the function returns its default
            ' False, which HelpWindow ignores.
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Same flow as showdata, but with stricter matching. A blank text box adds no condition, a
    ''' filled one must match the left part of the column, and dates must be equal. For example,
    ''' "Ab" in the name box adds " and left(name,2)='Ab'", where the length 2 comes from the
    ''' trimmed text.
    ''' </summary>
    Private Function showdata1() As Boolean
        Dim tmp_insertstmt, tmp_wherecla As String
        Dim i As Integer
        Dim itmx As ListViewItem
        Dim dataset1 As New DataSet
        Try
            tmp_wherecla = "where "
            tmp_insertstmt = "select "
            For i = 1 To HelpNoOfField
                Select Case i
                    Case 1
                        tmp_insertstmt = tmp_insertstmt & Hfld1
                        If Trim(txt_fld1.Text) <> "" Then
                            Dim codeValue As String = ""
                            If Not CodeLiteral(txt_fld1.Text, codeValue) Then
                                Exit Function
                            End If
                            tmp_wherecla = tmp_wherecla & "" & Hfld1 & " = " & codeValue & " "
                        Else
                            tmp_wherecla = tmp_wherecla & " 1=1 "
                        End If
                    Case 2
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld2
                        If Trim(txt_fld2.Text) <> "" Then
                            ' The trimmed text sets both the left() length and the compared
                            ' literal, so surrounding spaces are ignored on both sides.
                            tmp_wherecla = tmp_wherecla & " and left(" & Hfld2 & "," & Len(Trim(txt_fld2.Text)) & ")='" & Replace(Trim(txt_fld2.Text), "'", "''") & "'  "
                        End If
                    Case 3
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld3
                        If Trim(txt_fld3.Text) <> "" Then
                            tmp_wherecla = tmp_wherecla & " and left(" & Hfld3 & "," & Len(Trim(txt_fld3.Text)) & ")='" & Replace(Trim(txt_fld3.Text), "'", "''") & "'  "
                        End If
                    Case 4
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld4
                        If Len(Trim(txt_fld4.Text)) = 10 Then
                            ' Equality on the converted date, unlike the LIKE match that showdata
                            ' uses.
                            tmp_wherecla = tmp_wherecla & " and " & Hfld4 & " = '" & Insert_Date(txt_fld4.Text) & "'"
                        End If
                    Case 5
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld5
                        If Trim(txt_fld5.Text) <> "" Then
                            tmp_wherecla = tmp_wherecla & " and left(" & Hfld5 & "," & Len(Trim(txt_fld5.Text)) & ")='" & Replace(Trim(txt_fld5.Text), "'", "''") & "'  "
                        End If
                    Case 6
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld6
                        If Len(Trim(txt_fld6.Text)) = 10 Then
                            tmp_wherecla = tmp_wherecla & " and " & Hfld6 & " = '" & Insert_Date(txt_fld6.Text) & "'"
                        End If
                    Case 7
                        tmp_insertstmt = tmp_insertstmt & "," & Hfld7
                        If Len(Trim(txt_fld7.Text)) = 10 Then
                            tmp_wherecla = tmp_wherecla & " and " & Hfld7 & " = '" & Insert_Date(txt_fld7.Text) & "'"
                        End If
                End Select
            Next
            
            If HelpTblName2 <> "" Then
                tmp_insertstmt = tmp_insertstmt & " from (" & HelpTblName & " left outer join " & HelpTblName2 + " on " & HelpWhere_Clause & " ) " & tmp_wherecla & ""
            Else
                tmp_insertstmt = tmp_insertstmt & " from " & HelpTblName & " " & tmp_wherecla & " and " & HelpWhere_Clause & " " & tmp_orderby
            End If

            dataset1 = New DataSet
            dataset1 = Getdata(tmp_insertstmt)

            lst_show.Items.Clear()
            For row = 0 To dataset1.Tables(0).Rows.Count - 1
                ' This builder puts only five columns into the list; fields 6 and 7 are selected
                ' and filtered but not shown.
                For x = 1 To HelpNoOfField
                    Select Case x
                        Case 1
                            itmx = lst_show.Items.Add(dataset1.Tables(0).Rows(row).Item(Hfld1))
                        Case 2
                            itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld2))
                        Case 3
                            itmx.SubItems.Add(Trim((dataset1.Tables(0).Rows(row).Item(Hfld3)) & ""))
                        Case 4
                            If Trim((dataset1.Tables(0).Rows(row).Item(Hfld4)) & "") <> "" Then
                                itmx.SubItems.Add(Select_Date((dataset1.Tables(0).Rows(row).Item(Hfld4))))
                            Else
                                itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld4) & "")
                            End If
                        Case 5
                            itmx.SubItems.Add(dataset1.Tables(0).Rows(row).Item(Hfld5) & "")
                    End Select
                Next
            Next

            dataset1.Clear()
            dataset1.Dispose()

            If lst_show.Items.Count = 0 Then
                tmp_flag = ""
                Me.Close()
            End If
            If lst_show.Items.Count = 1 Then
                HelpCode = lst_show.Items(0).Text
                Me.Close()
            End If
            If lst_show.Items.Count > 1 Then
                If tmp_flag = "" Then
                    Me.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Function

    Private Sub lst_Show_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lst_show.KeyPress
        ' Enter or Space on the list picks the selected row. Setting KeyChar to Chr(0) stops the
        ' key from being processed further after the form closes.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then          '13=Enter else 32=Space
            Try
                If lst_show.SelectedItems.Count > 0 Then
                    tmp_flag = ""
                    HelpCode = lst_show.SelectedItems(0).Text          ' selected item text is selected
                    Me.Close()
                    e.KeyChar = Chr(0)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Down arrow moves focus from a filter box into the list, so a row can be reached without the
    ''' mouse. The other filter boxes have the same handler.
    ''' </summary>
    Private Sub txt_fld1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld1.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter or Space in a filter box reruns the search with tmp_flag "T" and then sends Tab to
    ''' move to the next control. The same pattern repeats for each filter box.
    ''' </summary>
    Private Sub txt_fld1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld1.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then    '13=Enter else 32=Space
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)      'Tab to Next Control
        End If
    End Sub

    Private Sub txt_fld2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld2.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    Private Sub txt_fld2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld2.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then              '13=Enter, 32=Spce
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)                          'Tab to Next Control
        End If
    End Sub

    Private Sub txt_fld3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld3.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    Private Sub txt_fld3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld3.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then    '13=Enter
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)      'Tab to Next Control
        End If
    End Sub

    Private Sub txt_fld5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld5.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    Private Sub txt_fld5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld5.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then    '13=Enter
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)      'Tab to Next Control
        End If
    End Sub

    ''' <summary>
    ''' Resets the filter boxes and hides fields 3 to 7. Fields 1 and 2 stay visible, since every
    ''' lookup uses at least those in HelpWindow's layout.
    ''' </summary>
    Private Sub frm_helpwindow_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        txt_fld1.Text = ""
        txt_fld2.Text = ""
        txt_fld3.Text = ""
        txt_fld4.Text = ""
        txt_fld5.Text = ""
        txt_fld6.Text = ""
        txt_fld7.Text = ""
        tmp_flag = ""
        lblfld3.Visible = False
        lblfld4.Visible = False
        lblfld5.Visible = False
        lblfld6.Visible = False
        lblfld7.Visible = False
        txt_fld3.Visible = False
        txt_fld4.Visible = False
        txt_fld5.Visible = False
        txt_fld6.Visible = False
        txt_fld7.Visible = False

    End Sub

    ''' <summary>
    ''' Load fires when the form is first shown, which is after HelpWindow has already run its first
    ''' query.
    ''' </summary>
    Private Sub frm_helpwindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        connection()
    End Sub


    ''' <summary>
    ''' Double-click picks a row the same way Enter or Space does on the list.
    ''' </summary>
    Private Sub lst_show_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lst_show.MouseDoubleClick
        Try
            If lst_show.SelectedItems.Count > 0 Then
                tmp_flag = ""
                HelpCode = lst_show.SelectedItems(0).Text          ' selected item text is selected
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_fld4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld4.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    Private Sub txt_fld4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld4.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then      '13=Enter, 32=Spce
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_fld4_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txt_fld4.MaskInputRejected

    End Sub

    Private Sub txt_fld6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld6.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    Private Sub txt_fld6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld6.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then      '13=Enter, 32=Spce
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_fld7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_fld7.KeyDown
        If e.KeyCode = Keys.Down Then
            lst_show.Focus()
        End If
    End Sub

    Private Sub txt_fld7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fld7.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(32) Then      '13=Enter, 32=Spce
            tmp_flag = "T"
            If chk_fromleft.Checked = True Then
                showdata()
            Else
                showdata1()
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub lst_show_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_show.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' An empty entry or a four-character entry passes without checks, and a trimmed entry shorter
    ''' than 10 characters is cleared with focus sent back. An exact 10-character entry is rebuilt
    ''' from characters 1–2, 4–5 and 7–10 as ddMMyyyy and checked; a failed check only warns and
    ''' keeps the text. Entries longer than 10 characters are not checked.
    ''' </summary>
    Private Sub txt_fld6_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_fld6.Validated
        If txt_fld6.Text = "" Then
            Exit Sub
        End If
        If Len(Trim(txt_fld6.Text)) = 4 Then
            Exit Sub
        End If
        If Len(Trim(txt_fld6.Text)) < 10 Then
            MsgBox("Invalid Date", vbCritical, "Invalid Data")
            txt_fld6.Focus()
            txt_fld6.Text = ""
            Exit Sub
        End If
        If Len(txt_fld6.Text) = 10 Then
            ' The parsed date itself is discarded; only the success flag is used.
            Dim lvalue As Boolean = DateTime.TryParseExact(Mid(txt_fld6.Text, 1, 2) & Mid(txt_fld6.Text, 4, 2) & Mid(txt_fld6.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat, DateTimeStyles.None, Nothing)
            If lvalue = False Then
                MessageBox.Show("Invalid Date")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same checks as txt_fld6_Validated, applied to the second date filter box used for field 7.
    ''' </summary>
    Private Sub txt_fld7_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txt_fld7.Validated
        If txt_fld7.Text = "" Then
            Exit Sub
        End If
        If Len(Trim(txt_fld7.Text)) = 4 Then
            Exit Sub
        End If

        If Len(Trim(txt_fld7.Text)) < 10 Then
            MsgBox("Invalid Date", vbCritical, "Invalid Data")
            txt_fld7.Focus()
            txt_fld7.Text = ""
            Exit Sub
        End If
       
        If Len(txt_fld7.Text) = 10 Then
            Dim lvalue As Boolean = DateTime.TryParseExact(Mid(txt_fld7.Text, 1, 2) & Mid(txt_fld7.Text, 4, 2) & Mid(txt_fld7.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat, DateTimeStyles.None, Nothing)
            If lvalue = False Then
                MessageBox.Show("Invalid Date")
            End If
        End If

    End Sub
End Class
