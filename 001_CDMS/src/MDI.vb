''' <summary>
''' Serves as the parent window of the Clinical Data Management System. Its menu handlers host one
''' child form at a time, tracked through the shared Active_form. On load it reads the single Setup
''' row into shared alert and SMS settings and makes sure the upload, report and recording folders
''' exist. Every master-data menu item except Medicine opens the same frm_codemaster. Before showing
''' it, the handler puts a short code in the shared code_id, and that code is the only thing that
''' differs between those handlers.
''' </summary>
Public Class MDI

    Private Sub MasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterToolStripMenuItem.Click

    End Sub

    Private Sub DoseMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoseMasterToolStripMenuItem.Click
        ' Closing the previous child first keeps Active_form pointing at the one visible child.
        ' The handlers below repeat this order: close, reassign, then show.
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        Active_form = frm_codemaster
        ' code_id must be set before Show, because frm_codemaster is shared by Dose, Test,
        ' Precaution, General Checkup, Type and Dose Qty and has nothing else to tell them apart.
        code_id = "D"
        frm_codemaster.MdiParent = Me
        frm_codemaster.Show()
    End Sub

    Private Sub TestMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestMasterToolStripMenuItem.Click
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        Active_form = frm_codemaster
        code_id = "T"
        frm_codemaster.MdiParent = Me
        frm_codemaster.Show()
    End Sub

    Private Sub PrecautionMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrecautionMasterToolStripMenuItem.Click
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        Active_form = frm_codemaster
        code_id = "P"
        frm_codemaster.MdiParent = Me
        frm_codemaster.Show()
    End Sub

    Private Sub GenCheckupMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenCheckupMasterToolStripMenuItem.Click
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        Active_form = frm_codemaster
        code_id = "G"
        frm_codemaster.MdiParent = Me
        frm_codemaster.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TypeMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeMasterToolStripMenuItem.Click
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        Active_form = frm_codemaster
        ' Type uses a two-letter code, "MT", while Dose, Test, Precaution and General Checkup use
        ' one letter.
        code_id = "MT"
        frm_codemaster.MdiParent = Me
        frm_codemaster.Show()
    End Sub

    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim password As String = "" : Dim user As String = ""
        Dim ds As New DataSet : Dim fso As New Scripting.FileSystemObject
        Dim ext_txt As String = ""
        ' The login form is only minimized, not closed, so it stays alive behind the MDI window.
        frm_login.WindowState = FormWindowState.Minimized
        Me.Text = "Clinical Data Management System"
        Dim ssql As String = "Select * from Setup"
        ds = New DataSet
        ds = Getdata(ssql)
        ' Settings are copied only when Setup returns at least one row, and only the first row is
        ' read. With an empty table the shared settings stay untouched.
        If ds.Tables(0).Rows.Count > 0 Then
            ' Val takes the leading number of the text and yields 0 for text that does not start
            ' with a number. A null column turns into an empty string, so "7 days" gives 7 and an
            ' empty value gives 0.
            rec_days = CInt(Val(ds.Tables(0).Rows(0).Item("days").ToString))
            bday_alert = CInt(Val(ds.Tables(0).Rows(0).Item("bd_bfdays").ToString & ""))
            appmt_alert = CInt(Val(ds.Tables(0).Rows(0).Item("appmt_bfdays").ToString & ""))
            follow_alert = CInt(Val(ds.Tables(0).Rows(0).Item("follow_bfdays").ToString & ""))
            ' Appending "" and trimming turns a null column into an empty string, so the message
            ' and SMS credential settings are never Nothing.
            bday_sms = Trim(ds.Tables(0).Rows(0).Item("bd_mssg").ToString & "")
            appmt_sms = Trim(ds.Tables(0).Rows(0).Item("appmt_mssg").ToString & "")
            follow_sms = Trim(ds.Tables(0).Rows(0).Item("follow_mssg").ToString & "")
            sms_uname = Trim(ds.Tables(0).Rows(0).Item("sms_uname").ToString & "")
            sms_pwd = Trim(ds.Tables(0).Rows(0).Item("sms_upwd").ToString & "")
            sms_uid = Trim(ds.Tables(0).Rows(0).Item("sms_id").ToString & "")
        End If

        ' MkDir throws if the folder cannot be created, for example when access is denied, and
        ' that exception leaves Load before the first child form is shown.
        If fso.FolderExists("c:\Uploads") = False Then
            MkDir("c:\Uploads")
        End If
        If fso.FolderExists("c:\Reports") = False Then
            MkDir("c:\Reports")
        End If
        If fso.FolderExists("c:\Recording") = False Then
            MkDir("c:\Recording")
        End If
        ' app_path is stored in a shared field, and the same three folder names are then created
        ' under the startup directory as well as at the root of drive C.
        app_path = Application.StartupPath
        If fso.FolderExists(Application.StartupPath & "\Uploads") = False Then
            MkDir(app_path & "\Uploads")
        End If
        If fso.FolderExists(Application.StartupPath & "\Reports") = False Then
            MkDir(app_path & "\Reports")
        End If
        If fso.FolderExists(Application.StartupPath & "\Recording") = False Then
            MkDir(app_path & "\Recording")
        End If
        fso = Nothing
        ' frm_new is opened as the first child but is not put in Active_form, so the close step in
        ' the menu handlers does not close it.
        frm_new.MdiParent = Me
        frm_new.Show()
    End Sub

    Private Sub MedicineMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedicineMasterToolStripMenuItem.Click
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        ' The medicine master has its own form and needs no code_id.
        Active_form = frm_medicine
        frm_medicine.MdiParent = Me
        frm_medicine.Show()
    End Sub

    Private Sub DoseQtyMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoseQtyMasterToolStripMenuItem.Click
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
        Active_form = frm_codemaster
        ' Dose Qty reuses frm_codemaster with the code "DQ".
        code_id = "DQ"
        frm_codemaster.MdiParent = Me
        frm_codemaster.Show()
    End Sub

    Private Sub AppointmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub Form2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If

    End Sub

    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, New neither closes Active_form nor records frm_new in it.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        frm_new.MdiParent = Me
        frm_new.Show()
    End Sub

    Private Sub RegistrationToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationToolStripMenuItem.Click
        ' This handler only closes the current child and opens no form of its own.
        If Not Active_form Is Nothing Then
            Active_form.close()
        End If
    End Sub
End Class
