Partial Class frm_new
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_new))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        btn_bday_send.TabIndex = 3
        btn_bday_send.Text = "Send SMS"
        btn_bday_send.UseVisualStyleBackColor = False
        '
        'btn_cal_back
        '
        btn_cal_back.BackColor = System.Drawing.Color.Sienna
        btn_cal_back.ForeColor = System.Drawing.Color.White
        btn_cal_back.Location = New System.Drawing.Point(137, 444)
        btn_cal_back.Name = "btn_cal_back"
        btn_cal_back.Size = New System.Drawing.Size(58, 23)
        btn_cal_back.TabIndex = 5
        btn_cal_back.Text = "BACK"
        btn_cal_back.UseVisualStyleBackColor = False
        btn_cal_back.Visible = False
        '
        'txt_cal_time
        '
        txt_cal_time.BackColor = System.Drawing.Color.White
        txt_cal_time.ForeColor = System.Drawing.Color.Black
        txt_cal_time.Location = New System.Drawing.Point(330, 443)
        txt_cal_time.Mask = "##-##"
        txt_cal_time.Name = "txt_cal_time"
        txt_cal_time.Size = New System.Drawing.Size(74, 20)
        txt_cal_time.TabIndex = 9
        txt_cal_time.Visible = False
        '
        'btn_cal_cancel
        '
        btn_cal_cancel.BackColor = System.Drawing.Color.Sienna
        btn_cal_cancel.ForeColor = System.Drawing.Color.White
        btn_cal_cancel.Location = New System.Drawing.Point(15, 444)
        btn_cal_cancel.Name = "btn_cal_cancel"
        btn_cal_cancel.Size = New System.Drawing.Size(67, 23)
        btn_cal_cancel.TabIndex = 4
        btn_cal_cancel.Text = "CANCEL"
        btn_cal_cancel.UseVisualStyleBackColor = False
        btn_cal_cancel.Visible = False
        '
        'btn_imm_back
        '
        btn_imm_back.BackColor = System.Drawing.Color.Sienna
        btn_imm_back.ForeColor = System.Drawing.Color.White
        btn_imm_back.Location = New System.Drawing.Point(373, 441)
        btn_imm_back.Name = "btn_imm_back"
        btn_imm_back.Size = New System.Drawing.Size(75, 23)
        btn_imm_back.TabIndex = 2
        btn_imm_back.Text = "BACK"
        btn_imm_back.UseVisualStyleBackColor = False
        btn_imm_back.Visible = False
        '
        'btn_cal_ok
        '
        btn_cal_ok.BackColor = System.Drawing.Color.Sienna
        btn_cal_ok.ForeColor = System.Drawing.Color.White
        btn_cal_ok.Location = New System.Drawing.Point(87, 444)
        btn_cal_ok.Name = "btn_cal_ok"
        btn_cal_ok.Size = New System.Drawing.Size(42, 23)
        btn_cal_ok.TabIndex = 3
        btn_cal_ok.Text = "OK"
        btn_cal_ok.UseVisualStyleBackColor = False
        btn_cal_ok.Visible = False
        '
        'txt_cal_date
        '
        txt_cal_date.BackColor = System.Drawing.Color.White
        txt_cal_date.ForeColor = System.Drawing.Color.Black
        txt_cal_date.Location = New System.Drawing.Point(182, 443)
        txt_cal_date.Mask = "##-##-####"
        txt_cal_date.Name = "txt_cal_date"
        txt_cal_date.Size = New System.Drawing.Size(84, 20)
        txt_cal_date.TabIndex = 8
        txt_cal_date.Visible = False
        '
        'btn_no
        '
        btn_no.BackColor = System.Drawing.Color.Sienna
        btn_no.ForeColor = System.Drawing.Color.White
        btn_no.Location = New System.Drawing.Point(527, 441)
        btn_no.Name = "btn_no"
        btn_no.Size = New System.Drawing.Size(67, 23)
        btn_no.TabIndex = 1
        btn_no.Text = "NO"
        btn_no.UseVisualStyleBackColor = False
        btn_no.Visible = False
        '
        'lbl_cal_time
        '
        lbl_cal_time.AutoSize = True
        lbl_cal_time.Location = New System.Drawing.Point(289, 446)
        lbl_cal_time.Name = "lbl_cal_time"
        lbl_cal_time.Size = New System.Drawing.Size(30, 13)
        lbl_cal_time.TabIndex = 7
        lbl_cal_time.Text = "Time"
        lbl_cal_time.Visible = False
        '
        'btn_later
        '
        btn_later.BackColor = System.Drawing.Color.Sienna
        btn_later.ForeColor = System.Drawing.Color.White
        btn_later.Location = New System.Drawing.Point(287, 444)
        btn_later.Name = "btn_later"
        btn_later.Size = New System.Drawing.Size(75, 23)
        btn_later.TabIndex = 1
        btn_later.Text = "LATER"
        btn_later.UseVisualStyleBackColor = False
        btn_later.Visible = False
        '
        'lbl_cal_date
        '
        lbl_cal_date.AutoSize = True
        lbl_cal_date.Location = New System.Drawing.Point(145, 446)
        lbl_cal_date.Name = "lbl_cal_date"
        lbl_cal_date.Size = New System.Drawing.Size(30, 13)
        lbl_cal_date.TabIndex = 6
        lbl_cal_date.Text = "Date"
        lbl_cal_date.Visible = False
        '
        'btn_imm
        '
        btn_imm.BackColor = System.Drawing.Color.Sienna
        btn_imm.ForeColor = System.Drawing.Color.White
        btn_imm.Location = New System.Drawing.Point(201, 444)
        btn_imm.Name = "btn_imm"
        btn_imm.Size = New System.Drawing.Size(75, 23)
        btn_imm.TabIndex = 0
        btn_imm.Text = "NOW"
        btn_imm.UseVisualStyleBackColor = False
        btn_imm.Visible = False
        '
        'btn_yes
        '
        btn_yes.BackColor = System.Drawing.Color.Sienna
        btn_yes.ForeColor = System.Drawing.Color.White
        btn_yes.Location = New System.Drawing.Point(454, 441)
        btn_yes.Name = "btn_yes"
        btn_yes.Size = New System.Drawing.Size(67, 23)
        btn_yes.TabIndex = 0
        btn_yes.Text = "YES"
        btn_yes.UseVisualStyleBackColor = False
        btn_yes.Visible = False
        '
        'cmb_bday
        '
        cmb_bday.BackColor = System.Drawing.Color.White
        cmb_bday.ForeColor = System.Drawing.Color.Black
        cmb_bday.FormattingEnabled = True
        cmb_bday.Location = New System.Drawing.Point(547, 20)
        cmb_bday.Name = "cmb_bday"
        cmb_bday.Size = New System.Drawing.Size(90, 21)
        cmb_bday.TabIndex = 2
        '
        'Label38
        '
        Label38.Font = New System.Drawing.Font("Times New Roman", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label38.ForeColor = System.Drawing.Color.Yellow
        Label38.Location = New System.Drawing.Point(56, 16)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(534, 23)
        Label38.TabIndex = 1
        Label38.Text = "HAPPY BIRTHDAY"
        Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgv_bday
        '
        dgv_bday.BackgroundColor = System.Drawing.Color.OldLace
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgv_bday.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        dgv_bday.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[AutoSize]
        dgv_bday.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {pt_name, Column48, Column49, Column50, Column53})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgv_bday.DefaultCellStyle = DataGridViewCellStyle2
        dgv_bday.GridColor = System.Drawing.Color.Moccasin
        dgv_bday.Location = New System.Drawing.Point(10, 45)
        dgv_bday.Name = "dgv_bday"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgv_bday.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        dgv_bday.RowHeadersVisible = False
        dgv_bday.Size = New System.Drawing.Size(627, 353)
        dgv_bday.TabIndex = 0
        '
        'pt_name
        '
        pt_name.HeaderText = "Name"
        pt_name.Name = "pt_name"
        pt_name.Width = 200
        '
        'Column48
        '
        Column48.HeaderText = "Mobile No."
        Column48.Name = "Column48"
        Column48.Width = 120
        '
        'Column49
        '
        Column49.HeaderText = "Email"
        Column49.Name = "Column49"
        Column49.Width = 200
        '
        'Column50
        '
        Column50.HeaderText = "srno"
        Column50.Name = "Column50"
        Column50.Visible = False
        '
        'Column53
        '
        Column53.HeaderText = "Birthdate"
        Column53.Name = "Column53"
        Column53.ReadOnly = True
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Location = New System.Drawing.Point(718, 20)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(39, 13)
        Label49.TabIndex = 35
        Label49.Text = "Doctor"
        '
        'cmb_doctor5
        '
        cmb_doctor5.BackColor = System.Drawing.Color.White
        cmb_doctor5.FormattingEnabled = True
        cmb_doctor5.Location = New System.Drawing.Point(763, 15)
        cmb_doctor5.Name = "cmb_doctor5"
        cmb_doctor5.Size = New System.Drawing.Size(144, 21)
        cmb_doctor5.TabIndex = 0
        '
        'gp_dr
        '
        gp_dr.BackColor = System.Drawing.Color.PapayaWhip
        gp_dr.Controls.Add(btn_followup_alert)
        gp_dr.Controls.Add(TextBox10)
        gp_dr.Controls.Add(btn_appmt_alert)
        gp_dr.Controls.Add(TextBox11)
        gp_dr.Controls.Add(TextBox7)
        gp_dr.Controls.Add(btn_alert)
        gp_dr.Controls.Add(TextBox8)
        gp_dr.Controls.Add(TextBox9)
        gp_dr.Controls.Add(TextBox4)
        gp_dr.Controls.Add(TextBox5)
        gp_dr.Controls.Add(TextBox6)
        gp_dr.Controls.Add(TextBox3)
        gp_dr.Controls.Add(TextBox2)
        gp_dr.Controls.Add(TextBox1)
        gp_dr.ForeColor = System.Drawing.Color.Red
        gp_dr.Location = New System.Drawing.Point(0, 614)
        gp_dr.Name = "gp_dr"
        gp_dr.Size = New System.Drawing.Size(989, 45)
        gp_dr.TabIndex = 33
        gp_dr.TabStop = False
        gp_dr.Text = "Waiting For Next Patient"
        '
        'btn_followup_alert
        '
        btn_followup_alert.BackColor = System.Drawing.Color.Goldenrod
        btn_followup_alert.ForeColor = System.Drawing.Color.Black
        btn_followup_alert.Location = New System.Drawing.Point(899, 13)
        btn_followup_alert.Name = "btn_followup_alert"
        btn_followup_alert.Size = New System.Drawing.Size(75, 23)
        btn_followup_alert.TabIndex = 38
        btn_followup_alert.Text = "Followup"
        btn_followup_alert.UseVisualStyleBackColor = False
        '
        'TextBox10
        '
        TextBox10.BackColor = System.Drawing.Color.White
        TextBox10.ForeColor = System.Drawing.Color.Yellow
        TextBox10.Location = New System.Drawing.Point(554, 16)
        TextBox10.Name = "TextBox10"
        TextBox10.ReadOnly = True
        TextBox10.Size = New System.Drawing.Size(55, 20)
        TextBox10.TabIndex = 10
        '
        'btn_appmt_alert
        '
        btn_appmt_alert.BackColor = System.Drawing.Color.Goldenrod
        btn_appmt_alert.ForeColor = System.Drawing.Color.Black
        btn_appmt_alert.Location = New System.Drawing.Point(798, 14)
        btn_appmt_alert.Name = "btn_appmt_alert"
        btn_appmt_alert.Size = New System.Drawing.Size(95, 23)
        btn_appmt_alert.TabIndex = 37
        btn_appmt_alert.Text = "Appointment"
        btn_appmt_alert.UseVisualStyleBackColor = False
        '
        'TextBox11
        '
        TextBox11.BackColor = System.Drawing.Color.White
        TextBox11.ForeColor = System.Drawing.Color.Yellow
        TextBox11.Location = New System.Drawing.Point(615, 16)
        TextBox11.Name = "TextBox11"
        TextBox11.ReadOnly = True
        TextBox11.Size = New System.Drawing.Size(55, 20)
        TextBox11.TabIndex = 9
        '
        'TextBox7
        '
        TextBox7.BackColor = System.Drawing.Color.White
        TextBox7.ForeColor = System.Drawing.Color.Yellow
        TextBox7.Location = New System.Drawing.Point(373, 16)
        TextBox7.Name = "TextBox7"
        TextBox7.ReadOnly = True
        TextBox7.Size = New System.Drawing.Size(55, 20)
        TextBox7.TabIndex = 8
        '
        'btn_alert
        '
        btn_alert.BackColor = System.Drawing.Color.Goldenrod
        btn_alert.ForeColor = System.Drawing.Color.Black
        btn_alert.Location = New System.Drawing.Point(714, 14)
        btn_alert.Name = "btn_alert"
        btn_alert.Size = New System.Drawing.Size(78, 23)
        btn_alert.TabIndex = 36
        btn_alert.Text = "Birthday "
        btn_alert.UseVisualStyleBackColor = False
        '
        'TextBox8
        '
        TextBox8.BackColor = System.Drawing.Color.White
        TextBox8.ForeColor = System.Drawing.Color.Yellow
        TextBox8.Location = New System.Drawing.Point(433, 16)
        TextBox8.Name = "TextBox8"
        TextBox8.ReadOnly = True
        TextBox8.Size = New System.Drawing.Size(55, 20)
        TextBox8.TabIndex = 7
        '
        'TextBox9
        '
        TextBox9.BackColor = System.Drawing.Color.White
        TextBox9.ForeColor = System.Drawing.Color.Yellow
        TextBox9.Location = New System.Drawing.Point(493, 16)
        TextBox9.Name = "TextBox9"
        TextBox9.ReadOnly = True
        TextBox9.Size = New System.Drawing.Size(55, 20)
        TextBox9.TabIndex = 6
        '
        'TextBox4
        '
        TextBox4.BackColor = System.Drawing.Color.White
        TextBox4.ForeColor = System.Drawing.Color.Yellow
        TextBox4.Location = New System.Drawing.Point(194, 16)
        TextBox4.Name = "TextBox4"
        TextBox4.ReadOnly = True
        TextBox4.Size = New System.Drawing.Size(55, 20)
        TextBox4.TabIndex = 5
        '
        'TextBox5
        '
        TextBox5.BackColor = System.Drawing.Color.White
        TextBox5.ForeColor = System.Drawing.Color.Yellow
        TextBox5.Location = New System.Drawing.Point(254, 16)
        TextBox5.Name = "TextBox5"
        TextBox5.ReadOnly = True
        TextBox5.Size = New System.Drawing.Size(55, 20)
        TextBox5.TabIndex = 4
        '
        'TextBox6
        '
        TextBox6.BackColor = System.Drawing.Color.White
        TextBox6.ForeColor = System.Drawing.Color.Yellow
        TextBox6.Location = New System.Drawing.Point(314, 16)
        TextBox6.Name = "TextBox6"
        TextBox6.ReadOnly = True
        TextBox6.Size = New System.Drawing.Size(55, 20)
        TextBox6.TabIndex = 3
        '
        'TextBox3
        '
        TextBox3.BackColor = System.Drawing.Color.White
        TextBox3.ForeColor = System.Drawing.Color.Yellow
        TextBox3.Location = New System.Drawing.Point(134, 16)
        TextBox3.Name = "TextBox3"
        TextBox3.ReadOnly = True
        TextBox3.Size = New System.Drawing.Size(55, 20)
        TextBox3.TabIndex = 2
        '
        'TextBox2
        '
        TextBox2.BackColor = System.Drawing.Color.White
        TextBox2.ForeColor = System.Drawing.Color.Yellow
        TextBox2.Location = New System.Drawing.Point(74, 16)
        TextBox2.Name = "TextBox2"
        TextBox2.ReadOnly = True
        TextBox2.Size = New System.Drawing.Size(55, 20)
        TextBox2.TabIndex = 1
        '
        'TextBox1
        '
        TextBox1.BackColor = System.Drawing.Color.White
        TextBox1.ForeColor = System.Drawing.Color.Yellow
        TextBox1.Location = New System.Drawing.Point(13, 16)
        TextBox1.Name = "TextBox1"
        TextBox1.ReadOnly = True
        TextBox1.Size = New System.Drawing.Size(55, 20)
        TextBox1.TabIndex = 0
        '
        'btn_reload
        '
        btn_reload.BackgroundImage = CType(resources.GetObject("btn_reload.BackgroundImage"), System.Drawing.Image)
        btn_reload.Location = New System.Drawing.Point(964, 12)
        btn_reload.Name = "btn_reload"
        btn_reload.Size = New System.Drawing.Size(25, 26)
        btn_reload.TabIndex = 31
        ToolTip1.SetToolTip(btn_reload, "Refresh")
        btn_reload.UseVisualStyleBackColor = True
        '
        'cmb_shift
        '
        cmb_shift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_shift.ForeColor = System.Drawing.Color.Black
        cmb_shift.FormattingEnabled = True
        cmb_shift.Items.AddRange(New Object() {"ALL", "Morning                                                         ", "After Noon                                    ", "Evening ", "Night   "})
        cmb_shift.Location = New System.Drawing.Point(8, 17)
        cmb_shift.Name = "cmb_shift"
        cmb_shift.Size = New System.Drawing.Size(121, 21)
        cmb_shift.TabIndex = 3
        '
        'Label26
        '
        Label26.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.Color.Black
        Label26.Location = New System.Drawing.Point(407, 16)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(170, 20)
        Label26.TabIndex = 30
        Label26.Text = "TODAY'S APPOINTMENT"
        Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_todays_new_appmt
        '
        btn_todays_new_appmt.BackColor = System.Drawing.Color.Goldenrod
        btn_todays_new_appmt.ForeColor = System.Drawing.Color.Black
        btn_todays_new_appmt.Location = New System.Drawing.Point(908, 12)
        btn_todays_new_appmt.Name = "btn_todays_new_appmt"
        btn_todays_new_appmt.Size = New System.Drawing.Size(51, 25)
        btn_todays_new_appmt.TabIndex = 1
        btn_todays_new_appmt.Text = "&New Appointment"
        btn_todays_new_appmt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        btn_todays_new_appmt.UseVisualStyleBackColor = False
        '
        'dgv_today
        '
        dgv_today.AllowUserToDeleteRows = False
        dgv_today.BackgroundColor = System.Drawing.Color.PapayaWhip
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgv_today.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        dgv_today.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[AutoSize]
        dgv_today.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Column11, Column14, Column15, Column16, Column17, Column18, Column19, Column20, Column10, Column24, Column25, Column31, final_chkup, Fees, Profile, Column46, Column52})
        dgv_today.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgv_today.DefaultCellStyle = DataGridViewCellStyle5
        dgv_today.GridColor = System.Drawing.Color.BlanchedAlmond
        dgv_today.Location = New System.Drawing.Point(2, 44)
        dgv_today.Name = "dgv_today"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dgv_today.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        dgv_today.RowHeadersWidth = 15
        dgv_today.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        dgv_today.Size = New System.Drawing.Size(987, 567)
        dgv_today.TabIndex = 0
        '
        'Column11
        '
        Column11.HeaderText = "Time"
        Column11.Name = "Column11"
        Column11.ReadOnly = True
        Column11.Width = 50
        '
        'Column14
        '
        Column14.HeaderText = "Name"
        Column14.Name = "Column14"
        Column14.ReadOnly = True
        Column14.Width = 150
        '
        'Column15
        '
        Column15.HeaderText = "Contact No."
        Column15.Name = "Column15"
        Column15.ReadOnly = True
        Column15.Width = 80
        '
        'Column16
        '
        Column16.HeaderText = "Email id"
        Column16.Name = "Column16"
        Column16.ReadOnly = True
        Column16.Width = 160
        '
        'Column17
        '
        Column17.HeaderText = "Date"
        Column17.Name = "Column17"
        Column17.ReadOnly = True
        Column17.Width = 70
        '
        'Column18
        '
        Column18.HeaderText = "Id"
        Column18.Name = "Column18"
        Column18.Visible = False
        Column18.Width = 50
        '
        'Column19
        '
        Column19.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Column19.HeaderText = "Type"
        Column19.Items.AddRange(New Object() {"New", "Old-Review", "Old-New", "Report"})
        Column19.Name = "Column19"
        Column19.ReadOnly = True
        Column19.Width = 60
        '
        'Column20
        '
        Column20.HeaderText = "Srno"
        Column20.Name = "Column20"
        Column20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column20.Visible = False
        '
        'Column10
        '
        Column10.HeaderText = "Join"
        Column10.Name = "Column10"
        Column10.Width = 30
        '
        'Column24
        '
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        Column24.DefaultCellStyle = DataGridViewCellStyle8
        Column24.HeaderText = "Reg No."
        Column24.Name = "Column24"
        Column24.ReadOnly = True
        Column24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Column24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column24.Width = 60
        '
        'Column25
        '
        Column25.HeaderText = "Routine Checkup"
        Column25.Name = "Column25"
        Column25.ReadOnly = True
        Column25.Width = 53
        '
        'Column31
        '
        Column31.HeaderText = "Shift"
        Column31.Name = "Column31"
        Column31.Visible = False
        '
        'final_chkup
        '
        final_chkup.HeaderText = "Final Checkup"
        final_chkup.Name = "final_chkup"
        final_chkup.ReadOnly = True
        final_chkup.Width = 52
        '
        'Fees
        '
        Fees.HeaderText = "Fees"
        Fees.Name = "Fees"
        Fees.ReadOnly = True
        Fees.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Fees.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Fees.Width = 35
        '
        'Profile
        '
        Profile.HeaderText = "Profile"
        Profile.Name = "Profile"
        Profile.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Profile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Profile.Width = 40
        '
        'Column46
        '
        Column46.HeaderText = "Dr.Name"
        Column46.Name = "Column46"
        Column46.Width = 120
        '
        'Column52
        '
        Column52.HeaderText = "Gender"
        Column52.Items.AddRange(New Object() {"Male", "Female"})
        Column52.Name = "Column52"
        Column52.Visible = False
        '
        'TabPage2
        '
        TabPage2.BackColor = System.Drawing.Color.BurlyWood
        TabPage2.Controls.Add(GP_APPOINTMENT)
        TabPage2.ForeColor = System.Drawing.Color.Black
        TabPage2.Location = New System.Drawing.Point(4, 54)
        TabPage2.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New System.Windows.Forms.Padding(5, 3, 5, 3)
        TabPage2.Size = New System.Drawing.Size(1002, 662)
        TabPage2.TabIndex = 1
        TabPage2.Text = "             Appointment             "
        TabPage2.UseVisualStyleBackColor = True
        '
        'GP_APPOINTMENT
        '
        GP_APPOINTMENT.BackColor = System.Drawing.Color.BurlyWood
        GP_APPOINTMENT.Controls.Add(gp_cancel_appmt)
        GP_APPOINTMENT.Controls.Add(gp_newappmt)
        GP_APPOINTMENT.Controls.Add(Label48)
        GP_APPOINTMENT.Controls.Add(cmb_doctor1)
        GP_APPOINTMENT.Controls.Add(gp_block)
        GP_APPOINTMENT.Controls.Add(Label4)
        GP_APPOINTMENT.Controls.Add(gp_buttons)
        GP_APPOINTMENT.Controls.Add(dgv_date)
        GP_APPOINTMENT.Controls.Add(btn_next)
        GP_APPOINTMENT.Controls.Add(btn_prev)
        GP_APPOINTMENT.Controls.Add(dgv_appmt)
        GP_APPOINTMENT.Location = New System.Drawing.Point(-4, 0)
        GP_APPOINTMENT.Name = "GP_APPOINTMENT"
        GP_APPOINTMENT.Size = New System.Drawing.Size(1010, 666)
        GP_APPOINTMENT.TabIndex = 2
        GP_APPOINTMENT.TabStop = False
        '
        'gp_cancel_appmt
        '
        gp_cancel_appmt.Controls.Add(txt_hostname)
        gp_cancel_appmt.Controls.Add(txt_portno)
        gp_cancel_appmt.Controls.Add(lbl_hostname)
        gp_cancel_appmt.Controls.Add(lbl_portno)
        gp_cancel_appmt.Controls.Add(lbl_note)
        gp_cancel_appmt.Controls.Add(txt_senderpwd)
        gp_cancel_appmt.Controls.Add(txt_senderid)
        gp_cancel_appmt.Controls.Add(lbl_senderpwd)
        gp_cancel_appmt.Controls.Add(lbl_senderid)
        gp_cancel_appmt.Controls.Add(Label27)
        gp_cancel_appmt.Controls.Add(cmb_doctor2)
        gp_cancel_appmt.Controls.Add(LBL_CA)
        gp_cancel_appmt.Controls.Add(BTN_REOPEN)
        gp_cancel_appmt.Controls.Add(chl_all)
        gp_cancel_appmt.Controls.Add(chk_night)
        gp_cancel_appmt.Controls.Add(chk_eveng)
        gp_cancel_appmt.Controls.Add(chk_noon)
        gp_cancel_appmt.Controls.Add(chk_m)
        gp_cancel_appmt.Controls.Add(Label31)
        gp_cancel_appmt.Controls.Add(txt_mssg)
        gp_cancel_appmt.Controls.Add(lbl_messg)
        gp_cancel_appmt.Controls.Add(btn_exit_cancelation)
        gp_cancel_appmt.Controls.Add(btn_appmt_cancelation)
        gp_cancel_appmt.Controls.Add(Label7)
        gp_cancel_appmt.Controls.Add(GroupBox6)
        gp_cancel_appmt.Controls.Add(txt_cancel_appmt)
        gp_cancel_appmt.Controls.Add(lbl_open)
        gp_cancel_appmt.Location = New System.Drawing.Point(257, 112)
        gp_cancel_appmt.Name = "gp_cancel_appmt"
        gp_cancel_appmt.Size = New System.Drawing.Size(483, 300)
        gp_cancel_appmt.TabIndex = 27
        gp_cancel_appmt.TabStop = False
        gp_cancel_appmt.Visible = False
        '
        'txt_hostname
        '
        txt_hostname.BackColor = System.Drawing.Color.White
        txt_hostname.ForeColor = System.Drawing.Color.Black
        txt_hostname.Location = New System.Drawing.Point(255, 144)
        txt_hostname.Name = "txt_hostname"
        txt_hostname.Size = New System.Drawing.Size(189, 20)
        txt_hostname.TabIndex = 36
        txt_hostname.Text = "smtp.gmail.com"
        '
        'txt_portno
        '
        txt_portno.BackColor = System.Drawing.Color.White
        txt_portno.ForeColor = System.Drawing.Color.Black
        txt_portno.Location = New System.Drawing.Point(105, 145)
        txt_portno.Name = "txt_portno"
        txt_portno.Size = New System.Drawing.Size(52, 20)
        txt_portno.TabIndex = 35
        txt_portno.Text = "587"
        '
        'lbl_hostname
        '
        lbl_hostname.AutoSize = True
        lbl_hostname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_hostname.Location = New System.Drawing.Point(188, 148)
        lbl_hostname.Name = "lbl_hostname"
        lbl_hostname.Size = New System.Drawing.Size(60, 13)
        lbl_hostname.TabIndex = 34
        lbl_hostname.Text = "Host Name"
        '
        'lbl_portno
        '
        lbl_portno.AutoSize = True
        lbl_portno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_portno.Location = New System.Drawing.Point(52, 146)
        lbl_portno.Name = "lbl_portno"
        lbl_portno.Size = New System.Drawing.Size(46, 13)
        lbl_portno.TabIndex = 33
        lbl_portno.Text = "Port No."
        '
        'lbl_note
        '
        lbl_note.AutoSize = True
        lbl_note.ForeColor = System.Drawing.Color.Red
        lbl_note.Location = New System.Drawing.Point(231, 125)
        lbl_note.Name = "lbl_note"
        lbl_note.Size = New System.Drawing.Size(195, 13)
        lbl_note.TabIndex = 32
        lbl_note.Text = "Sender Email id Must only be Gmail.com"
        lbl_note.Visible = False
        '
        'txt_senderpwd
        '
        txt_senderpwd.BackColor = System.Drawing.Color.White
        txt_senderpwd.ForeColor = System.Drawing.Color.Black
        txt_senderpwd.Location = New System.Drawing.Point(105, 194)
        txt_senderpwd.Name = "txt_senderpwd"
        txt_senderpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        txt_senderpwd.Size = New System.Drawing.Size(338, 20)
        txt_senderpwd.TabIndex = 9
        txt_senderpwd.Visible = False
        '
        'txt_senderid
        '
        txt_senderid.BackColor = System.Drawing.Color.White
        txt_senderid.ForeColor = System.Drawing.Color.Black
        txt_senderid.Location = New System.Drawing.Point(105, 169)
        txt_senderid.Name = "txt_senderid"
        txt_senderid.Size = New System.Drawing.Size(339, 20)
        txt_senderid.TabIndex = 8
        txt_senderid.Visible = False
        '
        'lbl_senderpwd
        '
        lbl_senderpwd.AutoSize = True
        lbl_senderpwd.Location = New System.Drawing.Point(6, 200)
        lbl_senderpwd.Name = "lbl_senderpwd"
        lbl_senderpwd.Size = New System.Drawing.Size(90, 13)
        lbl_senderpwd.TabIndex = 31
        lbl_senderpwd.Text = "Sender Password"
        lbl_senderpwd.Visible = False
        '
        'lbl_senderid
        '
        lbl_senderid.AutoSize = True
        lbl_senderid.Location = New System.Drawing.Point(16, 173)
        lbl_senderid.Name = "lbl_senderid"
        lbl_senderid.Size = New System.Drawing.Size(80, 13)
        lbl_senderid.TabIndex = 29
        lbl_senderid.Text = "Sender Email id"
        lbl_senderid.Visible = False
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(212, 50)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(70, 13)
        Label27.TabIndex = 28
        Label27.Text = "Doctor Name"
        '
        'cmb_doctor2
        '
        cmb_doctor2.ForeColor = System.Drawing.Color.Black
        cmb_doctor2.FormattingEnabled = True
        cmb_doctor2.Location = New System.Drawing.Point(286, 47)
        cmb_doctor2.Name = "cmb_doctor2"
        cmb_doctor2.Size = New System.Drawing.Size(157, 21)
        cmb_doctor2.TabIndex = 1
        '
        'LBL_CA
        '
        LBL_CA.AutoSize = True
        LBL_CA.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LBL_CA.Location = New System.Drawing.Point(163, 16)
        LBL_CA.Name = "LBL_CA"
        LBL_CA.Size = New System.Drawing.Size(165, 17)
        LBL_CA.TabIndex = 26
        LBL_CA.Text = "CANCEL APPOINTMENT"
        LBL_CA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BTN_REOPEN
        '
        BTN_REOPEN.BackColor = System.Drawing.Color.Goldenrod
        BTN_REOPEN.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BTN_REOPEN.Location = New System.Drawing.Point(136, 261)
        BTN_REOPEN.Name = "BTN_REOPEN"
        BTN_REOPEN.Size = New System.Drawing.Size(86, 25)
        BTN_REOPEN.TabIndex = 13
        BTN_REOPEN.Text = "REOPEN"
        BTN_REOPEN.UseVisualStyleBackColor = False
        '
        'chl_all
        '
        chl_all.AutoSize = True
        chl_all.Location = New System.Drawing.Point(105, 82)
        chl_all.Name = "chl_all"
        chl_all.Size = New System.Drawing.Size(45, 17)
        chl_all.TabIndex = 2
        chl_all.Text = "ALL"
        chl_all.UseVisualStyleBackColor = True
        '
        'chk_night
        '
        chk_night.AutoSize = True
        chk_night.Location = New System.Drawing.Point(375, 82)
        chk_night.Name = "chk_night"
        chk_night.Size = New System.Drawing.Size(51, 17)
        chk_night.TabIndex = 6
        chk_night.Text = "Night"
        chk_night.UseVisualStyleBackColor = True
        '
        'chk_eveng
        '
        chk_eveng.AutoSize = True
        chk_eveng.Location = New System.Drawing.Point(309, 82)
        chk_eveng.Name = "chk_eveng"
        chk_eveng.Size = New System.Drawing.Size(65, 17)
        chk_eveng.TabIndex = 5
        chk_eveng.Text = "Evening"
        chk_eveng.UseVisualStyleBackColor = True
        '
        'chk_noon
        '
        chk_noon.AutoSize = True
        chk_noon.Location = New System.Drawing.Point(226, 82)
        chk_noon.Name = "chk_noon"
        chk_noon.Size = New System.Drawing.Size(77, 17)
        chk_noon.TabIndex = 4
        chk_noon.Text = "After Noon"
        chk_noon.UseVisualStyleBackColor = True
        '
        'chk_m
        '
        chk_m.AutoSize = True
        chk_m.Location = New System.Drawing.Point(156, 82)
        chk_m.Name = "chk_m"
        chk_m.Size = New System.Drawing.Size(64, 17)
        chk_m.TabIndex = 3
        chk_m.Text = "Morning"
        chk_m.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Location = New System.Drawing.Point(68, 84)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(28, 13)
        Label31.TabIndex = 8
        Label31.Text = "Shift"
        '
        'txt_mssg
        '
        txt_mssg.BackColor = System.Drawing.Color.White
        txt_mssg.ForeColor = System.Drawing.Color.Black
        txt_mssg.Location = New System.Drawing.Point(104, 220)
        txt_mssg.Multiline = True
        txt_mssg.Name = "txt_mssg"
        txt_mssg.Size = New System.Drawing.Size(339, 37)
        txt_mssg.TabIndex = 10
        txt_mssg.Visible = False
        '
        'lbl_messg
        '
        lbl_messg.AutoSize = True
        lbl_messg.Location = New System.Drawing.Point(46, 233)
        lbl_messg.Name = "lbl_messg"
        lbl_messg.Size = New System.Drawing.Size(50, 13)
        lbl_messg.TabIndex = 7
        lbl_messg.Text = "Message"
        lbl_messg.Visible = False
        '
        'btn_exit_cancelation
        '
        btn_exit_cancelation.BackColor = System.Drawing.Color.Goldenrod
        btn_exit_cancelation.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn_exit_cancelation.Location = New System.Drawing.Point(272, 261)
        btn_exit_cancelation.Name = "btn_exit_cancelation"
        btn_exit_cancelation.Size = New System.Drawing.Size(75, 25)
        btn_exit_cancelation.TabIndex = 12
        btn_exit_cancelation.Text = "CANCEL"
        btn_exit_cancelation.UseVisualStyleBackColor = False
        '
        'btn_appmt_cancelation
        '
        btn_appmt_cancelation.BackColor = System.Drawing.Color.Goldenrod
        btn_appmt_cancelation.Enabled = False
        btn_appmt_cancelation.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn_appmt_cancelation.Location = New System.Drawing.Point(228, 261)
        btn_appmt_cancelation.Name = "btn_appmt_cancelation"
        btn_appmt_cancelation.Size = New System.Drawing.Size(38, 25)
        btn_appmt_cancelation.TabIndex = 11
        btn_appmt_cancelation.Text = "OK"
        btn_appmt_cancelation.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(45, 119)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(51, 13)
        Label7.TabIndex = 4
        Label7.Text = "Auto Mail"
        '
        'GroupBox6
        '
        GroupBox6.Controls.Add(rb_false)
        GroupBox6.Controls.Add(rb_true)
        GroupBox6.Location = New System.Drawing.Point(104, 108)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(114, 34)
        GroupBox6.TabIndex = 7
        GroupBox6.TabStop = False
        '
        'rb_false
        '
        rb_false.AutoSize = True
        rb_false.Checked = True
        rb_false.Location = New System.Drawing.Point(62, 11)
        rb_false.Name = "rb_false"
        rb_false.Size = New System.Drawing.Size(50, 17)
        rb_false.TabIndex = 2
        rb_false.TabStop = True
        rb_false.Text = "False"
        rb_false.UseVisualStyleBackColor = True
        '
        'rb_true
        '
        rb_true.AutoSize = True
        rb_true.Location = New System.Drawing.Point(6, 10)
        rb_true.Name = "rb_true"
        rb_true.Size = New System.Drawing.Size(47, 17)
        rb_true.TabIndex = 1
        rb_true.Text = "True"
        rb_true.UseVisualStyleBackColor = True
        '
        'txt_cancel_appmt
        '
        txt_cancel_appmt.AllowDrop = True
        txt_cancel_appmt.BackColor = System.Drawing.Color.White
        txt_cancel_appmt.ForeColor = System.Drawing.Color.Black
        txt_cancel_appmt.Location = New System.Drawing.Point(105, 48)
        txt_cancel_appmt.Mask = "##/##/####"
        txt_cancel_appmt.Name = "txt_cancel_appmt"
        txt_cancel_appmt.Size = New System.Drawing.Size(100, 20)
        txt_cancel_appmt.TabIndex = 0
        '
        'lbl_open
        '
        lbl_open.AutoSize = True
        lbl_open.Location = New System.Drawing.Point(66, 53)
        lbl_open.Name = "lbl_open"
        lbl_open.Size = New System.Drawing.Size(30, 13)
        lbl_open.TabIndex = 1
        lbl_open.Text = "Date"
        '
        'gp_newappmt
        '
        gp_newappmt.Controls.Add(cmb_doctor)
        gp_newappmt.Controls.Add(Label6)
        gp_newappmt.Controls.Add(txt_n)
        gp_newappmt.Controls.Add(txt_e)
        gp_newappmt.Controls.Add(txt_a)
        gp_newappmt.Controls.Add(txt_m)
        gp_newappmt.Controls.Add(txt_tonight)
        gp_newappmt.Controls.Add(txt_fromnight)
        gp_newappmt.Controls.Add(txt_toeve)
        gp_newappmt.Controls.Add(txt_fromeve)
        gp_newappmt.Controls.Add(txt_tonoon)
        gp_newappmt.Controls.Add(txt_fromnoon)
        gp_newappmt.Controls.Add(Label15)
        gp_newappmt.Controls.Add(Label14)
        gp_newappmt.Controls.Add(Label13)
        gp_newappmt.Controls.Add(Label12)
        gp_newappmt.Controls.Add(btn_exit_appmt)
        gp_newappmt.Controls.Add(txt_fromtime)
        gp_newappmt.Controls.Add(Label1)
        gp_newappmt.Controls.Add(Label2)
        gp_newappmt.Controls.Add(txt_totime)
        gp_newappmt.Controls.Add(txt_interval)
        gp_newappmt.Controls.Add(btn_ok)
        gp_newappmt.Controls.Add(Label3)
        gp_newappmt.Controls.Add(txt_date)
        gp_newappmt.Controls.Add(Label5)
        gp_newappmt.Location = New System.Drawing.Point(291, 249)
        gp_newappmt.Name = "gp_newappmt"
        gp_newappmt.Size = New System.Drawing.Size(422, 247)
        gp_newappmt.TabIndex = 21
        gp_newappmt.TabStop = False
        gp_newappmt.Visible = False
        '
        'cmb_doctor
        '
        cmb_doctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_doctor.ForeColor = System.Drawing.Color.Black
        cmb_doctor.FormattingEnabled = True
        cmb_doctor.Location = New System.Drawing.Point(104, 23)
        cmb_doctor.Name = "cmb_doctor"
        cmb_doctor.Size = New System.Drawing.Size(252, 21)
        cmb_doctor.TabIndex = 0
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(37, 29)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(39, 13)
        Label6.TabIndex = 23
        Label6.Text = "Doctor"
        '
        'txt_n
        '
        txt_n.BackColor = System.Drawing.Color.White
        txt_n.ForeColor = System.Drawing.Color.Black
        txt_n.Location = New System.Drawing.Point(363, 181)
        txt_n.Name = "txt_n"
        txt_n.Size = New System.Drawing.Size(25, 20)
        txt_n.TabIndex = 22
        txt_n.Visible = False
        '
        'txt_e
        '
        txt_e.BackColor = System.Drawing.Color.White
        txt_e.ForeColor = System.Drawing.Color.Black
        txt_e.Location = New System.Drawing.Point(363, 155)
        txt_e.Name = "txt_e"
        txt_e.Size = New System.Drawing.Size(25, 20)
        txt_e.TabIndex = 21
        txt_e.Visible = False
        '
        'txt_a
        '
        txt_a.BackColor = System.Drawing.Color.White
        txt_a.ForeColor = System.Drawing.Color.Black
        txt_a.Location = New System.Drawing.Point(363, 128)
        txt_a.Name = "txt_a"
        txt_a.Size = New System.Drawing.Size(25, 20)
        txt_a.TabIndex = 20
        txt_a.Visible = False
        '
        'txt_m
        '
        txt_m.BackColor = System.Drawing.Color.White
        txt_m.ForeColor = System.Drawing.Color.Black
        txt_m.Location = New System.Drawing.Point(363, 101)
        txt_m.Name = "txt_m"
        txt_m.Size = New System.Drawing.Size(25, 20)
        txt_m.TabIndex = 19
        txt_m.Visible = False
        '
        'txt_tonight
        '
        txt_tonight.BackColor = System.Drawing.Color.White
        txt_tonight.ForeColor = System.Drawing.Color.Black
        txt_tonight.Location = New System.Drawing.Point(256, 182)
        txt_tonight.Mask = "##:##"
        txt_tonight.Name = "txt_tonight"
        txt_tonight.Size = New System.Drawing.Size(100, 20)
        txt_tonight.TabIndex = 10
        '
        'txt_fromnight
        '
        txt_fromnight.BackColor = System.Drawing.Color.White
        txt_fromnight.ForeColor = System.Drawing.Color.Black
        txt_fromnight.Location = New System.Drawing.Point(104, 183)
        txt_fromnight.Mask = "##:##"
        txt_fromnight.Name = "txt_fromnight"
        txt_fromnight.Size = New System.Drawing.Size(100, 20)
        txt_fromnight.TabIndex = 9
        '
        'txt_toeve
        '
        txt_toeve.BackColor = System.Drawing.Color.White
        txt_toeve.ForeColor = System.Drawing.Color.Black
        txt_toeve.Location = New System.Drawing.Point(256, 156)
        txt_toeve.Mask = "##:##"
        txt_toeve.Name = "txt_toeve"
        txt_toeve.Size = New System.Drawing.Size(100, 20)
        txt_toeve.TabIndex = 8
        '
        'txt_fromeve
        '
        txt_fromeve.BackColor = System.Drawing.Color.White
        txt_fromeve.ForeColor = System.Drawing.Color.Black
        txt_fromeve.Location = New System.Drawing.Point(104, 156)
        txt_fromeve.Mask = "##:##"
        txt_fromeve.Name = "txt_fromeve"
        txt_fromeve.Size = New System.Drawing.Size(100, 20)
        txt_fromeve.TabIndex = 7
        '
        'txt_tonoon
        '
        txt_tonoon.BackColor = System.Drawing.Color.White
        txt_tonoon.ForeColor = System.Drawing.Color.Black
        txt_tonoon.Location = New System.Drawing.Point(256, 129)
        txt_tonoon.Mask = "##:##"
        txt_tonoon.Name = "txt_tonoon"
        txt_tonoon.Size = New System.Drawing.Size(100, 20)
        txt_tonoon.TabIndex = 6
        '
        'txt_fromnoon
        '
        txt_fromnoon.BackColor = System.Drawing.Color.White
        txt_fromnoon.ForeColor = System.Drawing.Color.Black
        txt_fromnoon.Location = New System.Drawing.Point(104, 130)
        txt_fromnoon.Mask = "##:##"
        txt_fromnoon.Name = "txt_fromnoon"
        txt_fromnoon.Size = New System.Drawing.Size(100, 20)
        txt_fromnoon.TabIndex = 5
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(37, 190)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(32, 13)
        Label15.TabIndex = 18
        Label15.Text = "Night"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(37, 163)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(46, 13)
        Label14.TabIndex = 17
        Label14.Text = "Evening"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(37, 136)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(58, 13)
        Label13.TabIndex = 16
        Label13.Text = "After Noon"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(37, 107)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(45, 13)
        Label12.TabIndex = 15
        Label12.Text = "Morning"
        '
        'btn_exit_appmt
        '
        btn_exit_appmt.BackColor = System.Drawing.Color.Goldenrod
        btn_exit_appmt.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn_exit_appmt.Location = New System.Drawing.Point(222, 209)
    End Sub

End Class
