' Fills the medicine grid's lookup lists from the code master table, lets the user pick a medicine
' in a help window after typing a name, and copies that medicine's stored defaults into the grid
' row. Each fill routine queries Code_m for one code_id, puts a blank entry with value 0 first,
' and binds the same table to a grid combo column and to a second control. Editing column 1 opens
' frm_helpwindow, which leaves the chosen serial number in the shared HelpCode. Show_griddata
' reads HelpCode and then resets it to "". The add-registration button clears the patient fields
' and reruns every fill routine, and Check_Empty reports a missing name or gender.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Public Sub filltype()
        Dim ds As New DataSet
        Dim dtb As DataTable
        Dim newRow As DataRow
        Dim Sql As String
        Sql = "select code_srno,code_name from Code_m where code_id ='MT' order by code_arrangeno"
        ds = New DataSet
        ds = Getdata(Sql)
        dtb = New DataTable
        dtb = ds.Tables(0)

        ' The placeholder row (srno 0, blank name) goes first in the in-memory table, so a cell
        ' holding 0 shows empty; Show_griddata only writes values above 0.
        newRow = dtb.NewRow()
        newRow(0) = 0
        newRow(1) = ""
        dtb.Rows.InsertAt(newRow, 0)
        ' One DataTable backs both the grid column and the Type control, so both offer the same
        ' list in code_arrangeno order.
        DataGridViewComboBoxColumn1.DataSource = dtb
        DataGridViewComboBoxColumn1.DisplayMember = "code_name"
        DataGridViewComboBoxColumn1.ValueMember = "code_srno"
        Type.DataSource = dtb

        Type.DisplayMember = "code_name"
        Type.ValueMember = "code_srno"

    End Sub
    ''' <summary>
    ''' Same pattern as filltype for code_id 'D', but the query has no ORDER BY, so entries come in
    ''' whatever order it returns them.
    ''' </summary>
    Public Sub filldose()
        Dim ds As New DataSet
        Dim dtb As DataTable
        Dim newRow As DataRow
        Dim Sql As String
        Sql = "select code_srno,code_name from Code_m where code_id='D'"
        ds = New DataSet
        ds = Getdata(Sql)
        dtb = New DataTable
        dtb = ds.Tables(0)

        newRow = dtb.NewRow()
        newRow(0) = 0
        newRow(1) = ""
        dtb.Rows.InsertAt(newRow, 0)
        DataGridViewComboBoxColumn2.DataSource = dtb
        DataGridViewComboBoxColumn2.DisplayMember = "code_name"
        DataGridViewComboBoxColumn2.ValueMember = "code_srno"
        Dose.DataSource = dtb

        Dose.DisplayMember = "code_name"
        Dose.ValueMember = "code_srno"

    End Sub
    Public Sub filldoseqty()
        Dim ds As New DataSet
        Dim dtb As DataTable
        Dim newRow As DataRow
        Dim Sql As String
        Sql = "select code_srno,code_name from Code_m where code_id='DQ'"
        ds = New DataSet
        ds = Getdata(Sql)
        dtb = New DataTable
        dtb = ds.Tables(0)

        newRow = dtb.NewRow()
        newRow(0) = 0
        newRow(1) = ""
        dtb.Rows.InsertAt(newRow, 0)
        DataGridViewComboBoxColumn3.DataSource = dtb
        DataGridViewComboBoxColumn3.DisplayMember = "code_name"
        DataGridViewComboBoxColumn3.ValueMember = "code_srno"
        dose_qty.DataSource = dtb

        dose_qty.DisplayMember = "code_name"
        dose_qty.ValueMember = "code_srno"

    End Sub
    ''' <summary>
    ''' The code_id 'P' list is bound to DataGridViewComboBoxColumn4 and to the precaution control.
    ''' </summary>
    Public Sub fillprocedure()
        Dim ds As New DataSet
        Dim dtb As DataTable
        Dim newRow As DataRow
        Dim Sql As String
        Sql = "select code_srno,code_name from Code_m where code_id='P'"
        ds = New DataSet
        ds = Getdata(Sql)
        dtb = New DataTable
        dtb = ds.Tables(0)

        newRow = dtb.NewRow()
        newRow(0) = 0
        newRow(1) = ""
        dtb.Rows.InsertAt(newRow, 0)
        DataGridViewComboBoxColumn4.DataSource = dtb
        DataGridViewComboBoxColumn4.DisplayMember = "code_name"
        DataGridViewComboBoxColumn4.ValueMember = "code_srno"
        precaution.DataSource = dtb

        precaution.DisplayMember = "code_name"
        precaution.ValueMember = "code_srno"

    End Sub
    Private Sub dgv_medicine_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_medicine.CellEndEdit
        ' Mono shows a new row's cells empty until the edit has ended, so the row is read then.
        If dgv_medicine.Rows(e.RowIndex).IsNewRow Then BeginInvoke(New DataGridViewCellEventHandler(AddressOf dgv_medicine_CellEndEdit), sender, e) : Exit Sub
        ' msave is set to 1 whenever any cell edit ends, whatever the column.
        msave = 1
        ' Cell 0 is unlocked on every edit; Show_griddata locks it again after a successful
        ' lookup.
        dgv_medicine.Rows(e.RowIndex).Cells(0).ReadOnly = False
        Dim i As Integer = e.RowIndex
        ' Cell 7 is emptied on every ended edit in the row, not only on a name change.
        dgv_medicine.Rows(i).Cells(7).Value = ""


        If e.ColumnIndex = 1 Then
            If Trim(dgv_medicine.Rows(i).Cells(1).Value) <> "" Then
                ' The old serial in cell 6 is cleared before the lookup so it isn't passed to the
                ' help window as txt_fld1; if the window is cancelled, the row stays without a
                ' serial.
                dgv_medicine.Rows(i).Cells(6).Value = ""
                Callmedicine(i)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lays out the help window, prefills its search boxes from cells 6, 1 and 0, and hides fields
    ''' 4, 6 and 7. The window's result arrives through HelpCode, and only a non-empty value fills
    ''' the row.
    ''' </summary>
    Private Sub Callmedicine(ByVal i As Integer)
        Try
            frm_helpwindow.Left = 655
            frm_helpwindow.Width = 350
            frm_helpwindow.Height = 670
            frm_helpwindow.Top = 50
            frm_helpwindow.lst_show.Height = 550
            frm_helpwindow.txt_fld1.Text = Trim(dgv_medicine.Rows(i).Cells(6).Value)
            frm_helpwindow.txt_fld1.Width = 50
            frm_helpwindow.txt_fld2.Text = Trim(dgv_medicine.Rows(i).Cells(1).Value)
            frm_helpwindow.lblfld2.Left = 70
            frm_helpwindow.lblfld2.Width = 200
            frm_helpwindow.txt_fld2.Left = 70
            frm_helpwindow.txt_fld2.Width = 200
            frm_helpwindow.txt_fld3.Text = Trim(dgv_medicine.Rows(i).Cells(0).Value)
            frm_helpwindow.lblfld3.Left = 270
            frm_helpwindow.txt_fld3.Left = 270
            frm_helpwindow.txt_fld3.Width = 100

            frm_helpwindow.lblfld4.Visible = False
            frm_helpwindow.txt_fld4.Visible = False
            frm_helpwindow.lblfld6.Visible = False
            frm_helpwindow.lblfld7.Visible = False
            frm_helpwindow.txt_fld6.Visible = False
            frm_helpwindow.txt_fld7.Visible = False
            ' Searches Medicine_m joined to code_m where the numeric type matches, and shows three
            ' columns: srno (50), name (200) and type (100).
            frm_helpwindow.HelpWindow("", "Medicine_m", "code_m", "medicine_srno", " val(code_m.code_srno)=val(medicine_m.medicine_type) ", 3, "medicine_srno", "Srno", 50, "medicine_name", "Name", 200, "code_name", "Type", 100, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            If HelpCode = "" Then
                Exit Sub
            End If

            Show_griddata(i)

        Catch ex As Exception
            ' HelpCode is cleared so that a failed lookup leaves no stale code for the next one.
            HelpCode = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Show_griddata(ByVal i As Integer)
        Dim Sql As String = ""
        Dim ds As DataSet
        ' Val turns HelpCode into a number, so "17" gives "medicine_srno =17" and non-numeric text
        ' gives 0.
        Sql = "select * from Medicine_m where medicine_srno =" & Val(HelpCode) & ""
        ds = New DataSet
        ds = New DataSet
        ds = Getdata(Sql)
        If ds.Tables(0).Rows.Count > 0 Then
            dgv_medicine.Rows(i).Cells(1).Value = Trim(ds.Tables(0).Rows(0).Item("medicine_name") & "")
            ' A null column becomes "" through the & "", which Val reads as 0, so that column is
            ' skipped and the rest of the row is still filled.
            If Val(Trim(ds.Tables(0).Rows(0).Item("medicine_type") & "")) > 0 Then
                dgv_medicine.Rows(i).Cells(0).Value = CInt(Trim(ds.Tables(0).Rows(0).Item("medicine_type") & ""))

            End If
            ' Cell 0 is locked whenever a medicine row was found, even if its type was null and
            ' cell 0 was left unchanged.
            dgv_medicine.Rows(i).Cells(0).ReadOnly = True
            If Val(Trim(ds.Tables(0).Rows(0).Item("medicine_dosetype") & "")) > 0 Then
                dgv_medicine.Rows(i).Cells(4).Value = CInt(Trim(ds.Tables(0).Rows(0).Item("medicine_dosetype") & ""))
            End If
            If Val(Trim(ds.Tables(0).Rows(0).Item("medicine_doseqty") & "")) > 0 Then
                dgv_medicine.Rows(i).Cells(2).Value = CInt(Trim(ds.Tables(0).Rows(0).Item("medicine_doseqty") & ""))
            End If
            If Val(Trim(ds.Tables(0).Rows(0).Item("medicine_precaution") & "")) > 0 Then
                dgv_medicine.Rows(i).Cells(5).Value = CInt(Trim(ds.Tables(0).Rows(0).Item("medicine_precaution") & ""))
            End If

            If CInt(Trim(ds.Tables(0).Rows(0).Item("medicine_srno") & "")) > 0 Then
                dgv_medicine.Rows(i).Cells(6).Value = CInt(Trim(ds.Tables(0).Rows(0).Item("medicine_srno") & ""))
            End If
            ' Days are copied as trimmed text, which becomes "" when the column is null.
            dgv_medicine.Rows(i).Cells(8).Value = Trim(ds.Tables(0).Rows(0).Item("medicine_days") & "")

        End If
        ds.Clear()
        ds = Nothing
        ' Reset even when no row matched, so the next lookup starts from an empty HelpCode.
        HelpCode = ""
    End Sub

    ''' <summary>
    ''' Sets mode to ADD, clears the patient fields and the medicine grid, resets curr_srno to 0 and
    ''' curr_rowno to -1, and then reloads all lookup lists.
    ''' </summary>
    Private Sub btn_add_reg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_add_reg.Click
        mode = "ADD"
        Call clearcontrol()
        cmb_exam_date.Items.Add(global_date)
        txt_srno.Text = ""
        txt_regno.Text = ""
        txt_regdate.Text = ""

        txt_examine_date.Text = ""

        txt_dob.Text = ""
        txt_age.Text = ""
        txt_contact.Text = ""
        txt_address.Text = ""
        txt_city.Text = ""
        txt_name.Text = ""
        cmb_inital.Text = ""

        cmb_gender.Text = ""
        txt_emailid.Text = ""
        cmb_gender.SelectedIndex = -1
        cmb_inital.SelectedIndex = -1
        chk_fees.Checked = True

        txt_fees.Text = 0
        curr_srno = 0
        curr_rowno = -1
        dgv_medicine.Rows.Clear()

        ' Takes characters 1–2, 4–5 and the last four of global_date, so "AB/CD/EFGH" becomes
        ' "ABCDEFGH".
        txt_regdate.Text = Strings.Left(global_date, 2) & Mid(global_date, 4, 2) & Strings.Right(global_date, 4)

        ' Reloading every list here means each new registration sees the current Code_m entries.
        fill_checkup()
        fill_test()
        fill_symptoms()
        fill_final_diagnose()
        filldose()
        filldoseqty()
        fillprocedure()
        filltype()
        fill_parameter()
    End Sub

    ''' <summary>
    ''' Collects a numbered list of missing fields and returns True if any is missing. When
    ''' save_from_other is non-empty, the message is suppressed, but the result is still returned.
    ''' </summary>
    Private Function Check_Empty() As Boolean

        Dim f As Boolean, i As Integer
        Dim s As String = ""
        Dim stitle As String = ""
        s = ""
        If Trim(txt_name.Text) = "" Then
            i = i + 1
            ' With both fields missing, s becomes "1.Patient Name", CRLF, "2.Patient Gender",
            ' CRLF.
            s = s & i & ".Patient Name" & Chr(13) & Chr(10)
            f = True
        End If
        ' The comparison sits inside Trim, so only text exactly equal to "" counts as missing; a
        ' gender of spaces passes.
        If Trim(cmb_gender.Text = "") Then
            i = i + 1
            s = s & i & ".Patient Gender" & Chr(13) & Chr(10)
            f = True
        End If

        If f = True Then
            If save_from_other = "" Then
                ' stitle is still "", so the message begins with an empty line.
                MsgBox(stitle + Chr(13) + Chr(10) + "Please Enter Following Data" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & s, MsgBoxStyle.Critical, "Empty")
            End If
        End If
        Return f

    End Function


End Class
