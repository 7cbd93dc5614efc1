''' <summary>
''' Releases this machine's installation so that CDMS can be installed on another one. The key is
''' released on the licence server first and the setup store is cleared only after that, so with no
''' server nothing changes here.
''' </summary>
Public Class frm_uninstall
    Dim str_setup As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\interpara.dll;jet oledb:database password=<database-password>;Persist Security Info=True;"

    Private Sub frm_uninstall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim conn As New OleDb.OleDbConnection(str_setup)
        Dim ds As New DataSet
        txt_licno.Text = ""
        conn.Open()
        Dim da As New OleDb.OleDbDataAdapter("select * from db_setup", conn)
        da.Fill(ds)
        If ds.Tables(0).Rows.Count > 0 Then
            txt_licno.Text = Trim(ds.Tables(0).Rows(0).Item("db_licence_no") & "")
        End If
        conn.Close()
    End Sub

    Private Sub btn_uninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_uninstall.Click
        Dim sqlcon As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        If Trim(txt_licno.Text) = "" Then
            MessageBox.Show("Invalid Product Key", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            sqlcon = New SqlClient.SqlConnection("Data Source=.;Initial Catalog=zir_licence;Integrated Security=True;Pooling=False")
            sqlcon.Open()
        Catch ex As Exception
            MessageBox.Show("Server Not Found")
            Me.Close()
            Exit Sub
        End Try
        Try
            ' Only a key registered on the server (lic_check Y) is released; it can then be
            ' registered again on the next machine.
            cmd = New SqlClient.SqlCommand("update tbl_licence set lic_check='N' where lic_no=@lic_no and lic_check='Y'", sqlcon)
            cmd.Parameters.AddWithValue("@lic_no", Trim(txt_licno.Text))
            If cmd.ExecuteNonQuery() = 0 Then
                MessageBox.Show("Invalid Product Key", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim conn As New OleDb.OleDbConnection(str_setup)
            conn.Open()
            Dim cmd_lic As New OleDb.OleDbCommand("update db_setup set db_licence_no='',db_licno_check='N',prj_activate='',prj_type=''", conn)
            cmd_lic.ExecuteNonQuery()
            conn.Close()
            MessageBox.Show("Un-installation Complete")
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            sqlcon.Close()
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub
End Class
