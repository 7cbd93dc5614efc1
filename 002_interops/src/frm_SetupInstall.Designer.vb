<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SetupInstall
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txt_email = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_cpname = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_ny = New System.Windows.Forms.Button()
        Me.txt_cno = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_cadd = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_cname = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.txt_licno = New System.Windows.Forms.TextBox()
        Me.lbl_licno = New System.Windows.Forms.Label()
        Me.GroupBox_dbinstalation = New System.Windows.Forms.GroupBox()
        Me.btn_browser = New System.Windows.Forms.Button()
        Me.opt_dsnacc = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_dbusername = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_dbpass = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_dbname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_savedb = New System.Windows.Forms.Button()
        Me.opt_dsnsql = New System.Windows.Forms.RadioButton()
        Me.txt_server = New System.Windows.Forms.TextBox()
        Me.opt_ma = New System.Windows.Forms.RadioButton()
        Me.opt_ss = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox_dbinstalation.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Linen
        Me.GroupBox5.Controls.Add(Me.txt_email)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txt_cpname)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.btn_ny)
        Me.GroupBox5.Controls.Add(Me.txt_cno)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txt_cadd)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txt_cname)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.btn_cancel)
        Me.GroupBox5.Controls.Add(Me.btn_next)
        Me.GroupBox5.Controls.Add(Me.txt_licno)
        Me.GroupBox5.Controls.Add(Me.lbl_licno)
        Me.GroupBox5.Location = New System.Drawing.Point(30, 29)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 239)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Registration"
        '
        'txt_email
        '
        Me.txt_email.Location = New System.Drawing.Point(147, 160)
        Me.txt_email.MaxLength = 30
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(240, 20)
        Me.txt_email.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txt_email, "Enter your contact no.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 15)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Email Id"
        '
        'txt_cpname
        '
        Me.txt_cpname.Location = New System.Drawing.Point(147, 82)
        Me.txt_cpname.MaxLength = 50
        Me.txt_cpname.Name = "txt_cpname"
        Me.txt_cpname.Size = New System.Drawing.Size(240, 20)
        Me.txt_cpname.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_cpname, "Enter address of your company")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Contact Person Name"
        '
        'btn_ny
        '
        Me.btn_ny.BackColor = System.Drawing.Color.Sienna
        Me.btn_ny.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_ny.Location = New System.Drawing.Point(228, 198)
        Me.btn_ny.Name = "btn_ny"
        Me.btn_ny.Size = New System.Drawing.Size(75, 23)
        Me.btn_ny.TabIndex = 7
        Me.btn_ny.Text = "Not &Yet"
        Me.btn_ny.UseVisualStyleBackColor = False
        '
        'txt_cno
        '
        Me.txt_cno.Location = New System.Drawing.Point(147, 134)
        Me.txt_cno.MaxLength = 30
        Me.txt_cno.Name = "txt_cno"
        Me.txt_cno.Size = New System.Drawing.Size(240, 20)
        Me.txt_cno.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txt_cno, "Enter your contact no.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Contact No."
        '
        'txt_cadd
        '
        Me.txt_cadd.Location = New System.Drawing.Point(147, 108)
        Me.txt_cadd.MaxLength = 50
        Me.txt_cadd.Name = "txt_cadd"
        Me.txt_cadd.Size = New System.Drawing.Size(240, 20)
        Me.txt_cadd.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_cadd, "Enter address of your company")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Address"
        '
        'txt_cname
        '
        Me.txt_cname.Location = New System.Drawing.Point(147, 56)
        Me.txt_cname.MaxLength = 50
        Me.txt_cname.Name = "txt_cname"
        Me.txt_cname.Size = New System.Drawing.Size(240, 20)
        Me.txt_cname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_cname, "Enter your company name")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Company Name"
        '
        'btn_cancel
        '
        Me.btn_cancel.BackColor = System.Drawing.Color.Sienna
        Me.btn_cancel.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_cancel.Location = New System.Drawing.Point(309, 198)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_cancel.TabIndex = 8
        Me.btn_cancel.Text = "&Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = False
        '
        'btn_next
        '
        Me.btn_next.BackColor = System.Drawing.Color.Sienna
        Me.btn_next.Enabled = False
        Me.btn_next.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_next.Location = New System.Drawing.Point(147, 198)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(75, 23)
        Me.btn_next.TabIndex = 6
        Me.btn_next.Text = "&Registration"
        Me.btn_next.UseVisualStyleBackColor = False
        '
        'txt_licno
        '
        Me.txt_licno.Location = New System.Drawing.Point(147, 30)
        Me.txt_licno.Name = "txt_licno"
        Me.txt_licno.Size = New System.Drawing.Size(240, 20)
        Me.txt_licno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txt_licno, "Enter Product Key Given By Contoso Systems")
        '
        'lbl_licno
        '
        Me.lbl_licno.AutoSize = True
        Me.lbl_licno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_licno.Location = New System.Drawing.Point(16, 31)
        Me.lbl_licno.Name = "lbl_licno"
        Me.lbl_licno.Size = New System.Drawing.Size(72, 15)
        Me.lbl_licno.TabIndex = 0
        Me.lbl_licno.Text = "Product Key"
        '
        'GroupBox_dbinstalation
        '
        Me.GroupBox_dbinstalation.BackColor = System.Drawing.Color.Linen
        Me.GroupBox_dbinstalation.Controls.Add(Me.btn_browser)
        Me.GroupBox_dbinstalation.Controls.Add(Me.opt_dsnacc)
        Me.GroupBox_dbinstalation.Controls.Add(Me.Label3)
        Me.GroupBox_dbinstalation.Controls.Add(Me.txt_dbusername)
        Me.GroupBox_dbinstalation.Controls.Add(Me.Label4)
        Me.GroupBox_dbinstalation.Controls.Add(Me.txt_dbpass)
        Me.GroupBox_dbinstalation.Controls.Add(Me.Label2)
        Me.GroupBox_dbinstalation.Controls.Add(Me.txt_dbname)
        Me.GroupBox_dbinstalation.Controls.Add(Me.Label1)
        Me.GroupBox_dbinstalation.Controls.Add(Me.btn_savedb)
        Me.GroupBox_dbinstalation.Controls.Add(Me.opt_dsnsql)
        Me.GroupBox_dbinstalation.Controls.Add(Me.txt_server)
        Me.GroupBox_dbinstalation.Controls.Add(Me.opt_ma)
        Me.GroupBox_dbinstalation.Controls.Add(Me.opt_ss)
        Me.GroupBox_dbinstalation.Location = New System.Drawing.Point(30, 50)
        Me.GroupBox_dbinstalation.Name = "GroupBox_dbinstalation"
        Me.GroupBox_dbinstalation.Size = New System.Drawing.Size(407, 193)
        Me.GroupBox_dbinstalation.TabIndex = 6
        Me.GroupBox_dbinstalation.TabStop = False
        Me.GroupBox_dbinstalation.Text = "Installation Database"
        Me.GroupBox_dbinstalation.Visible = False
        '
        'btn_browser
        '
        Me.btn_browser.BackColor = System.Drawing.Color.Sienna
        Me.btn_browser.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_browser.Location = New System.Drawing.Point(340, 69)
        Me.btn_browser.Name = "btn_browser"
        Me.btn_browser.Size = New System.Drawing.Size(54, 20)
        Me.btn_browser.TabIndex = 13
        Me.btn_browser.Text = "Browser"
        Me.btn_browser.UseVisualStyleBackColor = False
        '
        'opt_dsnacc
        '
        Me.opt_dsnacc.AutoSize = True
        Me.opt_dsnacc.Location = New System.Drawing.Point(274, 30)
        Me.opt_dsnacc.Name = "opt_dsnacc"
        Me.opt_dsnacc.Size = New System.Drawing.Size(86, 17)
        Me.opt_dsnacc.TabIndex = 6
        Me.opt_dsnacc.Text = "DSN Access"
        Me.opt_dsnacc.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Database User Name"
        '
        'txt_dbusername
        '
        Me.txt_dbusername.Location = New System.Drawing.Point(129, 130)
        Me.txt_dbusername.Name = "txt_dbusername"
        Me.txt_dbusername.Size = New System.Drawing.Size(208, 20)
        Me.txt_dbusername.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txt_dbusername, "Enter user name like ""sa""")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Database Password"
        '
        'txt_dbpass
        '
        Me.txt_dbpass.Location = New System.Drawing.Point(129, 160)
        Me.txt_dbpass.Name = "txt_dbpass"
        Me.txt_dbpass.Size = New System.Drawing.Size(208, 20)
        Me.txt_dbpass.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txt_dbpass, "Enter Database Password like ""sa""")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Database Name"
        '
        'txt_dbname
        '
        Me.txt_dbname.Location = New System.Drawing.Point(129, 100)
        Me.txt_dbname.Name = "txt_dbname"
        Me.txt_dbname.Size = New System.Drawing.Size(208, 20)
        Me.txt_dbname.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txt_dbname, "Enter Data Base Name like zir_demo")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Server Name"
        '
        'btn_savedb
        '
        Me.btn_savedb.BackColor = System.Drawing.Color.Sienna
        Me.btn_savedb.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_savedb.Location = New System.Drawing.Point(340, 160)
        Me.btn_savedb.Name = "btn_savedb"
        Me.btn_savedb.Size = New System.Drawing.Size(54, 20)
        Me.btn_savedb.TabIndex = 1
        Me.btn_savedb.Text = "OK"
        Me.btn_savedb.UseVisualStyleBackColor = False
        '
        'opt_dsnsql
        '
        Me.opt_dsnsql.AutoSize = True
        Me.opt_dsnsql.Location = New System.Drawing.Point(194, 30)
        Me.opt_dsnsql.Name = "opt_dsnsql"
        Me.opt_dsnsql.Size = New System.Drawing.Size(72, 17)
        Me.opt_dsnsql.TabIndex = 6
        Me.opt_dsnsql.Text = "DSN SQL"
        Me.opt_dsnsql.UseVisualStyleBackColor = True
        '
        'txt_server
        '
        Me.txt_server.Location = New System.Drawing.Point(129, 70)
        Me.txt_server.Name = "txt_server"
        Me.txt_server.Size = New System.Drawing.Size(208, 20)
        Me.txt_server.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txt_server, "Enter Server Name")
        '
        'opt_ma
        '
        Me.opt_ma.AutoSize = True
        Me.opt_ma.Location = New System.Drawing.Point(104, 30)
        Me.opt_ma.Name = "opt_ma"
        Me.opt_ma.Size = New System.Drawing.Size(79, 17)
        Me.opt_ma.TabIndex = 6
        Me.opt_ma.Text = "MS Access"
        Me.opt_ma.UseVisualStyleBackColor = True
        '
        'opt_ss
        '
        Me.opt_ss.AutoSize = True
        Me.opt_ss.Checked = True
        Me.opt_ss.Location = New System.Drawing.Point(17, 30)
        Me.opt_ss.Name = "opt_ss"
        Me.opt_ss.Size = New System.Drawing.Size(80, 17)
        Me.opt_ss.TabIndex = 6
        Me.opt_ss.TabStop = True
        Me.opt_ss.Text = "SQL Server"
        Me.opt_ss.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frm_SetupInstall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(466, 294)
        Me.Controls.Add(Me.GroupBox_dbinstalation)
        Me.Controls.Add(Me.GroupBox5)
        Me.MaximizeBox = False
        Me.Name = "frm_SetupInstall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration (Developed By Contoso Systems,Springfield)"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox_dbinstalation.ResumeLayout(False)
        Me.GroupBox_dbinstalation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_next As System.Windows.Forms.Button
    Friend WithEvents txt_licno As System.Windows.Forms.TextBox
    Friend WithEvents lbl_licno As System.Windows.Forms.Label
    Friend WithEvents GroupBox_dbinstalation As System.Windows.Forms.GroupBox
    Friend WithEvents opt_dsnacc As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_dbusername As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_dbpass As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_dbname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_savedb As System.Windows.Forms.Button
    Friend WithEvents opt_dsnsql As System.Windows.Forms.RadioButton
    Friend WithEvents txt_server As System.Windows.Forms.TextBox
    Friend WithEvents opt_ma As System.Windows.Forms.RadioButton
    Friend WithEvents opt_ss As System.Windows.Forms.RadioButton
    Friend WithEvents txt_cno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_cadd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_cname As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_browser As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_ny As System.Windows.Forms.Button
    Friend WithEvents txt_email As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_cpname As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
