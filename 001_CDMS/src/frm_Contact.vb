' Provides a Windows form for keeping contacts, with a work and a home set of address fields, a
' photo, and a grid that lists every contact by name. All reads and writes go through the shared
' helpers Getdata and IUD, and each query is built in the shared field sqry. Browsing is driven by
' current_srno: the navigation buttons, a grid double-click and typing an id each set it, and
' show_data then loads that record into the controls. Add and Edit only set mode and lock
' navigation; Save uses mode to choose between insert and update, then restores browsing and
' reloads the combos, the grid and the highest id. Key handlers and validators filter input before
' it reaches the SQL text.
Imports System
Imports System.Globalization
Public Class frm_Contact
    ''' <summary>
    ''' Shared buffer for the query text. Every method overwrites it before its own Getdata or IUD
    ''' call, so its value never carries from one method to another.
    ''' </summary>
    Dim sqry As String
    ''' <summary>
    ''' Id of the record currently shown. Current_No returns a Double, which is stored here as text
    ''' and compared with 0 to decide whether a record exists.
    ''' </summary>
    Dim current_srno As String
    ''' <summary>
    ''' "ADD", "EDIT" or empty; btn_save_Click runs the insert or the update only for the matching
    ''' value.
    ''' </summary>
    Dim mode As String
    Dim contact_count As Integer

    ''' <summary>
    ''' Combos and grid are filled before the fields are cleared and the record with the highest id
    ''' is shown, so the combo lists already exist when show_data sets their text.
    ''' </summary>
    Private Sub frm_Contact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mode = ""
        Call fillAllCombos()
        Call fillContactGrid()
        Call clear_controll()

        current_srno = Current_No("contact", "id1", current_srno, "L")
        ' When the table is empty, Current_No returns the value it was given, and this zero check
        ' then skips loading a record.
        If current_srno <> 0 Then
            Call show_data()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, sorted by name. Cell 0 holds id1, which
    ''' dgv_contact_CellDoubleClick reads back to open a record, so the column order here must stay
    ''' in step with that handler.
    ''' </summary>
    Private Sub fillContactGrid()
        Dim ds As New DataSet
        sqry = ""
        sqry = "select * from contact order by cname"
        ds = New DataSet
        ds = Getdata(sqry)
        dgv_contact.Rows.Clear()
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            dgv_contact.Rows.Add()
            ' Appending "" turns a DBNull field into an empty string before Trim, so null columns
            ' show as blank cells.
            dgv_contact.Rows(i).Cells(0).Value = Trim(ds.Tables(0).Rows(i)("id1") & "")
            dgv_contact.Rows(i).Cells(1).Value = Trim(ds.Tables(0).Rows(i)("cname") & "")
            dgv_contact.Rows(i).Cells(2).Value = Trim(ds.Tables(0).Rows(i)("email") & "")
            dgv_contact.Rows(i).Cells(3).Value = Trim(ds.Tables(0).Rows(i)("Address") & "")
            dgv_contact.Rows(i).Cells(4).Value = Trim(ds.Tables(0).Rows(i)("tel") & "")
            dgv_contact.Rows(i).Cells(5).Value = Trim(ds.Tables(0).Rows(i)("mobile") & "")
            ' The date goes through Select_Date only when the field holds text, so a contact with
            ' no birth date keeps an empty cell.
            If Trim(ds.Tables(0).Rows(i)("dob") & "") <> "" Then dgv_contact.Rows(i).Cells(6).Value = Select_Date(CStr(ds.Tables(0).Rows(i)("dob")))
            dgv_contact.Rows(i).Cells(7).Value = Trim(ds.Tables(0).Rows(i)("bgroup") & "")
            dgv_contact.Rows(i).Cells(8).Value = Trim(ds.Tables(0).Rows(i)("category") & "")
        Next
        contact_count = Module1.ds.Tables(0).Rows.Count
        ds.Clear()
        ds = Nothing
    End Sub

    ''' <summary>
    ''' Loads nine combo lists, each from the distinct values already stored in one column, so
    ''' earlier entries can be picked again. Each list starts with a blank item and skips blank or
    ''' null values. Any exception ends the method silently, and the combos after the failing query
    ''' keep their old items.
    ''' </summary>
    Private Sub fillAllCombos()
        Try
            Dim ds As DataSet
            Dim i As Integer

            ds = New DataSet
            sqry = ""
            sqry = "select distinct city from contact order by city"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_city.Items.Clear()
            txt_city.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("city") & "") = "" Then Continue For
                txt_city.Items.Add(ds.Tables(0).Rows(i)("city"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct hcity from contact order by hcity"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_hcity.Items.Clear()
            txt_hcity.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("hcity") & "") = "" Then Continue For
                txt_hcity.Items.Add(ds.Tables(0).Rows(i)("hcity"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct state from contact order by state"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_state.Items.Clear()
            txt_state.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("state") & "") = "" Then Continue For
                txt_state.Items.Add(ds.Tables(0).Rows(i)("state"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct hstate from contact order by hstate"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_hstate.Items.Clear()
            txt_hstate.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("hstate") & "") = "" Then Continue For
                txt_hstate.Items.Add(ds.Tables(0).Rows(i)("hstate"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct country from contact order by country"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_country.Items.Clear()
            txt_country.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("country") & "") = "" Then Continue For
                txt_country.Items.Add(ds.Tables(0).Rows(i)("country"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            ' The column is spelled hcontry in the table, and the same spelling is used in the
            ' insert and update statements.
            sqry = "select distinct hcontry from contact order by hcontry"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_hcountry.Items.Clear()
            txt_hcountry.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("hcontry") & "") = "" Then Continue For
                txt_hcountry.Items.Add(ds.Tables(0).Rows(i)("hcontry"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct business from contact order by business"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_business.Items.Clear()
            txt_business.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("business") & "") = "" Then Continue For
                txt_business.Items.Add(ds.Tables(0).Rows(i)("business"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct hbusiness from contact order by hbusiness"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_hbusiness.Items.Clear()
            txt_hbusiness.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("hbusiness") & "") = "" Then Continue For
                txt_hbusiness.Items.Add(ds.Tables(0).Rows(i)("hbusiness"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct category from contact order by category"
            ds = New DataSet
            ds = Getdata(sqry)
            cmb_cat.Items.Clear()
            cmb_cat.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("category") & "") = "" Then Continue For
                cmb_cat.Items.Add(ds.Tables(0).Rows(i)("category"))
            Next
            ds.Clear()
            ds = Nothing

            sqry = ""
            sqry = "select distinct bgroup from contact order by bgroup"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_blood.Items.Clear()
            txt_blood.Items.Add("")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Trim(ds.Tables(0).Rows(i)("bgroup") & "") = "" Then Continue For
                txt_blood.Items.Add(ds.Tables(0).Rows(i)("bgroup"))
            Next
            ds.Clear()
            ds = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the id1 for a navigation step: F gives the lowest id, L the highest, P the nearest
    ''' id below Sr_No and N the nearest id above it. For example, with ids 3, 7 and 12 and Sr_No 7,
    ''' P gives 3 and N gives 12. At 12, N finds no row, so the function returns 12 unchanged. F and
    ''' L ignore Sr_No.
    ''' </summary>
    Private Function Current_No(ByVal tab_Name As String, ByVal col_Name As String, ByVal Sr_No As Double, ByVal Nav_Type As String) As Double
        Dim ds As New DataSet
        sqry = ""
        If Nav_Type = "F" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where 1 = 1 order by " & col_Name & " ASC"
        ElseIf Nav_Type = "P" Then
            ' Sr_No is joined into the SQL as a number, so P and N compare ids numerically.
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where " & " " & col_Name & "<" & Sr_No & " order by " & col_Name & " DESC"
        ElseIf Nav_Type = "N" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where " & " " & col_Name & ">" & Sr_No & " order by " & col_Name & " ASC"
        ElseIf Nav_Type = "L" Then
            sqry = "Select Top 1 " & col_Name & " from " & tab_Name & " where 1 = 1 order by " & col_Name & " Desc "
        End If
        ds = Getdata(sqry)
        If ds.Tables(0).Rows.Count > 0 Then
            ' The result is always read from the id1 column of the result row, whatever col_Name
            ' was passed.
            Current_No = Trim(ds.Tables(0).Rows(0)("id1") & "")
        Else
            Current_No = Sr_No
        End If
        ds.Clear()
        ds = Nothing
    End Function

    ''' <summary>
    ''' Each of the four navigation handlers moves current_srno with Current_No and reloads the form
    ''' only when the result is nonzero.
    ''' </summary>
    Private Sub btn_first_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_first.Click
        current_srno = Current_No("contact", "id1", current_srno, "F")
        If current_srno <> 0 Then Call show_data()
    End Sub
    Private Sub btn_prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prev.Click
        current_srno = Current_No("contact", "id1", current_srno, "P")
        If current_srno <> 0 Then Call show_data()
    End Sub
    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        current_srno = Current_No("contact", "id1", current_srno, "N")
        If current_srno <> 0 Then Call show_data()
    End Sub
    Private Sub btn_last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_last.Click
        current_srno = Current_No("contact", "id1", current_srno, "L")
        If current_srno <> 0 Then Call show_data()
    End Sub

    ''' <summary>
    ''' Empties every input and makes the id box editable again, so that typing an id while browsing
    ''' can jump to a record through txt_id_Validated.
    ''' </summary>
    Private Sub clear_controll()
        txt_name.Text = ""
        txt_eid.Text = ""
        txt_city.Text = ""
        txt_id.Text = ""
        txt_pin.Text = ""
        txt_addr.Text = ""
        txt_state.Text = ""
        txt_country.Text = ""
        txt_fax.Text = ""
        txt_mob.Text = ""
        txt_tel.Text = ""
        cmb_cat.Text = ""
        txt_hname.Text = ""
        txt_hcity.Text = ""
        txt_haddr.Text = ""
        txt_hstate.Text = ""
        txt_hcountry.Text = ""
        txt_business.Text = ""
        txt_hbusiness.Text = ""
        txt_blood.Text = ""
        txt_dob.Text = ""
        txt_id.ReadOnly = False
    End Sub

    ''' <summary>
    ''' The controls are cleared first, so an id with no matching row leaves a blank form instead of
    ''' the previous contact's values.
    ''' </summary>
    Private Sub show_data()
        Call clear_controll()
        Dim ds As New DataSet
        ' current_srno is placed into the query as a bare number.
        ds = Getdata("select * from contact where id1=" & current_srno)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_name.Text = ds.Tables(0).Rows(0)("cname") & ""
            txt_eid.Text = ds.Tables(0).Rows(0)("email") & ""
            txt_tel.Text = ds.Tables(0).Rows(0)("tel") & ""
            txt_id.Text = Trim(ds.Tables(0).Rows(0)("id1") & "")
            txt_addr.Text = ds.Tables(0).Rows(0)("Address") & ""
            txt_city.Text = ds.Tables(0).Rows(0)("city") & ""
            txt_state.Text = ds.Tables(0).Rows(0)("State") & ""
            txt_country.Text = ds.Tables(0).Rows(0)("country") & ""
            txt_mob.Text = ds.Tables(0).Rows(0)("mobile") & ""
            txt_fax.Text = ds.Tables(0).Rows(0)("fax") & ""
            txt_pin.Text = ds.Tables(0).Rows(0)("pin") & ""
            cmb_cat.Text = ds.Tables(0).Rows(0)("Category") & ""
            txt_business.Text = ds.Tables(0).Rows(0)("business") & ""
            txt_blood.Text = ds.Tables(0).Rows(0)("bgroup") & ""
            txt_dob.Text = Select_Date(ds.Tables(0).Rows(0)("dob") & "")
            txt_hname.Text = ds.Tables(0).Rows(0)("hcname") & ""
            txt_haddr.Text = ds.Tables(0).Rows(0)("haddress") & ""
            txt_hcity.Text = ds.Tables(0).Rows(0)("hcity") & ""
            txt_hstate.Text = ds.Tables(0).Rows(0)("hstate") & ""
            txt_hcountry.Text = ds.Tables(0).Rows(0)("hcontry") & ""
            txt_hbusiness.Text = ds.Tables(0).Rows(0)("hbusiness") & ""

            ' The photo is a jpg named after the trimmed id in a fixed image folder. If no such
            ' file exists, the picture box is emptied.
            Dim fso As New Scripting.FileSystemObject
            ' The old image is disposed before it is replaced, so its memory is released on every
            ' navigation.
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            If fso.FileExists("C:\Images\" & Trim(txt_id.Text) & ".jpg") Then
                ' Image.FromFile keeps the file open, so a copy is shown and the file is closed.
                Using img As Image = Image.FromFile("C:\Images\" & Trim(txt_id.Text) & ".jpg")
                    PictureBox1.Image = New Bitmap(img)
                End Using
            Else
                PictureBox1.Image = Nothing
            End If
        End If
        ds.Clear()
        ds = Nothing
    End Sub

    ''' <summary>
    ''' Every text box handler drops the apostrophe key, so that character cannot be typed into the
    ''' values that are joined into SQL. Each handler also turns Enter into a Tab, so Enter moves
    ''' focus to the next control.
    ''' </summary>
    Private Sub txt_id_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_id.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' The mobile box also accepts only digits and control keys such as Backspace. The apostrophe
    ''' test above is therefore repeated by this rule.
    ''' </summary>
    Private Sub txt_mob_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_mob.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' Same apostrophe block and Enter-to-Tab behaviour as the id box.
    ''' </summary>
    Private Sub txt_addr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_addr.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_blood_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_blood.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_business_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_business.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_city_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_city.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_country_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_country.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' Only the apostrophe is blocked here, so separators such as slashes can still be typed. The
    ''' date format is checked later, in txt_dob_Validating.
    ''' </summary>
    Private Sub txt_dob_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_dob.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_eid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_eid.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' The fax box accepts only digits and control keys, like the mobile box.
    ''' </summary>
    Private Sub txt_fax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fax.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_haddr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_haddr.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_hbusiness_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_hbusiness.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_hcity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_hcity.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_hcountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_hcountry.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_hname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_hname.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_hstate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_hstate.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_name.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' The pin box blocks only the apostrophe, so letters and spaces are still allowed, unlike the
    ''' telephone-style boxes.
    ''' </summary>
    Private Sub txt_pin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_pin.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txt_state_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_state.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' The telephone box accepts only digits and control keys.
    ''' </summary>
    Private Sub txt_tel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_tel.KeyPress
        If e.KeyChar = "'"c Then e.Handled = True
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            SendKeys.Send(Microsoft.VisualBasic.ChrW(Keys.Tab))
        End If
    End Sub

    ''' <summary>
    ''' Enters add mode: it clears the form, proposes the next id and locks the id box and all
    ''' navigation, until Save or Cancel restores them.
    ''' </summary>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        mode = "ADD"
        Call clear_controll()
        ' fillcode runs after clear_controll, because clear_controll would otherwise wipe the
        ' proposed id.
        Call fillcode()
        Dim ds As DataSet
        Dim cnt1 As Integer
        ' When demo_ver is "D" and the table already holds more than 100 contacts (for example
        ' 101), a message is shown and End stops the whole application.
        If demo_ver = "D" Then
            cnt1 = 0
            ds = New DataSet
            ds = Getdata("select count(*) as cnt from contact")
            If ds.Tables(0).Rows.Count > 0 Then
                cnt1 = Val(Trim(ds.Tables(0).Rows(0)("cnt") & ""))
            End If
            If cnt1 > 100 Then
                MessageBox.Show("Your demo version is expired,Please contact to WelneLor for Product Key")
                End
            End If
        End If
        txt_id.ReadOnly = True
        btn_add.Enabled = False
        btn_edit.Enabled = False
        btn_save.Enabled = True
        btn_cancel.Enabled = True
        btn_exit.Enabled = True
        btn_delete.Enabled = False
        btn_first.Enabled = False
        btn_last.Enabled = False
        btn_next.Enabled = False
        btn_prev.Enabled = False
        txt_name.Focus()
    End Sub


    ''' <summary>
    ''' Proposes the next id as the largest numeric id1 plus one; for example, a highest id of 41
    ''' gives 42. An empty table still returns one aggregate row with a null value, which Val turns
    ''' into 0, so the result is 1. Any error leaves the id box as it was.
    ''' </summary>
    Sub fillcode()
        Try
            Dim empcode As Integer = 0
            Dim sSQL As String = ""
            sSQL = ""
            sSQL = "select max(val(id1)) as empcode from contact"
            ds = New DataSet
            ds = Getdata(sSQL)
            If ds.Tables(0).Rows.Count > 0 Then
                empcode = Val(Trim(ds.Tables(0).Rows(0)("empcode") & ""))
                empcode = empcode + 1
                txt_id.Text = empcode
            Else
                txt_id.Text = 1
            End If
            ds.Clear()
            ds = Nothing
        Catch ex As Exception

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Typing an id and leaving the box jumps to that record. The ReadOnly test limits this to
    ''' browsing, because add and edit lock the box.
    ''' </summary>
    Private Sub txt_id_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_id.Validated
        If Trim(txt_id.Text) <> "" And Not txt_id.ReadOnly Then
            current_srno = Val(txt_id.Text)
            Call show_data()
        End If
    End Sub

    ''' <summary>
    ''' Edit changes no data. It only locks navigation and the id, so the update in btn_save_Click
    ''' uses the id that was shown when Edit was pressed.
    ''' </summary>
    Private Sub btn_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_edit.Click
        mode = "EDIT"
        btn_delete.Enabled = False
        btn_save.Enabled = True
        btn_cancel.Enabled = True
        btn_edit.Enabled = False
        btn_add.Enabled = False
        btn_first.Enabled = False
        btn_last.Enabled = False
        btn_next.Enabled = False
        btn_prev.Enabled = False
        txt_id.ReadOnly = True
        txt_name.Focus()
    End Sub

    ''' <summary>
    ''' Drops any unsaved edits by reloading the record with the highest id, not the one being
    ''' edited, and then restores every button used while browsing.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        mode = ""
        current_srno = Current_No("contact", "id1", current_srno, "L")
        If current_srno <> 0 Then Call show_data()
        btn_edit.Enabled = True
        btn_add.Enabled = True
        btn_delete.Enabled = True
        btn_save.Enabled = False
        btn_cancel.Enabled = False
        btn_first.Enabled = True
        btn_last.Enabled = True
        btn_next.Enabled = True
        btn_prev.Enabled = True
        txt_id.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Returns True and shows one numbered message when the id or the name is empty. For example,
    ''' with both empty the message lists "1.Id" and "2.Name". When both are filled, the function
    ''' returns the default False.
    ''' </summary>
    Private Function Check_Empty() As Boolean
        Dim numEmpty As Integer
        Dim errMsg As String = ""
        Dim msg As String = ""
        errMsg = ""
        If txt_id.Text = "" Then
            numEmpty = numEmpty + 1
            errMsg = errMsg & numEmpty & ".Id" & vbCrLf
            Check_Empty = True
        End If
        If txt_name.Text = "" Then
            numEmpty = numEmpty + 1
            errMsg = errMsg & numEmpty & ".Name" & vbCrLf
            Check_Empty = True
        End If

        If Check_Empty = True Then MsgBox(msg & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & errMsg, MsgBoxStyle.Critical, "Empty") : Exit Function
    End Function

    ''' <summary>
    ''' Doubles each apostrophe so the value fits inside a single-quoted SQL literal; for example,
    ''' it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Try
            ' Save does nothing, with no message, once either the grid row count or contact_count
            ' is above 100.
            If Val(dgv_contact.Rows.Count) > 100 Or Val(contact_count) > 100 Then Exit Sub

            If Check_Empty() = True Then Exit Sub

            ' The insert stores the id from the id box as quoted text. It converts the name,
            ' address, city, state, country, category and business to proper case and the blood
            ' group to upper case, and keeps the home fields trimmed but otherwise as typed.
            If mode = "ADD" Then
                sqry = ""
                sqry = "insert into contact(ID1,Cname,email,tel,Address,city,State,country,mobile,fax,pin,category,business,bgroup,dob,hcname,haddress,hcity,hstate,hcontry,hbusiness)" & _
                       "" & " values(" & "'" & SqlText(txt_id.Text) & "'" & "," & "'" & SqlText(StrConv(Trim(txt_name.Text), VbStrConv.ProperCase)) & "','" & SqlText(Trim(txt_eid.Text)) & "'" & "," & "'" & _
                       "" & SqlText(Trim(txt_tel.Text)) & "','" & SqlText(StrConv(Trim(txt_addr.Text), VbStrConv.ProperCase)) & "' " & "," & "'" & _
                       "" & SqlText(StrConv(Trim(txt_city.Text), VbStrConv.ProperCase)) & "' " & ",'" & SqlText(StrConv(Trim(txt_state.Text), VbStrConv.ProperCase)) & "'" & "," & "'" & _
                       "" & SqlText(StrConv(Trim(txt_country.Text), VbStrConv.ProperCase)) & "','" & SqlText(Trim(txt_mob.Text)) & "','" & _
                       "" & SqlText(Trim(txt_fax.Text)) & "','" & SqlText(Trim(txt_pin.Text)) & "'" & "," & "'" & _
                       "" & SqlText(StrConv(Trim(cmb_cat.Text), VbStrConv.ProperCase)) & "',"
                sqry = sqry + "'" & SqlText(StrConv(Trim(txt_business.Text), VbStrConv.ProperCase)) & "','" & SqlText(UCase(Trim(txt_blood.Text))) & "'" & "," & "'" & _
                      "" & Insert_Date(txt_dob.Text) & "','" & SqlText(Trim(txt_hname.Text)) & "','" & SqlText(Trim(txt_haddr.Text)) & "'," & "" & "'" & _
                      "" & SqlText(Trim(txt_hcity.Text)) & "','" & SqlText(Trim(txt_hstate.Text)) & "','" & SqlText(Trim(txt_hcountry.Text)) & "','" & SqlText(Trim(txt_hbusiness.Text)) & "')"
                Call IUD(sqry)
                MessageBox.Show("Record Saved Successfully")
            End If

            ' The update rewrites every column except id1 and finds the row by the numeric id. In
            ' this branch the blood group is not converted to upper case.
            If mode = "EDIT" Then
                sqry = ""
                sqry = "update contact set cname ='" & SqlText(StrConv(Trim(txt_name.Text), VbStrConv.ProperCase)) & "',email ='" & SqlText(Trim(txt_eid.Text)) & "'" & "" & _
                       ",tel ='" & SqlText(Trim(txt_tel.Text)) & "',Address ='" & SqlText(StrConv(Trim(txt_addr.Text), VbStrConv.ProperCase)) & "' " & "" & _
                       ",city ='" & SqlText(StrConv(Trim(txt_city.Text), VbStrConv.ProperCase)) & "',State ='" & SqlText(StrConv(Trim(txt_state.Text), VbStrConv.ProperCase)) & "'" & "" & _
                       ",country ='" & SqlText(StrConv(Trim(txt_country.Text), VbStrConv.ProperCase)) & "',mobile ='" & SqlText(Trim(txt_mob.Text)) & "' " & "" & _
                       ",fax ='" & SqlText(Trim(txt_fax.Text)) & "',pin ='" & SqlText(Trim(txt_pin.Text)) & "'" & "" & _
                       ",Category ='" & SqlText(StrConv(Trim(cmb_cat.Text), VbStrConv.ProperCase)) & "'"
                sqry = sqry & ",business ='" & SqlText(StrConv(Trim(txt_business.Text), VbStrConv.ProperCase)) & "',bgroup ='" & SqlText(Trim(txt_blood.Text)) & "'" & "" & _
                       ",dob ='" & Insert_Date(txt_dob.Text) & "',hcname ='" & SqlText(Trim(txt_hname.Text)) & "',haddress ='" & SqlText(Trim(txt_haddr.Text)) & "'" & "" & _
                       ",hcity ='" & SqlText(Trim(txt_hcity.Text)) & "',hstate ='" & SqlText(Trim(txt_hstate.Text)) & "',hcontry ='" & SqlText(Trim(txt_hcountry.Text)) & "'" & "" & _
                       ",hbusiness ='" & SqlText(Trim(txt_hbusiness.Text)) & "' where id1=" & Val(Trim(txt_id.Text)).ToString(CultureInfo.InvariantCulture) & " "
                Call IUD(sqry)
                MessageBox.Show("Record Updated Successfully")
            End If
            ' Browsing state is restored only after a successful write. An exception jumps to the
            ' Catch, so the form stays in add or edit mode and the user can correct the data and
            ' save again.
            btn_edit.Enabled = True
            btn_add.Enabled = True
            btn_delete.Enabled = True
            btn_save.Enabled = False
            btn_cancel.Enabled = False
            btn_first.Enabled = True
            btn_last.Enabled = True
            btn_next.Enabled = True
            btn_prev.Enabled = True
            txt_id.ReadOnly = False
            ' The combos and the grid are reloaded so that new values appear. Then the highest id
            ' is shown, which after an add is the proposed max-plus-one id.
            Call fillAllCombos()
            Call fillContactGrid()
            current_srno = Current_No("contact", "id1", current_srno, "L")
            If current_srno <> 0 Then Call show_data()
        Catch ex As Exception
            ' Any failure from the helpers or the SQL is reported with its message only.
            MessageBox.Show(ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the shown contact once the user answers Yes, refills the list and moves to the
    ''' lowest id. Delete is enabled only while browsing.
    ''' </summary>
    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        ' An empty id box means no record is shown, so nothing is asked or deleted.
        If txt_id.Text = "" Then
            Exit Sub
        End If
        If MsgBox("Are You Sure", vbInformation + vbYesNo, "Delete") = vbYes Then
            ' This call passes the id as a separate argument next to a ? placeholder, unlike the
            ' other statements, which join values into the text.
            Call IUD("delete from contact where id1=?", Val(Trim(txt_id.Text)))
            MessageBox.Show("record deleted")
        Else
            ' Answering No returns before any refresh, so the grid and the form stay unchanged.
            Exit Sub
        End If
        Call fillContactGrid()
        ' F ignores the deleted id still held in current_srno. The zero check skips show_data when
        ' the table is now empty.
        current_srno = Current_No("contact", "id1", current_srno, "F")
        If current_srno <> 0 Then Call show_data()
    End Sub

    ''' <summary>
    ''' Opens the double-clicked row by the id in cell 0. Errors such as the lack of a current row,
    ''' or an id that cannot be converted, are swallowed.
    ''' </summary>
    Private Sub dgv_contact_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_contact.CellDoubleClick
        Try
            current_srno = dgv_contact.CurrentRow.Cells(0).Value
            If current_srno > 0 Then
                Call show_data()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Accepts an empty box, a four-character entry, or a full ten-character date; shorter entries
    ''' are cleared with a message. A ten-character entry is checked by taking characters 1 to 2, 4
    ''' to 5 and 7 to 10 as day, month and year. For example, 25/12/1990 is parsed as 25121990. An
    ''' impossible date makes ParseExact throw, and the Catch clears the box. Entries longer than
    ''' ten characters are not checked.
    ''' </summary>
    Private Sub txt_dob_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_dob.Validating
        Try

            If txt_dob.Text = "" Then Exit Sub
            If Len(Trim(txt_dob.Text)) = 4 Then Exit Sub
            If Len(Trim(txt_dob.Text)) < 10 Then
                MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
                txt_dob.Focus()
                txt_dob.Text = ""
                Exit Sub
            End If
            If Len(txt_dob.Text) = 10 Then
                If (IsDate(Date.ParseExact(Mid(txt_dob.Text, 1, 2) & Mid(txt_dob.Text, 4, 2) & Mid(txt_dob.Text, 7, 4), "ddMMyyyy", CultureInfo.CurrentCulture.DateTimeFormat))) = True Then
                End If
            End If

        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical, "Invalid Data")
            txt_dob.Text = ""
            txt_dob.Focus()
        End Try
    End Sub

    Private Sub txt_eid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_eid.Validated
        If Trim(txt_eid.Text) <> "" Then
            If InStr(1, txt_eid.Text, "@") = 0 Then
                MsgBox("Invalid Email Id")
                txt_eid.Focus()
                Exit Sub
            End If
            ' The search starts just after the first @, so any second @ is reported as invalid.
            If InStr(InStr(1, txt_eid.Text, "@") + 1, txt_eid.Text, "@") <> 0 Then
                MsgBox("Invalid Email Id")
                txt_eid.Focus()
                Exit Sub
            End If
            If InStr(1, txt_eid.Text, ".") = 0 Then
                MsgBox("Invalid Email Id")
                txt_eid.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of these buttons opens another form modally and returns when that form is closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frm_AddressPrint.ShowDialog()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub btn_email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_email.Click
        frm_email.ShowDialog()
    End Sub

    Private Sub btn_diary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_diary.Click
        frm_diary.ShowDialog()
    End Sub
End Class
