<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_newuser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_newuser))
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_shift4_to = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_shift4_from = New System.Windows.Forms.MaskedTextBox()
        Me.txt_shift3_to = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_shift3_from = New System.Windows.Forms.MaskedTextBox()
        Me.txt_drname = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btn_cancel_user = New System.Windows.Forms.Button()
        Me.txt_shift2_to = New System.Windows.Forms.MaskedTextBox()
        Me.btn_login = New System.Windows.Forms.Button()
        Me.txt_shift2_from = New System.Windows.Forms.MaskedTextBox()
        Me.cmb_work_as = New System.Windows.Forms.ComboBox()
        Me.txt_shift1_to = New System.Windows.Forms.MaskedTextBox()
        Me.txt_user_pwd = New System.Windows.Forms.TextBox()
        Me.txt_shift1_from = New System.Windows.Forms.MaskedTextBox()
        Me.txt_user_name = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtregno = New System.Windows.Forms.TextBox()
        Me.txtphno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtmobno = New System.Windows.Forms.TextBox()
        Me.txtfees = New System.Windows.Forms.TextBox()
        Me.txtdays = New System.Windows.Forms.TextBox()
        Me.txtqualification = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Location = New System.Drawing.Point(5, -3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(512, 380)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.PapayaWhip
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.txt_shift4_to)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.txt_shift4_from)
        Me.GroupBox7.Controls.Add(Me.txt_shift3_to)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.txt_shift3_from)
        Me.GroupBox7.Controls.Add(Me.txt_drname)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.btn_cancel_user)
        Me.GroupBox7.Controls.Add(Me.txt_shift2_to)
        Me.GroupBox7.Controls.Add(Me.btn_login)
        Me.GroupBox7.Controls.Add(Me.txt_shift2_from)
        Me.GroupBox7.Controls.Add(Me.cmb_work_as)
        Me.GroupBox7.Controls.Add(Me.txt_shift1_to)
        Me.GroupBox7.Controls.Add(Me.txt_user_pwd)
        Me.GroupBox7.Controls.Add(Me.txt_shift1_from)
        Me.GroupBox7.Controls.Add(Me.txt_user_name)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.txtregno)
        Me.GroupBox7.Controls.Add(Me.txtphno)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.txtmobno)
        Me.GroupBox7.Controls.Add(Me.txtfees)
        Me.GroupBox7.Controls.Add(Me.txtdays)
        Me.GroupBox7.Controls.Add(Me.txtqualification)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(488, 313)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(255, 231)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 17)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Fourth Shift"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(22, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Qualification"
        '
        'txt_shift4_to
        '
        Me.txt_shift4_to.Location = New System.Drawing.Point(404, 228)
        Me.txt_shift4_to.Mask = "##:##"
        Me.txt_shift4_to.Name = "txt_shift4_to"
        Me.txt_shift4_to.Size = New System.Drawing.Size(56, 20)
        Me.txt_shift4_to.TabIndex = 18
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(255, 149)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 17)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Days"
        '
        'txt_shift4_from
        '
        Me.txt_shift4_from.Location = New System.Drawing.Point(341, 229)
        Me.txt_shift4_from.Mask = "##:##"
        Me.txt_shift4_from.Name = "txt_shift4_from"
        Me.txt_shift4_from.Size = New System.Drawing.Size(57, 20)
        Me.txt_shift4_from.TabIndex = 17
        '
        'txt_shift3_to
        '
        Me.txt_shift3_to.Location = New System.Drawing.Point(194, 228)
        Me.txt_shift3_to.Mask = "##:##"
        Me.txt_shift3_to.Name = "txt_shift3_to"
        Me.txt_shift3_to.Size = New System.Drawing.Size(55, 20)
        Me.txt_shift3_to.TabIndex = 16
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(22, 147)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 17)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Fees"
        '
        'txt_shift3_from
        '
        Me.txt_shift3_from.Location = New System.Drawing.Point(130, 228)
        Me.txt_shift3_from.Mask = "##:##"
        Me.txt_shift3_from.Name = "txt_shift3_from"
        Me.txt_shift3_from.Size = New System.Drawing.Size(59, 20)
        Me.txt_shift3_from.TabIndex = 15
        '
        'txt_drname
        '
        Me.txt_drname.Location = New System.Drawing.Point(130, 37)
        Me.txt_drname.Name = "txt_drname"
        Me.txt_drname.Size = New System.Drawing.Size(330, 20)
        Me.txt_drname.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(22, 234)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 17)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Third Shift"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Doctor Name"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(255, 207)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 17)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Second Shift"
        '
        'btn_cancel_user
        '
        Me.btn_cancel_user.BackColor = System.Drawing.Color.BurlyWood
        Me.btn_cancel_user.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel_user.Location = New System.Drawing.Point(236, 269)
        Me.btn_cancel_user.Name = "btn_cancel_user"
        Me.btn_cancel_user.Size = New System.Drawing.Size(58, 23)
        Me.btn_cancel_user.TabIndex = 20
        Me.btn_cancel_user.Text = "Cancel"
        Me.btn_cancel_user.UseVisualStyleBackColor = False
        '
        'txt_shift2_to
        '
        Me.txt_shift2_to.Location = New System.Drawing.Point(404, 202)
        Me.txt_shift2_to.Mask = "##:##"
        Me.txt_shift2_to.Name = "txt_shift2_to"
        Me.txt_shift2_to.Size = New System.Drawing.Size(56, 20)
        Me.txt_shift2_to.TabIndex = 14
        '
        'btn_login
        '
        Me.btn_login.BackColor = System.Drawing.Color.BurlyWood
        Me.btn_login.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_login.Location = New System.Drawing.Point(181, 269)
        Me.btn_login.Name = "btn_login"
        Me.btn_login.Size = New System.Drawing.Size(49, 23)
        Me.btn_login.TabIndex = 19
        Me.btn_login.Text = "Ok"
        Me.btn_login.UseVisualStyleBackColor = False
        '
        'txt_shift2_from
        '
        Me.txt_shift2_from.Location = New System.Drawing.Point(341, 203)
        Me.txt_shift2_from.Mask = "##:##"
        Me.txt_shift2_from.Name = "txt_shift2_from"
        Me.txt_shift2_from.Size = New System.Drawing.Size(57, 20)
        Me.txt_shift2_from.TabIndex = 13
        '
        'cmb_work_as
        '
        Me.cmb_work_as.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_work_as.FormattingEnabled = True
        Me.cmb_work_as.Items.AddRange(New Object() {"Doctor", "Staff"})
        Me.cmb_work_as.Location = New System.Drawing.Point(341, 90)
        Me.cmb_work_as.Name = "cmb_work_as"
        Me.cmb_work_as.Size = New System.Drawing.Size(119, 21)
        Me.cmb_work_as.TabIndex = 5
        '
        'txt_shift1_to
        '
        Me.txt_shift1_to.Location = New System.Drawing.Point(194, 202)
        Me.txt_shift1_to.Mask = "##:##"
        Me.txt_shift1_to.Name = "txt_shift1_to"
        Me.txt_shift1_to.Size = New System.Drawing.Size(55, 20)
        Me.txt_shift1_to.TabIndex = 12
        '
        'txt_user_pwd
        '
        Me.txt_user_pwd.Location = New System.Drawing.Point(341, 63)
        Me.txt_user_pwd.MaxLength = 20
        Me.txt_user_pwd.Name = "txt_user_pwd"
        Me.txt_user_pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_user_pwd.Size = New System.Drawing.Size(119, 20)
        Me.txt_user_pwd.TabIndex = 3
        '
        'txt_shift1_from
        '
        Me.txt_shift1_from.Location = New System.Drawing.Point(130, 202)
        Me.txt_shift1_from.Mask = "##:##"
        Me.txt_shift1_from.Name = "txt_shift1_from"
        Me.txt_shift1_from.Size = New System.Drawing.Size(59, 20)
        Me.txt_shift1_from.TabIndex = 11
        '
        'txt_user_name
        '
        Me.txt_user_name.Location = New System.Drawing.Point(130, 64)
        Me.txt_user_name.MaxLength = 50
        Me.txt_user_name.Name = "txt_user_name"
        Me.txt_user_name.Size = New System.Drawing.Size(119, 20)
        Me.txt_user_name.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(22, 208)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 17)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "First Shift"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(255, 94)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 17)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Work As"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(255, 66)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 17)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Password"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(22, 68)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(75, 17)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "User Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(22, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Registration No."
        '
        'txtregno
        '
        Me.txtregno.Location = New System.Drawing.Point(130, 92)
        Me.txtregno.MaxLength = 20
        Me.txtregno.Name = "txtregno"
        Me.txtregno.Size = New System.Drawing.Size(119, 20)
        Me.txtregno.TabIndex = 4
        '
        'txtphno
        '
        Me.txtphno.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphno.ForeColor = System.Drawing.Color.Black
        Me.txtphno.Location = New System.Drawing.Point(130, 120)
        Me.txtphno.MaxLength = 13
        Me.txtphno.Name = "txtphno"
        Me.txtphno.Size = New System.Drawing.Size(119, 20)
        Me.txtphno.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(22, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Ph. No."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(255, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Mob. No."
        '
        'txtmobno
        '
        Me.txtmobno.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobno.ForeColor = System.Drawing.Color.Black
        Me.txtmobno.Location = New System.Drawing.Point(341, 119)
        Me.txtmobno.MaxLength = 12
        Me.txtmobno.Name = "txtmobno"
        Me.txtmobno.Size = New System.Drawing.Size(119, 23)
        Me.txtmobno.TabIndex = 7
        '
        'txtfees
        '
        Me.txtfees.Location = New System.Drawing.Point(130, 146)
        Me.txtfees.MaxLength = 6
        Me.txtfees.Name = "txtfees"
        Me.txtfees.Size = New System.Drawing.Size(119, 20)
        Me.txtfees.TabIndex = 8
        '
        'txtdays
        '
        Me.txtdays.Location = New System.Drawing.Point(341, 148)
        Me.txtdays.MaxLength = 3
        Me.txtdays.Name = "txtdays"
        Me.txtdays.Size = New System.Drawing.Size(119, 20)
        Me.txtdays.TabIndex = 9
        '
        'txtqualification
        '
        Me.txtqualification.Location = New System.Drawing.Point(130, 174)
        Me.txtqualification.MaxLength = 50
        Me.txtqualification.Name = "txtqualification"
        Me.txtqualification.Size = New System.Drawing.Size(330, 20)
        Me.txtqualification.TabIndex = 10
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(70, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(357, 29)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "New User"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frm_newuser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(519, 390)
        Me.Controls.Add(Me.GroupBox5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_newuser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clinical Data Management System(Developed By Example Softworks,Sampleton)"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_cancel_user As System.Windows.Forms.Button
    Friend WithEvents btn_login As System.Windows.Forms.Button
    Friend WithEvents cmb_work_as As System.Windows.Forms.ComboBox
    Friend WithEvents txt_user_pwd As System.Windows.Forms.TextBox
    Friend WithEvents txt_user_name As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txt_drname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_shift4_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift4_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift3_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift3_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_shift2_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift2_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift1_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift1_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtqualification As System.Windows.Forms.TextBox
    Friend WithEvents txtdays As System.Windows.Forms.TextBox
    Friend WithEvents txtfees As System.Windows.Forms.TextBox
    Friend WithEvents txtmobno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtphno As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtregno As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
