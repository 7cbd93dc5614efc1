<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SetUp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SetUp))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_follow_mssg = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txt_appmt_mssg = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txt_bdmssg = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txt_follow = New System.Windows.Forms.TextBox
        Me.txt_appmt = New System.Windows.Forms.TextBox
        Me.txt_bday = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.gp_follow = New System.Windows.Forms.GroupBox
        Me.rb_follow_man = New System.Windows.Forms.RadioButton
        Me.rb_follow_auto = New System.Windows.Forms.RadioButton
        Me.gp_appmt = New System.Windows.Forms.GroupBox
        Me.rb_appmt_man = New System.Windows.Forms.RadioButton
        Me.rb_appmt_auto = New System.Windows.Forms.RadioButton
        Me.gp_bday = New System.Windows.Forms.GroupBox
        Me.rb_bday_man = New System.Windows.Forms.RadioButton
        Me.rb_bd_auto = New System.Windows.Forms.RadioButton
        Me.chk_followup = New System.Windows.Forms.CheckBox
        Me.chk_appmt = New System.Windows.Forms.CheckBox
        Me.chk_Birthday = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_shift4_to = New System.Windows.Forms.MaskedTextBox
        Me.txt_shift4_from = New System.Windows.Forms.MaskedTextBox
        Me.txt_shift3_to = New System.Windows.Forms.MaskedTextBox
        Me.txt_shift3_from = New System.Windows.Forms.MaskedTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_shift2_to = New System.Windows.Forms.MaskedTextBox
        Me.txt_shift2_from = New System.Windows.Forms.MaskedTextBox
        Me.txt_shift1_to = New System.Windows.Forms.MaskedTextBox
        Me.txt_shift1_from = New System.Windows.Forms.MaskedTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtcadd2 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtdname = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_fsize = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_fname = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txttaxcode = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btn_exit = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.txtqualification = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtdays = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtfees = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtmobno = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtphno = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtregno = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtpin = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtcadd1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtcname = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txt_sms_uid = New System.Windows.Forms.TextBox
        Me.txt_sms_upwd = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txt_sms_sendid = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.gp_follow.SuspendLayout()
        Me.gp_appmt.SuspendLayout()
        Me.gp_bday.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.PapayaWhip
        Me.GroupBox1.Controls.Add(Me.txt_sms_sendid)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txt_sms_upwd)
        Me.GroupBox1.Controls.Add(Me.txt_sms_uid)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.btn_exit)
        Me.GroupBox1.Controls.Add(Me.btn_Save)
        Me.GroupBox1.Controls.Add(Me.txt_follow_mssg)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txt_appmt_mssg)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txt_bdmssg)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txt_follow)
        Me.GroupBox1.Controls.Add(Me.txt_appmt)
        Me.GroupBox1.Controls.Add(Me.txt_bday)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.gp_follow)
        Me.GroupBox1.Controls.Add(Me.gp_appmt)
        Me.GroupBox1.Controls.Add(Me.gp_bday)
        Me.GroupBox1.Controls.Add(Me.chk_followup)
        Me.GroupBox1.Controls.Add(Me.chk_appmt)
        Me.GroupBox1.Controls.Add(Me.chk_Birthday)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txt_shift4_to)
        Me.GroupBox1.Controls.Add(Me.txt_shift4_from)
        Me.GroupBox1.Controls.Add(Me.txt_shift3_to)
        Me.GroupBox1.Controls.Add(Me.txt_shift3_from)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txt_shift2_to)
        Me.GroupBox1.Controls.Add(Me.txt_shift2_from)
        Me.GroupBox1.Controls.Add(Me.txt_shift1_to)
        Me.GroupBox1.Controls.Add(Me.txt_shift1_from)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtcadd2)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtdname)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txt_fsize)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txt_fname)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txttaxcode)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtqualification)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtdays)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtfees)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtmobno)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtphno)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtregno)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtpin)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtcadd1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtcname)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(492, 251)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txt_follow_mssg
        '
        Me.txt_follow_mssg.BackColor = System.Drawing.Color.White
        Me.txt_follow_mssg.Enabled = False
        Me.txt_follow_mssg.ForeColor = System.Drawing.Color.Black
        Me.txt_follow_mssg.Location = New System.Drawing.Point(137, 458)
        Me.txt_follow_mssg.Multiline = True
        Me.txt_follow_mssg.Name = "txt_follow_mssg"
        Me.txt_follow_mssg.Size = New System.Drawing.Size(329, 43)
        Me.txt_follow_mssg.TabIndex = 19
        Me.txt_follow_mssg.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(19, 468)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 15)
        Me.Label28.TabIndex = 58
        Me.Label28.Text = "Followup Message"
        Me.Label28.Visible = False
        '
        'txt_appmt_mssg
        '
        Me.txt_appmt_mssg.BackColor = System.Drawing.Color.White
        Me.txt_appmt_mssg.Enabled = False
        Me.txt_appmt_mssg.ForeColor = System.Drawing.Color.Black
        Me.txt_appmt_mssg.Location = New System.Drawing.Point(137, 382)
        Me.txt_appmt_mssg.Multiline = True
        Me.txt_appmt_mssg.Name = "txt_appmt_mssg"
        Me.txt_appmt_mssg.Size = New System.Drawing.Size(329, 42)
        Me.txt_appmt_mssg.TabIndex = 57
        Me.txt_appmt_mssg.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(20, 393)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 15)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "Appointment Message"
        Me.Label27.Visible = False
        '
        'txt_bdmssg
        '
        Me.txt_bdmssg.BackColor = System.Drawing.Color.White
        Me.txt_bdmssg.Enabled = False
        Me.txt_bdmssg.ForeColor = System.Drawing.Color.Black
        Me.txt_bdmssg.Location = New System.Drawing.Point(137, 300)
        Me.txt_bdmssg.Multiline = True
        Me.txt_bdmssg.Name = "txt_bdmssg"
        Me.txt_bdmssg.Size = New System.Drawing.Size(329, 42)
        Me.txt_bdmssg.TabIndex = 55
        Me.txt_bdmssg.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(19, 322)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 15)
        Me.Label26.TabIndex = 54
        Me.Label26.Text = "Birthday Message"
        Me.Label26.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(423, 432)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 15)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Days"
        Me.Label25.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(426, 356)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(33, 15)
        Me.Label24.TabIndex = 52
        Me.Label24.Text = "Days"
        Me.Label24.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(424, 274)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 15)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Days"
        Me.Label23.Visible = False
        '
        'txt_follow
        '
        Me.txt_follow.BackColor = System.Drawing.Color.White
        Me.txt_follow.Enabled = False
        Me.txt_follow.ForeColor = System.Drawing.Color.Black
        Me.txt_follow.Location = New System.Drawing.Point(381, 430)
        Me.txt_follow.Name = "txt_follow"
        Me.txt_follow.Size = New System.Drawing.Size(36, 20)
        Me.txt_follow.TabIndex = 18
        Me.txt_follow.Visible = False
        '
        'txt_appmt
        '
        Me.txt_appmt.BackColor = System.Drawing.Color.White
        Me.txt_appmt.Enabled = False
        Me.txt_appmt.ForeColor = System.Drawing.Color.Black
        Me.txt_appmt.Location = New System.Drawing.Point(383, 353)
        Me.txt_appmt.Name = "txt_appmt"
        Me.txt_appmt.Size = New System.Drawing.Size(37, 20)
        Me.txt_appmt.TabIndex = 14
        Me.txt_appmt.Visible = False
        '
        'txt_bday
        '
        Me.txt_bday.BackColor = System.Drawing.Color.White
        Me.txt_bday.Enabled = False
        Me.txt_bday.ForeColor = System.Drawing.Color.Black
        Me.txt_bday.Location = New System.Drawing.Point(381, 270)
        Me.txt_bday.Name = "txt_bday"
        Me.txt_bday.Size = New System.Drawing.Size(37, 20)
        Me.txt_bday.TabIndex = 10
        Me.txt_bday.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(319, 432)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 15)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "Sms before "
        Me.Label22.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(321, 356)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(63, 15)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "Sms before "
        Me.Label21.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(319, 274)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 15)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Sms before "
        Me.Label20.Visible = False
        '
        'gp_follow
        '
        Me.gp_follow.Controls.Add(Me.rb_follow_man)
        Me.gp_follow.Controls.Add(Me.rb_follow_auto)
        Me.gp_follow.Enabled = False
        Me.gp_follow.ForeColor = System.Drawing.Color.Black
        Me.gp_follow.Location = New System.Drawing.Point(140, 424)
        Me.gp_follow.Name = "gp_follow"
        Me.gp_follow.Size = New System.Drawing.Size(143, 30)
        Me.gp_follow.TabIndex = 16
        Me.gp_follow.TabStop = False
        Me.gp_follow.Visible = False
        '
        'rb_follow_man
        '
        Me.rb_follow_man.AutoSize = True
        Me.rb_follow_man.Checked = True
        Me.rb_follow_man.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_follow_man.ForeColor = System.Drawing.Color.Black
        Me.rb_follow_man.Location = New System.Drawing.Point(6, 8)
        Me.rb_follow_man.Name = "rb_follow_man"
        Me.rb_follow_man.Size = New System.Drawing.Size(62, 19)
        Me.rb_follow_man.TabIndex = 16
        Me.rb_follow_man.TabStop = True
        Me.rb_follow_man.Text = "Manual"
        Me.rb_follow_man.UseVisualStyleBackColor = True
        '
        'rb_follow_auto
        '
        Me.rb_follow_auto.AutoSize = True
        Me.rb_follow_auto.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_follow_auto.ForeColor = System.Drawing.Color.Black
        Me.rb_follow_auto.Location = New System.Drawing.Point(81, 9)
        Me.rb_follow_auto.Name = "rb_follow_auto"
        Me.rb_follow_auto.Size = New System.Drawing.Size(50, 19)
        Me.rb_follow_auto.TabIndex = 17
        Me.rb_follow_auto.Text = "Auto"
        Me.rb_follow_auto.UseVisualStyleBackColor = True
        '
        'gp_appmt
        '
        Me.gp_appmt.Controls.Add(Me.rb_appmt_man)
        Me.gp_appmt.Controls.Add(Me.rb_appmt_auto)
        Me.gp_appmt.Enabled = False
        Me.gp_appmt.ForeColor = System.Drawing.Color.Black
        Me.gp_appmt.Location = New System.Drawing.Point(140, 346)
        Me.gp_appmt.Name = "gp_appmt"
        Me.gp_appmt.Size = New System.Drawing.Size(143, 30)
        Me.gp_appmt.TabIndex = 12
        Me.gp_appmt.TabStop = False
        Me.gp_appmt.Visible = False
        '
        'rb_appmt_man
        '
        Me.rb_appmt_man.AutoSize = True
        Me.rb_appmt_man.Checked = True
        Me.rb_appmt_man.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_appmt_man.ForeColor = System.Drawing.Color.Black
        Me.rb_appmt_man.Location = New System.Drawing.Point(6, 8)
        Me.rb_appmt_man.Name = "rb_appmt_man"
        Me.rb_appmt_man.Size = New System.Drawing.Size(62, 19)
        Me.rb_appmt_man.TabIndex = 12
        Me.rb_appmt_man.TabStop = True
        Me.rb_appmt_man.Text = "Manual"
        Me.rb_appmt_man.UseVisualStyleBackColor = True
        '
        'rb_appmt_auto
        '
        Me.rb_appmt_auto.AutoSize = True
        Me.rb_appmt_auto.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_appmt_auto.ForeColor = System.Drawing.Color.Black
        Me.rb_appmt_auto.Location = New System.Drawing.Point(81, 9)
        Me.rb_appmt_auto.Name = "rb_appmt_auto"
        Me.rb_appmt_auto.Size = New System.Drawing.Size(50, 19)
        Me.rb_appmt_auto.TabIndex = 13
        Me.rb_appmt_auto.Text = "Auto"
        Me.rb_appmt_auto.UseVisualStyleBackColor = True
        '
        'gp_bday
        '
        Me.gp_bday.Controls.Add(Me.rb_bday_man)
        Me.gp_bday.Controls.Add(Me.rb_bd_auto)
        Me.gp_bday.Enabled = False
        Me.gp_bday.ForeColor = System.Drawing.Color.Black
        Me.gp_bday.Location = New System.Drawing.Point(140, 264)
        Me.gp_bday.Name = "gp_bday"
        Me.gp_bday.Size = New System.Drawing.Size(143, 30)
        Me.gp_bday.TabIndex = 8
        Me.gp_bday.TabStop = False
        Me.gp_bday.Visible = False
        '
        'rb_bday_man
        '
        Me.rb_bday_man.AutoSize = True
        Me.rb_bday_man.Checked = True
        Me.rb_bday_man.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_bday_man.ForeColor = System.Drawing.Color.Black
        Me.rb_bday_man.Location = New System.Drawing.Point(6, 8)
        Me.rb_bday_man.Name = "rb_bday_man"
        Me.rb_bday_man.Size = New System.Drawing.Size(62, 19)
        Me.rb_bday_man.TabIndex = 8
        Me.rb_bday_man.TabStop = True
        Me.rb_bday_man.Text = "Manual"
        Me.rb_bday_man.UseVisualStyleBackColor = True
        '
        'rb_bd_auto
        '
        Me.rb_bd_auto.AutoSize = True
        Me.rb_bd_auto.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_bd_auto.ForeColor = System.Drawing.Color.Black
        Me.rb_bd_auto.Location = New System.Drawing.Point(81, 9)
        Me.rb_bd_auto.Name = "rb_bd_auto"
        Me.rb_bd_auto.Size = New System.Drawing.Size(50, 19)
        Me.rb_bd_auto.TabIndex = 9
        Me.rb_bd_auto.Text = "Auto"
        Me.rb_bd_auto.UseVisualStyleBackColor = True
        '
        'chk_followup
        '
        Me.chk_followup.AutoSize = True
        Me.chk_followup.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_followup.ForeColor = System.Drawing.Color.Black
        Me.chk_followup.Location = New System.Drawing.Point(22, 432)
        Me.chk_followup.Name = "chk_followup"
        Me.chk_followup.Size = New System.Drawing.Size(93, 19)
        Me.chk_followup.TabIndex = 15
        Me.chk_followup.Text = "Folowup Sms"
        Me.chk_followup.UseVisualStyleBackColor = True
        Me.chk_followup.Visible = False
        '
        'chk_appmt
        '
        Me.chk_appmt.AutoSize = True
        Me.chk_appmt.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_appmt.ForeColor = System.Drawing.Color.Black
        Me.chk_appmt.Location = New System.Drawing.Point(22, 353)
        Me.chk_appmt.Name = "chk_appmt"
        Me.chk_appmt.Size = New System.Drawing.Size(115, 19)
        Me.chk_appmt.TabIndex = 11
        Me.chk_appmt.Text = "Appointment Sms"
        Me.chk_appmt.UseVisualStyleBackColor = True
        Me.chk_appmt.Visible = False
        '
        'chk_Birthday
        '
        Me.chk_Birthday.AutoSize = True
        Me.chk_Birthday.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Birthday.ForeColor = System.Drawing.Color.Black
        Me.chk_Birthday.Location = New System.Drawing.Point(22, 275)
        Me.chk_Birthday.Name = "chk_Birthday"
        Me.chk_Birthday.Size = New System.Drawing.Size(92, 19)
        Me.chk_Birthday.TabIndex = 7
        Me.chk_Birthday.Text = "Birthday Sms"
        Me.chk_Birthday.UseVisualStyleBackColor = True
        Me.chk_Birthday.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 15)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Fourth Shift"
        Me.Label18.Visible = False
        '
        'txt_shift4_to
        '
        Me.txt_shift4_to.Location = New System.Drawing.Point(54, 6)
        Me.txt_shift4_to.Mask = "##:##"
        Me.txt_shift4_to.Name = "txt_shift4_to"
        Me.txt_shift4_to.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift4_to.TabIndex = 35
        Me.txt_shift4_to.Visible = False
        '
        'txt_shift4_from
        '
        Me.txt_shift4_from.Location = New System.Drawing.Point(40, 6)
        Me.txt_shift4_from.Mask = "##:##"
        Me.txt_shift4_from.Name = "txt_shift4_from"
        Me.txt_shift4_from.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift4_from.TabIndex = 37
        Me.txt_shift4_from.Visible = False
        '
        'txt_shift3_to
        '
        Me.txt_shift3_to.Location = New System.Drawing.Point(15, 12)
        Me.txt_shift3_to.Mask = "##:##"
        Me.txt_shift3_to.Name = "txt_shift3_to"
        Me.txt_shift3_to.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift3_to.TabIndex = 34
        Me.txt_shift3_to.Visible = False
        '
        'txt_shift3_from
        '
        Me.txt_shift3_from.Location = New System.Drawing.Point(38, 18)
        Me.txt_shift3_from.Mask = "##:##"
        Me.txt_shift3_from.Name = "txt_shift3_from"
        Me.txt_shift3_from.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift3_from.TabIndex = 33
        Me.txt_shift3_from.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(23, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 15)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Third Shift"
        Me.Label19.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 15)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Second Shift"
        Me.Label17.Visible = False
        '
        'txt_shift2_to
        '
        Me.txt_shift2_to.Location = New System.Drawing.Point(68, 17)
        Me.txt_shift2_to.Mask = "##:##"
        Me.txt_shift2_to.Name = "txt_shift2_to"
        Me.txt_shift2_to.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift2_to.TabIndex = 16
        Me.txt_shift2_to.Visible = False
        '
        'txt_shift2_from
        '
        Me.txt_shift2_from.Location = New System.Drawing.Point(24, 12)
        Me.txt_shift2_from.Mask = "##:##"
        Me.txt_shift2_from.Name = "txt_shift2_from"
        Me.txt_shift2_from.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift2_from.TabIndex = 31
        Me.txt_shift2_from.Visible = False
        '
        'txt_shift1_to
        '
        Me.txt_shift1_to.Location = New System.Drawing.Point(32, 17)
        Me.txt_shift1_to.Mask = "##:##"
        Me.txt_shift1_to.Name = "txt_shift1_to"
        Me.txt_shift1_to.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift1_to.TabIndex = 14
        Me.txt_shift1_to.Visible = False
        '
        'txt_shift1_from
        '
        Me.txt_shift1_from.Location = New System.Drawing.Point(43, 12)
        Me.txt_shift1_from.Mask = "##:##"
        Me.txt_shift1_from.Name = "txt_shift1_from"
        Me.txt_shift1_from.Size = New System.Drawing.Size(10, 20)
        Me.txt_shift1_from.TabIndex = 13
        Me.txt_shift1_from.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 15)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "First Shift"
        Me.Label16.Visible = False
        '
        'txtcadd2
        '
        Me.txtcadd2.BackColor = System.Drawing.Color.White
        Me.txtcadd2.ForeColor = System.Drawing.Color.Black
        Me.txtcadd2.Location = New System.Drawing.Point(112, 97)
        Me.txtcadd2.MaxLength = 50
        Me.txtcadd2.Name = "txtcadd2"
        Me.txtcadd2.Size = New System.Drawing.Size(176, 20)
        Me.txtcadd2.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(21, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Address Len2"
        '
        'txtdname
        '
        Me.txtdname.Location = New System.Drawing.Point(16, 20)
        Me.txtdname.MaxLength = 50
        Me.txtdname.Name = "txtdname"
        Me.txtdname.Size = New System.Drawing.Size(10, 20)
        Me.txtdname.TabIndex = 1
        Me.txtdname.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 15)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Doctor Name"
        Me.Label14.Visible = False
        '
        'txt_fsize
        '
        Me.txt_fsize.BackColor = System.Drawing.Color.White
        Me.txt_fsize.ForeColor = System.Drawing.Color.Black
        Me.txt_fsize.Location = New System.Drawing.Point(348, 123)
        Me.txt_fsize.MaxLength = 2
        Me.txt_fsize.Name = "txt_fsize"
        Me.txt_fsize.Size = New System.Drawing.Size(118, 20)
        Me.txt_fsize.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(291, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 15)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Font Size"
        '
        'txt_fname
        '
        Me.txt_fname.BackColor = System.Drawing.Color.White
        Me.txt_fname.ForeColor = System.Drawing.Color.Black
        Me.txt_fname.Location = New System.Drawing.Point(112, 123)
        Me.txt_fname.MaxLength = 50
        Me.txt_fname.Name = "txt_fname"
        Me.txt_fname.Size = New System.Drawing.Size(176, 20)
        Me.txt_fname.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(22, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 15)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Font Name"
        '
        'txttaxcode
        '
        Me.txttaxcode.Location = New System.Drawing.Point(354, 473)
        Me.txttaxcode.MaxLength = 6
        Me.txttaxcode.Name = "txttaxcode"
        Me.txttaxcode.Size = New System.Drawing.Size(100, 20)
        Me.txttaxcode.TabIndex = 9
        Me.txttaxcode.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(295, 476)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Tax Code"
        Me.Label11.Visible = False
        '
        'btn_exit
        '
        Me.btn_exit.BackColor = System.Drawing.Color.BurlyWood
        Me.btn_exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_exit.Location = New System.Drawing.Point(267, 211)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(75, 23)
        Me.btn_exit.TabIndex = 21
        Me.btn_exit.Text = "&Exit"
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.BurlyWood
        Me.btn_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Save.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Save.Location = New System.Drawing.Point(186, 211)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 20
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'txtqualification
        '
        Me.txtqualification.Location = New System.Drawing.Point(3, 11)
        Me.txtqualification.MaxLength = 50
        Me.txtqualification.Name = "txtqualification"
        Me.txtqualification.Size = New System.Drawing.Size(10, 20)
        Me.txtqualification.TabIndex = 10
        Me.txtqualification.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(25, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 15)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Qualification"
        Me.Label10.Visible = False
        '
        'txtdays
        '
        Me.txtdays.Location = New System.Drawing.Point(8, 15)
        Me.txtdays.MaxLength = 3
        Me.txtdays.Name = "txtdays"
        Me.txtdays.Size = New System.Drawing.Size(10, 20)
        Me.txtdays.TabIndex = 9
        Me.txtdays.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 15)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "For Days"
        Me.Label9.Visible = False
        '
        'txtfees
        '
        Me.txtfees.Location = New System.Drawing.Point(19, 20)
        Me.txtfees.MaxLength = 10
        Me.txtfees.Name = "txtfees"
        Me.txtfees.Size = New System.Drawing.Size(10, 20)
        Me.txtfees.TabIndex = 8
        Me.txtfees.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Fees"
        Me.Label8.Visible = False
        '
        'txtmobno
        '
        Me.txtmobno.Location = New System.Drawing.Point(22, 14)
        Me.txtmobno.MaxLength = 11
        Me.txtmobno.Name = "txtmobno"
        Me.txtmobno.Size = New System.Drawing.Size(10, 20)
        Me.txtmobno.TabIndex = 7
        Me.txtmobno.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Mob. No."
        Me.Label7.Visible = False
        '
        'txtphno
        '
        Me.txtphno.Location = New System.Drawing.Point(38, 17)
        Me.txtphno.MaxLength = 13
        Me.txtphno.Name = "txtphno"
        Me.txtphno.Size = New System.Drawing.Size(10, 20)
        Me.txtphno.TabIndex = 6
        Me.txtphno.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Ph. No."
        Me.Label6.Visible = False
        '
        'txtregno
        '
        Me.txtregno.Location = New System.Drawing.Point(59, 20)
        Me.txtregno.MaxLength = 20
        Me.txtregno.Name = "txtregno"
        Me.txtregno.Size = New System.Drawing.Size(10, 20)
        Me.txtregno.TabIndex = 5
        Me.txtregno.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Registration No."
        Me.Label5.Visible = False
        '
        'txtpin
        '
        Me.txtpin.BackColor = System.Drawing.Color.White
        Me.txtpin.ForeColor = System.Drawing.Color.Black
        Me.txtpin.Location = New System.Drawing.Point(348, 97)
        Me.txtpin.MaxLength = 8
        Me.txtpin.Name = "txtpin"
        Me.txtpin.Size = New System.Drawing.Size(118, 20)
        Me.txtpin.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(291, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Pin Code"
        '
        'txtcadd1
        '
        Me.txtcadd1.BackColor = System.Drawing.Color.White
        Me.txtcadd1.ForeColor = System.Drawing.Color.Black
        Me.txtcadd1.Location = New System.Drawing.Point(112, 71)
        Me.txtcadd1.MaxLength = 50
        Me.txtcadd1.Name = "txtcadd1"
        Me.txtcadd1.Size = New System.Drawing.Size(354, 20)
        Me.txtcadd1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(20, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Address Len1"
        '
        'txtcname
        '
        Me.txtcname.BackColor = System.Drawing.Color.White
        Me.txtcname.ForeColor = System.Drawing.Color.Black
        Me.txtcname.Location = New System.Drawing.Point(112, 44)
        Me.txtcname.MaxLength = 50
        Me.txtcname.Name = "txtcname"
        Me.txtcname.Size = New System.Drawing.Size(354, 20)
        Me.txtcname.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(20, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Clinic Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(182, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Master Setup"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(22, 152)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(61, 15)
        Me.Label29.TabIndex = 59
        Me.Label29.Text = "User Name"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(292, 152)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 15)
        Me.Label30.TabIndex = 60
        Me.Label30.Text = "Password"
        '
        'txt_sms_uid
        '
        Me.txt_sms_uid.BackColor = System.Drawing.Color.White
        Me.txt_sms_uid.ForeColor = System.Drawing.Color.Black
        Me.txt_sms_uid.Location = New System.Drawing.Point(112, 151)
        Me.txt_sms_uid.Name = "txt_sms_uid"
        Me.txt_sms_uid.Size = New System.Drawing.Size(176, 20)
        Me.txt_sms_uid.TabIndex = 61
        '
        'txt_sms_upwd
        '
        Me.txt_sms_upwd.BackColor = System.Drawing.Color.White
        Me.txt_sms_upwd.ForeColor = System.Drawing.Color.Black
        Me.txt_sms_upwd.Location = New System.Drawing.Point(348, 149)
        Me.txt_sms_upwd.Name = "txt_sms_upwd"
        Me.txt_sms_upwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_sms_upwd.Size = New System.Drawing.Size(118, 20)
        Me.txt_sms_upwd.TabIndex = 62
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(23, 177)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 15)
        Me.Label31.TabIndex = 63
        Me.Label31.Text = "Sender Id"
        '
        'txt_sms_sendid
        '
        Me.txt_sms_sendid.BackColor = System.Drawing.Color.White
        Me.txt_sms_sendid.ForeColor = System.Drawing.Color.Black
        Me.txt_sms_sendid.Location = New System.Drawing.Point(112, 180)
        Me.txt_sms_sendid.Name = "txt_sms_sendid"
        Me.txt_sms_sendid.Size = New System.Drawing.Size(176, 20)
        Me.txt_sms_sendid.TabIndex = 64
        '
        'frm_SetUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(521, 275)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_SetUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clinical Data Management System(Developed By Bluefield Softworks,Riverton)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gp_follow.ResumeLayout(False)
        Me.gp_follow.PerformLayout()
        Me.gp_appmt.ResumeLayout(False)
        Me.gp_appmt.PerformLayout()
        Me.gp_bday.ResumeLayout(False)
        Me.gp_bday.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtqualification As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtdays As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtfees As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtmobno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtphno As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtregno As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtpin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcadd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_exit As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents txttaxcode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_fsize As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_fname As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcadd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtdname As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_shift2_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift2_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift1_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift1_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_shift4_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift4_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift3_to As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_shift3_from As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chk_followup As System.Windows.Forms.CheckBox
    Friend WithEvents chk_appmt As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Birthday As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents gp_follow As System.Windows.Forms.GroupBox
    Friend WithEvents rb_follow_man As System.Windows.Forms.RadioButton
    Friend WithEvents rb_follow_auto As System.Windows.Forms.RadioButton
    Friend WithEvents gp_appmt As System.Windows.Forms.GroupBox
    Friend WithEvents rb_appmt_man As System.Windows.Forms.RadioButton
    Friend WithEvents rb_appmt_auto As System.Windows.Forms.RadioButton
    Friend WithEvents gp_bday As System.Windows.Forms.GroupBox
    Friend WithEvents rb_bday_man As System.Windows.Forms.RadioButton
    Friend WithEvents rb_bd_auto As System.Windows.Forms.RadioButton
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_bday As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txt_follow As System.Windows.Forms.TextBox
    Friend WithEvents txt_appmt As System.Windows.Forms.TextBox
    Friend WithEvents txt_appmt_mssg As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txt_bdmssg As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt_follow_mssg As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_sms_uid As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt_sms_upwd As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txt_sms_sendid As System.Windows.Forms.TextBox
End Class
