' Part of an address-printing form: it fills the filter drop-downs from distinct contact values,
' records the chosen print layout and language, and builds an SQL filter from the filter fields.
' Load sets the defaults for the form-level tran_code and Print_option before filling the combos,
' and the option-button handlers then overwrite these shared fields. validate_Controls stores the
' filter it builds in the form-level where_string instead of returning it. Disposed clears the
' Excel worksheet, workbook and application references.
Partial Public Class frm_AddressPrint
	Inherits System.Windows.Forms.Form
	
	Private Sub frm_AddressPrint_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		' Activated fires each time the form regains focus, so the position is reset every time,
		' not only on first display.
		Me.Left = 20
		Me.Top = 83
	End Sub
	
	Private Sub frm_AddressPrint_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Only the references are set to Nothing; no Close or Quit is called on the Excel objects
		' here.
		ws = Nothing
		wb = Nothing
		App_Excel = Nothing
	End Sub
	Private Sub frm_AddressPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' These defaults are the same values that opt_book and opt_english set, so they reflect
		' those choices until the user changes an option.
		tran_code = ""
		Print_option = "E"
		fillAllCombos()
	End Sub
	''' <summary>
	''' Runs five DISTINCT queries on contact and fills one combo per column. A leading blank item
	''' lets the user pick "no filter", because validate_Controls skips blank fields. If any query
	''' throws, the catch swallows it: combos filled earlier keep their items, and later ones keep
	''' whatever they held before.
	''' </summary>
	Private Sub fillAllCombos()
		Dim ds As DataSet
		Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim u As Integer
        Dim v As Integer
        Try
            ds = New DataSet
            sqry = ""
            sqry = "select distinct city from contact order by city"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_city.Items.Clear()
            txt_city.Items.Add("")
            For x = 0 To ds.Tables(0).Rows.Count - 1
                ' Concatenating "" turns a DBNull value into an empty string before Trim, so nulls
                ' and whitespace-only values are left out of the list.
                If Trim$(ds.Tables(0).Rows(x).Item("city") & "") <> "" Then
                    Me.txt_city.Items.Add(ds.Tables(0).Rows(x).Item("city"))
                End If
            Next
            ds.Clear()
            ds = Nothing
            sqry = ""
            sqry = "select distinct state from contact order by state"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_state.Items.Clear()
            txt_state.Items.Add("")
            For y = 0 To ds.Tables(0).Rows.Count - 1
                If Trim$(ds.Tables(0).Rows(y).Item("state") & "") <> "" Then
                    Me.txt_state.Items.Add(ds.Tables(0).Rows(y).Item("state"))
                End If
            Next
            ds.Clear()
            ds = Nothing
            sqry = ""
            sqry = "select distinct country from contact order by country"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_country.Items.Clear()
            txt_country.Items.Add("")
            For z = 0 To ds.Tables(0).Rows.Count - 1
                If Trim$(ds.Tables(0).Rows(z).Item("country") & "") <> "" Then
                    Me.txt_country.Items.Add(ds.Tables(0).Rows(z).Item("country"))
                End If
            Next
            ds.Clear()
            ds = Nothing
            sqry = ""
            sqry = "select distinct category from contact order by category"
            ds = New DataSet
            ds = Getdata(sqry)
            cmb_cat.Items.Clear()
            cmb_cat.Items.Add("")
            For u = 0 To ds.Tables(0).Rows.Count - 1
                If Trim$(ds.Tables(0).Rows(u).Item("category") & "") <> "" Then
                    Me.cmb_cat.Items.Add(ds.Tables(0).Rows(u).Item("category"))
                End If
            Next
            ds.Clear()
            ds = Nothing
            sqry = ""
            sqry = "select distinct bgroup from contact order by bgroup"
            ds = New DataSet
            ds = Getdata(sqry)
            txt_blood.Items.Clear()
            txt_blood.Items.Add("")
            For v = 0 To ds.Tables(0).Rows.Count - 1
                If Trim$(ds.Tables(0).Rows(v).Item("bgroup") & "") <> "" Then
                    Me.txt_blood.Items.Add(ds.Tables(0).Rows(v).Item("bgroup"))
                End If
            Next
            ds.Clear()
            ds = Nothing
        Catch ex As Exception

        End Try
	End Sub
	
	''' <summary>
	''' CheckedChanged fires when a button becomes checked and when it becomes unchecked.
	''' </summary>
	Private Sub opt_book_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_book.CheckedChanged
        tran_code = ""
    End Sub
	
	Private Sub opt_label_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_label.CheckedChanged
		tran_code = "ST"
	End Sub
	
	Private Sub opt_english_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_english.CheckedChanged
		Print_option = "E"
	End Sub
	
	Private Sub opt_hindi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_hindi.CheckedChanged
		Print_option = "H"
	End Sub
	
	''' <summary>
	''' For each non-blank field this appends " AND column = 'VALUE'", with the value trimmed,
	''' upper-cased and its single quotes doubled. For example, a city of " st. john's " adds " AND
	''' city = 'ST. JOHN''S'". where_str is ByVal, so the caller's string is not changed and the
	''' result is available only through where_string.
	''' </summary>
	Private Function validate_Controls(ByVal where_str As String) As Boolean
		' Both branches add the same conditions in the same order. They differ only in the letter
		' case of the cname column name and in whether UCase is applied before the blank test,
		' which gives the same outcome either way.
		If Print_option = "H" Then
			If Trim(txt_name.Text) <> "" Then where_str = where_str & " AND cname = '" & Replace(UCase(Trim(txt_name.Text)), "'", "''") & "'"
			If Trim(txt_city.Text) <> "" Then where_str = where_str & " AND city = '" & Replace(UCase(Trim(txt_city.Text)), "'", "''") & "'"
			If Trim(txt_state.Text) <> "" Then where_str = where_str & " AND state = '" & Replace(UCase(Trim(txt_state.Text)), "'", "''") & "' "
			If Trim(txt_country.Text) <> "" Then where_str = where_str & " AND country = '" & Replace(UCase(Trim(txt_country.Text)), "'", "''") & "' "
			If UCase(Trim(cmb_cat.Text)) <> "" Then where_str = where_str & " AND Category = '" & Replace(UCase(Trim(cmb_cat.Text)), "'", "''") & "' "
			If UCase(Trim(txt_blood.Text)) <> "" Then where_str = where_str & " AND bgroup = '" & Replace(UCase(Trim(txt_blood.Text)), "'", "''") & "' "
		Else
			If UCase(Trim(txt_name.Text)) <> "" Then where_str = where_str & " AND Cname = '" & Replace(UCase(Trim(txt_name.Text)), "'", "''") & "'"
			If UCase(Trim(txt_city.Text)) <> "" Then where_str = where_str & " AND city = '" & Replace(UCase(Trim(txt_city.Text)), "'", "''") & "'"
			If UCase(Trim(txt_state.Text)) <> "" Then where_str = where_str & " AND state = '" & Replace(UCase(Trim(txt_state.Text)), "'", "''") & "' "
			If UCase(Trim(txt_country.Text)) <> "" Then where_str = where_str & " AND country = '" & Replace(UCase(Trim(txt_country.Text)), "'", "''") & "' "
			If UCase(Trim(cmb_cat.Text)) <> "" Then where_str = where_str & " AND Category = '" & Replace(UCase(Trim(cmb_cat.Text)), "'", "''") & "' "
			If UCase(Trim(txt_blood.Text)) <> "" Then where_str = where_str & " AND bgroup = '" & Replace(UCase(Trim(txt_blood.Text)), "'", "''") & "' "
		End If
		where_string = where_str
		' The return value is False on every path, whatever the fields contain.
		validate_Controls = False
	End Function
End Class
