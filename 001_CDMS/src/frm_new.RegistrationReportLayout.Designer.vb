Partial Class frm_new
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.gp_contactinfo.Controls.Add(Me.Label47)
        Me.gp_contactinfo.Controls.Add(Me.txt_name)
        Me.gp_contactinfo.Controls.Add(Me.Label44)
        Me.gp_contactinfo.Controls.Add(Me.txt_emailid)
        Me.gp_contactinfo.Controls.Add(Me.Label33)
        Me.gp_contactinfo.Controls.Add(Me.Label20)
        Me.gp_contactinfo.Controls.Add(Me.Label16)
        Me.gp_contactinfo.Controls.Add(Me.Label19)
        Me.gp_contactinfo.Controls.Add(Me.txt_city)
        Me.gp_contactinfo.Controls.Add(Me.Label21)
        Me.gp_contactinfo.Controls.Add(Me.Label17)
        Me.gp_contactinfo.Controls.Add(Me.txt_contact)
        Me.gp_contactinfo.Controls.Add(Me.txt_address)
        Me.gp_contactinfo.Controls.Add(Me.txt_age)
        Me.gp_contactinfo.Controls.Add(Me.txt_regdate)
        Me.gp_contactinfo.Controls.Add(Me.Label24)
        Me.gp_contactinfo.Controls.Add(Me.txt_dob)
        Me.gp_contactinfo.Controls.Add(Me.Label23)
        Me.gp_contactinfo.Controls.Add(Me.Label22)
        Me.gp_contactinfo.Controls.Add(Me.txt_regno)
        Me.gp_contactinfo.Controls.Add(Me.txt_examine_date)
        Me.gp_contactinfo.Controls.Add(Me.Label18)
        Me.gp_contactinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp_contactinfo.Location = New System.Drawing.Point(11, 7)
        Me.gp_contactinfo.Name = "gp_contactinfo"
        Me.gp_contactinfo.Size = New System.Drawing.Size(751, 227)
        Me.gp_contactinfo.TabIndex = 0
        Me.gp_contactinfo.TabStop = False
        '
        'txt_drname
        '
        Me.txt_drname.BackColor = System.Drawing.Color.BurlyWood
        Me.txt_drname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_drname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_drname.ForeColor = System.Drawing.Color.DarkBlue
        Me.txt_drname.Location = New System.Drawing.Point(174, 18)
        Me.txt_drname.Multiline = True
        Me.txt_drname.Name = "txt_drname"
        Me.txt_drname.ReadOnly = True
        Me.txt_drname.Size = New System.Drawing.Size(200, 23)
        Me.txt_drname.TabIndex = 59
        '
        'txt_srno
        '
        Me.txt_srno.BackColor = System.Drawing.Color.White
        Me.txt_srno.ForeColor = System.Drawing.Color.Black
        Me.txt_srno.Location = New System.Drawing.Point(70, -3)
        Me.txt_srno.Name = "txt_srno"
        Me.txt_srno.Size = New System.Drawing.Size(100, 20)
        Me.txt_srno.TabIndex = 57
        Me.txt_srno.Visible = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.LinkLabel1)
        Me.GroupBox18.Controls.Add(Me.txt_symptoms)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Black
        Me.GroupBox18.Location = New System.Drawing.Point(8, 95)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(374, 125)
        Me.GroupBox18.TabIndex = 56
        Me.GroupBox18.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Blue
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Blue
        Me.LinkLabel1.Location = New System.Drawing.Point(7, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(87, 12)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Symptoms/Disease"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txt_symptoms
        '
        Me.txt_symptoms.BackColor = System.Drawing.Color.White
        Me.txt_symptoms.ForeColor = System.Drawing.Color.Black
        Me.txt_symptoms.Location = New System.Drawing.Point(6, 14)
        Me.txt_symptoms.Multiline = True
        Me.txt_symptoms.Name = "txt_symptoms"
        Me.txt_symptoms.Size = New System.Drawing.Size(360, 103)
        Me.txt_symptoms.TabIndex = 11
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.LinkLabel2)
        Me.GroupBox17.Controls.Add(Me.txt_diagnosis)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Black
        Me.GroupBox17.Location = New System.Drawing.Point(386, 95)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(360, 126)
        Me.GroupBox17.TabIndex = 55
        Me.GroupBox17.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Blue
        Me.LinkLabel2.Location = New System.Drawing.Point(9, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 13)
        Me.LinkLabel2.TabIndex = 13
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Diagnosis"
        Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txt_diagnosis
        '
        Me.txt_diagnosis.BackColor = System.Drawing.Color.White
        Me.txt_diagnosis.ForeColor = System.Drawing.Color.Black
        Me.txt_diagnosis.Location = New System.Drawing.Point(6, 14)
        Me.txt_diagnosis.MaxLength = 250
        Me.txt_diagnosis.Multiline = True
        Me.txt_diagnosis.Name = "txt_diagnosis"
        Me.txt_diagnosis.Size = New System.Drawing.Size(350, 105)
        Me.txt_diagnosis.TabIndex = 12
        '
        'cmb_inital
        '
        Me.cmb_inital.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_inital.ForeColor = System.Drawing.Color.Black
        Me.cmb_inital.FormattingEnabled = True
        Me.cmb_inital.Items.AddRange(New Object() {"", "Mr.", "Ms.", "Mrs.", "Baby.", "Mst."})
        Me.cmb_inital.Location = New System.Drawing.Point(61, 47)
        Me.cmb_inital.Name = "cmb_inital"
        Me.cmb_inital.Size = New System.Drawing.Size(48, 21)
        Me.cmb_inital.TabIndex = 4
        '
        'cmb_gender
        '
        Me.cmb_gender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_gender.ForeColor = System.Drawing.Color.Black
        Me.cmb_gender.FormattingEnabled = True
        Me.cmb_gender.Items.AddRange(New Object() {"", "Male", "Female"})
        Me.cmb_gender.Location = New System.Drawing.Point(315, 47)
        Me.cmb_gender.Name = "cmb_gender"
        Me.cmb_gender.Size = New System.Drawing.Size(59, 21)
        Me.cmb_gender.TabIndex = 6
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(314, 38)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(12, 13)
        Me.Label47.TabIndex = 54
        Me.Label47.Text = "*"
        '
        'txt_name
        '
        Me.txt_name.BackColor = System.Drawing.Color.White
        Me.txt_name.ForeColor = System.Drawing.Color.Black
        Me.txt_name.Location = New System.Drawing.Point(110, 47)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(203, 20)
        Me.txt_name.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(111, 40)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(12, 13)
        Me.Label44.TabIndex = 53
        Me.Label44.Text = "*"
        '
        'txt_emailid
        '
        Me.txt_emailid.BackColor = System.Drawing.Color.White
        Me.txt_emailid.ForeColor = System.Drawing.Color.Black
        Me.txt_emailid.Location = New System.Drawing.Point(453, 74)
        Me.txt_emailid.Name = "txt_emailid"
        Me.txt_emailid.Size = New System.Drawing.Size(291, 20)
        Me.txt_emailid.TabIndex = 10
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(387, 76)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(44, 13)
        Me.Label33.TabIndex = 50
        Me.Label33.Text = "Email Id"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(385, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Contact No."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(385, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "Reg.Date"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(564, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 13)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "City"
        '
        'txt_city
        '
        Me.txt_city.BackColor = System.Drawing.Color.White
        Me.txt_city.ForeColor = System.Drawing.Color.Black
        Me.txt_city.Location = New System.Drawing.Point(600, 48)
        Me.txt_city.Name = "txt_city"
        Me.txt_city.Size = New System.Drawing.Size(144, 20)
        Me.txt_city.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 78)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Address"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(675, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Age"
        '
        'txt_contact
        '
        Me.txt_contact.BackColor = System.Drawing.Color.White
        Me.txt_contact.ForeColor = System.Drawing.Color.Black
        Me.txt_contact.Location = New System.Drawing.Point(453, 45)
        Me.txt_contact.MaxLength = 11
        Me.txt_contact.Name = "txt_contact"
        Me.txt_contact.Size = New System.Drawing.Size(102, 20)
        Me.txt_contact.TabIndex = 7
        '
        'txt_address
        '
        Me.txt_address.BackColor = System.Drawing.Color.White
        Me.txt_address.ForeColor = System.Drawing.Color.Black
        Me.txt_address.Location = New System.Drawing.Point(60, 74)
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(314, 20)
        Me.txt_address.TabIndex = 9
        '
        'txt_age
        '
        Me.txt_age.BackColor = System.Drawing.Color.White
        Me.txt_age.ForeColor = System.Drawing.Color.Black
        Me.txt_age.Location = New System.Drawing.Point(704, 18)
        Me.txt_age.Name = "txt_age"
        Me.txt_age.Size = New System.Drawing.Size(40, 20)
        Me.txt_age.TabIndex = 3
        '
        'txt_regdate
        '
        Me.txt_regdate.BackColor = System.Drawing.Color.White
        Me.txt_regdate.ForeColor = System.Drawing.Color.Black
        Me.txt_regdate.Location = New System.Drawing.Point(452, 19)
        Me.txt_regdate.Mask = "##/##/####"
        Me.txt_regdate.Name = "txt_regdate"
        Me.txt_regdate.ReadOnly = True
        Me.txt_regdate.Size = New System.Drawing.Size(103, 20)
        Me.txt_regdate.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Reg No."
        '
        'txt_dob
        '
        Me.txt_dob.BackColor = System.Drawing.Color.White
        Me.txt_dob.ForeColor = System.Drawing.Color.Black
        Me.txt_dob.Location = New System.Drawing.Point(600, 18)
        Me.txt_dob.Mask = "##/##/####"
        Me.txt_dob.Name = "txt_dob"
        Me.txt_dob.Size = New System.Drawing.Size(73, 20)
        Me.txt_dob.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 13)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "Name"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(564, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "DOB"
        '
        'txt_regno
        '
        Me.txt_regno.BackColor = System.Drawing.Color.White
        Me.txt_regno.ForeColor = System.Drawing.Color.Black
        Me.txt_regno.Location = New System.Drawing.Point(60, 19)
        Me.txt_regno.Name = "txt_regno"
        Me.txt_regno.Size = New System.Drawing.Size(105, 20)
        Me.txt_regno.TabIndex = 0
        '
        'txt_examine_date
        '
        Me.txt_examine_date.BackColor = System.Drawing.Color.White
        Me.txt_examine_date.ForeColor = System.Drawing.Color.Black
        Me.txt_examine_date.Location = New System.Drawing.Point(-7, -2)
        Me.txt_examine_date.Mask = "##/##/####"
        Me.txt_examine_date.Name = "txt_examine_date"
        Me.txt_examine_date.ReadOnly = True
        Me.txt_examine_date.Size = New System.Drawing.Size(109, 20)
        Me.txt_examine_date.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(1, -2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Examine dt."
        Me.Label18.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage5.ForeColor = System.Drawing.Color.Black
        Me.TabPage5.Location = New System.Drawing.Point(4, 54)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "             Address Book             "
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage6.ForeColor = System.Drawing.Color.Black
        Me.TabPage6.Location = New System.Drawing.Point(4, 54)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "               Diary               "
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage7.ForeColor = System.Drawing.Color.Black
        Me.TabPage7.Location = New System.Drawing.Point(4, 54)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "               Email             "
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage14.Controls.Add(Me.GroupBox4)
        Me.TabPage14.ForeColor = System.Drawing.Color.Black
        Me.TabPage14.Location = New System.Drawing.Point(4, 54)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "               Report               "
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.gp_priscription)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox13)
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.GroupBox12)
        Me.GroupBox4.Controls.Add(Me.GroupBox11)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1006, 658)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'gp_priscription
        '
        Me.gp_priscription.Controls.Add(Me.chk_medicine)
        Me.gp_priscription.Controls.Add(Me.Chk_sym)
        Me.gp_priscription.Controls.Add(Me.chk_remark)
        Me.gp_priscription.Controls.Add(Me.chk_investigate)
        Me.gp_priscription.Controls.Add(Me.chk_examine)
        Me.gp_priscription.Controls.Add(Me.chk_diag)
        Me.gp_priscription.Location = New System.Drawing.Point(652, 143)
        Me.gp_priscription.Name = "gp_priscription"
        Me.gp_priscription.Size = New System.Drawing.Size(155, 190)
        Me.gp_priscription.TabIndex = 24
        Me.gp_priscription.TabStop = False
        Me.gp_priscription.Visible = False
        '
        'chk_medicine
        '
        Me.chk_medicine.AutoSize = True
        Me.chk_medicine.Checked = True
        Me.chk_medicine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_medicine.Location = New System.Drawing.Point(31, 149)
        Me.chk_medicine.Name = "chk_medicine"
        Me.chk_medicine.Size = New System.Drawing.Size(69, 17)
        Me.chk_medicine.TabIndex = 27
        Me.chk_medicine.Text = "Medicine"
        Me.chk_medicine.UseVisualStyleBackColor = True
        '
        'Chk_sym
        '
        Me.Chk_sym.AutoSize = True
        Me.Chk_sym.Checked = True
        Me.Chk_sym.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_sym.Location = New System.Drawing.Point(32, 124)
        Me.Chk_sym.Name = "Chk_sym"
        Me.Chk_sym.Size = New System.Drawing.Size(68, 17)
        Me.Chk_sym.TabIndex = 26
        Me.Chk_sym.Text = "Symtoms"
        Me.Chk_sym.UseVisualStyleBackColor = True
        '
        'chk_remark
        '
        Me.chk_remark.AutoSize = True
        Me.chk_remark.Checked = True
        Me.chk_remark.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_remark.Location = New System.Drawing.Point(32, 99)
        Me.chk_remark.Name = "chk_remark"
        Me.chk_remark.Size = New System.Drawing.Size(63, 17)
        Me.chk_remark.TabIndex = 25
        Me.chk_remark.Text = "Remark"
        Me.chk_remark.UseVisualStyleBackColor = True
        '
        'chk_investigate
        '
        Me.chk_investigate.AutoSize = True
        Me.chk_investigate.Checked = True
        Me.chk_investigate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_investigate.Location = New System.Drawing.Point(32, 74)
        Me.chk_investigate.Name = "chk_investigate"
        Me.chk_investigate.Size = New System.Drawing.Size(86, 17)
        Me.chk_investigate.TabIndex = 2
        Me.chk_investigate.Text = "Investigation"
        Me.chk_investigate.UseVisualStyleBackColor = True
        '
        'chk_examine
        '
        Me.chk_examine.AutoSize = True
        Me.chk_examine.Checked = True
        Me.chk_examine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_examine.Location = New System.Drawing.Point(32, 49)
        Me.chk_examine.Name = "chk_examine"
        Me.chk_examine.Size = New System.Drawing.Size(83, 17)
        Me.chk_examine.TabIndex = 1
        Me.chk_examine.Text = "Examination"
        Me.chk_examine.UseVisualStyleBackColor = True
        '
        'chk_diag
        '
        Me.chk_diag.AutoSize = True
        Me.chk_diag.Checked = True
        Me.chk_diag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_diag.Location = New System.Drawing.Point(31, 24)
        Me.chk_diag.Name = "chk_diag"
        Me.chk_diag.Size = New System.Drawing.Size(66, 17)
        Me.chk_diag.TabIndex = 0
        Me.chk_diag.Text = "Dignosis"
        Me.chk_diag.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chk_summary)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.chk_detail)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(652, 145)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(139, 188)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Visible = False
        '
        'chk_summary
        '
        Me.chk_summary.AutoSize = True
        Me.chk_summary.Location = New System.Drawing.Point(14, 51)
        Me.chk_summary.Name = "chk_summary"
        Me.chk_summary.Size = New System.Drawing.Size(68, 17)
        Me.chk_summary.TabIndex = 16
        Me.chk_summary.Text = "Summary"
        Me.chk_summary.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rdb_date)
        Me.GroupBox7.Controls.Add(Me.rdb_test)
        Me.GroupBox7.Location = New System.Drawing.Point(5, 92)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(129, 89)
        Me.GroupBox7.TabIndex = 17
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Order By"
        '
        'rdb_date
        '
        Me.rdb_date.AutoSize = True
        Me.rdb_date.Location = New System.Drawing.Point(12, 50)
        Me.rdb_date.Name = "rdb_date"
        Me.rdb_date.Size = New System.Drawing.Size(109, 17)
        Me.rdb_date.TabIndex = 18
        Me.rdb_date.Text = "Reg No and Date"
        Me.rdb_date.UseVisualStyleBackColor = True
        '
        'rdb_test
        '
        Me.rdb_test.AutoSize = True
        Me.rdb_test.Checked = True
        Me.rdb_test.Location = New System.Drawing.Point(12, 19)
        Me.rdb_test.Name = "rdb_test"
        Me.rdb_test.Size = New System.Drawing.Size(107, 17)
        Me.rdb_test.TabIndex = 17
        Me.rdb_test.TabStop = True
        Me.rdb_test.Text = "Test and Reg No"
        Me.rdb_test.UseVisualStyleBackColor = True
        '
        'chk_detail
        '
        Me.chk_detail.AutoSize = True
        Me.chk_detail.Checked = True
        Me.chk_detail.Location = New System.Drawing.Point(14, 22)
        Me.chk_detail.Name = "chk_detail"
        Me.chk_detail.Size = New System.Drawing.Size(52, 17)
        Me.chk_detail.TabIndex = 15
        Me.chk_detail.TabStop = True
        Me.chk_detail.Text = "Detail"
        Me.chk_detail.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btn_cancel)
        Me.GroupBox13.Controls.Add(Me.btn_view)
        Me.GroupBox13.Controls.Add(Me.btn_print)
        Me.GroupBox13.Controls.Add(Me.btn_prepare)
        Me.GroupBox13.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(203, 334)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(443, 53)
        Me.GroupBox13.TabIndex = 23
        Me.GroupBox13.TabStop = False
        '
        'btn_cancel
        '
        Me.btn_cancel.BackColor = System.Drawing.Color.Sienna
        Me.btn_cancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_cancel.Location = New System.Drawing.Point(295, 19)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(62, 22)
        Me.btn_cancel.TabIndex = 26
        Me.btn_cancel.Text = "CANCEL"
        Me.btn_cancel.UseVisualStyleBackColor = False
        '
        'btn_view
        '
        Me.btn_view.BackColor = System.Drawing.Color.Sienna
        Me.btn_view.Enabled = False
        Me.btn_view.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_view.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_view.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_view.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_view.Location = New System.Drawing.Point(159, 19)
        Me.btn_view.Name = "btn_view"
        Me.btn_view.Size = New System.Drawing.Size(62, 22)
        Me.btn_view.TabIndex = 24
        Me.btn_view.Text = "VIEW"
        Me.btn_view.UseVisualStyleBackColor = False
        '
        'btn_print
        '
        Me.btn_print.BackColor = System.Drawing.Color.Sienna
        Me.btn_print.Enabled = False
        Me.btn_print.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_print.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_print.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_print.Location = New System.Drawing.Point(227, 19)
        Me.btn_print.Name = "btn_print"
        Me.btn_print.Size = New System.Drawing.Size(62, 22)
        Me.btn_print.TabIndex = 25
        Me.btn_print.Text = "PRINT"
        Me.btn_print.UseVisualStyleBackColor = False
        '
        'btn_prepare
        '
        Me.btn_prepare.BackColor = System.Drawing.Color.Sienna
        Me.btn_prepare.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_prepare.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_prepare.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_prepare.ForeColor = System.Drawing.Color.SeaShell
        Me.btn_prepare.Location = New System.Drawing.Point(85, 19)
        Me.btn_prepare.Name = "btn_prepare"
        Me.btn_prepare.Size = New System.Drawing.Size(68, 22)
        Me.btn_prepare.TabIndex = 23
        Me.btn_prepare.Text = "PREPARE"
        Me.btn_prepare.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdb_dwedfg)
        Me.GroupBox3.Controls.Add(Me.rdb_recby)
        Me.GroupBox3.Controls.Add(Me.rdb_FUP)
        Me.GroupBox3.Controls.Add(Me.rdb_company)
        Me.GroupBox3.Controls.Add(Me.rdb_drug)
        Me.GroupBox3.Controls.Add(Me.rdb_fees)
        Me.GroupBox3.Controls.Add(Me.rb_dcenter)
        Me.GroupBox3.Controls.Add(Me.rb_diag)
        Me.GroupBox3.Controls.Add(Me.rb_pres)
        Me.GroupBox3.Controls.Add(Me.rb_appmt)
        Me.GroupBox3.Controls.Add(Me.rb_dpr)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(978, 106)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'rdb_dwedfg
        '
        Me.rdb_dwedfg.AutoSize = True
        Me.rdb_dwedfg.Location = New System.Drawing.Point(41, 83)
        Me.rdb_dwedfg.Name = "rdb_dwedfg"
        Me.rdb_dwedfg.Size = New System.Drawing.Size(221, 17)
        Me.rdb_dwedfg.TabIndex = 11
        Me.rdb_dwedfg.TabStop = True
        Me.rdb_dwedfg.Text = "Date Wise Examination Data For A Group"
        Me.rdb_dwedfg.UseVisualStyleBackColor = True
        '
        'rdb_recby
        '
        Me.rdb_recby.AutoSize = True
        Me.rdb_recby.Location = New System.Drawing.Point(739, 51)
        Me.rdb_recby.Name = "rdb_recby"
        Me.rdb_recby.Size = New System.Drawing.Size(115, 17)
        Me.rdb_recby.TabIndex = 10
        Me.rdb_recby.TabStop = True
        Me.rdb_recby.Text = "Recommended By "
        Me.rdb_recby.UseVisualStyleBackColor = True
        '
        'rdb_FUP
        '
        Me.rdb_FUP.AutoSize = True
        Me.rdb_FUP.Location = New System.Drawing.Point(578, 51)
        Me.rdb_FUP.Name = "rdb_FUP"
        Me.rdb_FUP.Size = New System.Drawing.Size(107, 17)
        Me.rdb_FUP.TabIndex = 9
        Me.rdb_FUP.TabStop = True
        Me.rdb_FUP.Text = "Follow Up Report"
        Me.rdb_FUP.UseVisualStyleBackColor = True
        '
        'rdb_company
        '
        Me.rdb_company.AutoSize = True
        Me.rdb_company.Location = New System.Drawing.Point(379, 51)
        Me.rdb_company.Name = "rdb_company"
        Me.rdb_company.Size = New System.Drawing.Size(187, 17)
        Me.rdb_company.TabIndex = 8
        Me.rdb_company.TabStop = True
        Me.rdb_company.Text = "Company Wise Total Consumption"
        Me.rdb_company.UseVisualStyleBackColor = True
        '
        'rdb_drug
        '
        Me.rdb_drug.AutoSize = True
        Me.rdb_drug.Location = New System.Drawing.Point(197, 51)
        Me.rdb_drug.Name = "rdb_drug"
        Me.rdb_drug.Size = New System.Drawing.Size(166, 17)
        Me.rdb_drug.TabIndex = 7
        Me.rdb_drug.TabStop = True
        Me.rdb_drug.Text = "Drug Wise Total Consumption"
        Me.rdb_drug.UseVisualStyleBackColor = True
        '
        'rdb_fees
        '
        Me.rdb_fees.AutoSize = True
        Me.rdb_fees.Location = New System.Drawing.Point(41, 51)
        Me.rdb_fees.Name = "rdb_fees"
        Me.rdb_fees.Size = New System.Drawing.Size(83, 17)
        Me.rdb_fees.TabIndex = 6
        Me.rdb_fees.TabStop = True
        Me.rdb_fees.Text = "Fees Report"
        Me.rdb_fees.UseVisualStyleBackColor = True
        '
        'rb_dcenter
        '
        Me.rb_dcenter.AutoSize = True
        Me.rb_dcenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_dcenter.Location = New System.Drawing.Point(739, 19)
        Me.rb_dcenter.Name = "rb_dcenter"
        Me.rb_dcenter.Size = New System.Drawing.Size(178, 17)
        Me.rb_dcenter.TabIndex = 5
        Me.rb_dcenter.Text = "Investigation Center wise Report"
        Me.rb_dcenter.UseVisualStyleBackColor = True
        '
        'rb_diag
        '
        Me.rb_diag.AutoSize = True
        Me.rb_diag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_diag.Location = New System.Drawing.Point(578, 19)
        Me.rb_diag.Name = "rb_diag"
        Me.rb_diag.Size = New System.Drawing.Size(134, 17)
        Me.rb_diag.TabIndex = 4
        Me.rb_diag.Text = "Periodical Investigation"
        Me.rb_diag.UseVisualStyleBackColor = True
        '
        'rb_pres
        '
        Me.rb_pres.AutoSize = True
        Me.rb_pres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_pres.Location = New System.Drawing.Point(379, 19)
        Me.rb_pres.Name = "rb_pres"
        Me.rb_pres.Size = New System.Drawing.Size(88, 17)
        Me.rb_pres.TabIndex = 3
        Me.rb_pres.Text = "Patient Detail"
        Me.rb_pres.UseVisualStyleBackColor = True
        '
        'rb_appmt
        '
        Me.rb_appmt.AutoSize = True
        Me.rb_appmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_appmt.Location = New System.Drawing.Point(197, 20)
        Me.rb_appmt.Name = "rb_appmt"
        Me.rb_appmt.Size = New System.Drawing.Size(114, 17)
        Me.rb_appmt.TabIndex = 2
        Me.rb_appmt.Text = "Appointment Detail"
        Me.rb_appmt.UseVisualStyleBackColor = True
        '
        'rb_dpr
        '
        Me.rb_dpr.AutoSize = True
        Me.rb_dpr.Checked = True
        Me.rb_dpr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_dpr.Location = New System.Drawing.Point(41, 19)
        Me.rb_dpr.Name = "rb_dpr"
        Me.rb_dpr.Size = New System.Drawing.Size(130, 17)
        Me.rb_dpr.TabIndex = 1
        Me.rb_dpr.TabStop = True
        Me.rb_dpr.Text = "Daily Patient Summary"
        Me.rb_dpr.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Chk_symptoms)
        Me.GroupBox12.Controls.Add(Me.Chk_pres)
        Me.GroupBox12.Controls.Add(Me.chk_test)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(655, 144)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(119, 189)
        Me.GroupBox12.TabIndex = 12
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Visible = False
        '
        'Chk_symptoms
        '
        Me.Chk_symptoms.AutoSize = True
        Me.Chk_symptoms.Location = New System.Drawing.Point(12, 61)
        Me.Chk_symptoms.Name = "Chk_symptoms"
        Me.Chk_symptoms.Size = New System.Drawing.Size(74, 17)
        Me.Chk_symptoms.TabIndex = 14
        Me.Chk_symptoms.Text = "Symptoms"
        Me.Chk_symptoms.UseVisualStyleBackColor = True
        '
        'Chk_pres
        '
        Me.Chk_pres.AutoSize = True
        Me.Chk_pres.Location = New System.Drawing.Point(12, 40)
        Me.Chk_pres.Name = "Chk_pres"
        Me.Chk_pres.Size = New System.Drawing.Size(81, 17)
        Me.Chk_pres.TabIndex = 13
        Me.Chk_pres.Text = "Prescription"
        Me.Chk_pres.UseVisualStyleBackColor = True
        '
        'chk_test
        '
        Me.chk_test.AutoSize = True
        Me.chk_test.Location = New System.Drawing.Point(12, 17)
        Me.chk_test.Name = "chk_test"
        Me.chk_test.Size = New System.Drawing.Size(47, 17)
        Me.chk_test.TabIndex = 12
        Me.chk_test.Text = "Test"
        Me.chk_test.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.GroupBox16)
        Me.GroupBox11.Controls.Add(Me.cmb_para)
        Me.GroupBox11.Controls.Add(Me.cmb_gc)
        Me.GroupBox11.Controls.Add(Me.lbl_gc)
        Me.GroupBox11.Controls.Add(Me.Labelpatient)
        Me.GroupBox11.Controls.Add(Me.cmb_doctor4)
        Me.GroupBox11.Controls.Add(Me.GroupBox14)
        Me.GroupBox11.Controls.Add(Me.GroupBox15)
        Me.GroupBox11.Controls.Add(Me.cmb_rp_shift)
        Me.GroupBox11.Controls.Add(Me.lbl_ptshift)
        Me.GroupBox11.Controls.Add(Me.cmb_rp_type)
        Me.GroupBox11.Controls.Add(Me.lbl_pttype)
        Me.GroupBox11.Controls.Add(Me.txt_pat_name)
        Me.GroupBox11.Controls.Add(Me.txt_ptno)
        Me.GroupBox11.Controls.Add(Me.lbl_intro)
        Me.GroupBox11.Controls.Add(Me.txt_rpto)
        Me.GroupBox11.Controls.Add(Me.txt_rptfrom)
        Me.GroupBox11.Controls.Add(Me.Label42)
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(203, 144)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(440, 189)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.cmb_rp_diag)
        Me.GroupBox16.Controls.Add(Me.lbl_diag)
        Me.GroupBox16.Controls.Add(Me.cmb_rp_dc)
        Me.GroupBox16.Controls.Add(Me.lbl_dc)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 67)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(424, 64)
        Me.GroupBox16.TabIndex = 24
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Visible = False
        '
        'cmb_rp_diag
        '
        Me.cmb_rp_diag.BackColor = System.Drawing.Color.White
        Me.cmb_rp_diag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_rp_diag.ForeColor = System.Drawing.Color.Black
        Me.cmb_rp_diag.FormattingEnabled = True
        Me.cmb_rp_diag.Items.AddRange(New Object() {"", "New", "Old-New", "Old-Review", "Report"})
        Me.cmb_rp_diag.Location = New System.Drawing.Point(127, 11)
        Me.cmb_rp_diag.Name = "cmb_rp_diag"
        Me.cmb_rp_diag.Size = New System.Drawing.Size(289, 21)
        Me.cmb_rp_diag.TabIndex = 39
        '
        'lbl_diag
        '
        Me.lbl_diag.AutoSize = True
        Me.lbl_diag.Location = New System.Drawing.Point(10, 14)
        Me.lbl_diag.Name = "lbl_diag"
        Me.lbl_diag.Size = New System.Drawing.Size(67, 13)
        Me.lbl_diag.TabIndex = 36
        Me.lbl_diag.Text = "Investigation"
        '
        'cmb_rp_dc
        '
        Me.cmb_rp_dc.BackColor = System.Drawing.Color.White
        Me.cmb_rp_dc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_rp_dc.ForeColor = System.Drawing.Color.Black
        Me.cmb_rp_dc.FormattingEnabled = True
        Me.cmb_rp_dc.Items.AddRange(New Object() {"", "New", "Old-New", "Old-Review", "Report"})
        Me.cmb_rp_dc.Location = New System.Drawing.Point(127, 37)
        Me.cmb_rp_dc.Name = "cmb_rp_dc"
        Me.cmb_rp_dc.Size = New System.Drawing.Size(289, 21)
        Me.cmb_rp_dc.TabIndex = 38
        '
        'lbl_dc
        '
        Me.lbl_dc.AutoSize = True
        Me.lbl_dc.Location = New System.Drawing.Point(10, 40)
        Me.lbl_dc.Name = "lbl_dc"
        Me.lbl_dc.Size = New System.Drawing.Size(101, 13)
        Me.lbl_dc.TabIndex = 37
        Me.lbl_dc.Text = "Investigation Center"
        '
        'cmb_para
        '
        Me.cmb_para.BackColor = System.Drawing.Color.White
        Me.cmb_para.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_para.FormattingEnabled = True
        Me.cmb_para.Location = New System.Drawing.Point(282, 102)
        Me.cmb_para.Name = "cmb_para"
        Me.cmb_para.Size = New System.Drawing.Size(141, 21)
        Me.cmb_para.TabIndex = 25
        '
        'cmb_gc
        '
        Me.cmb_gc.BackColor = System.Drawing.Color.White
        Me.cmb_gc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_gc.FormattingEnabled = True
        Me.cmb_gc.Location = New System.Drawing.Point(136, 101)
        Me.cmb_gc.Name = "cmb_gc"
        Me.cmb_gc.Size = New System.Drawing.Size(140, 21)
        Me.cmb_gc.TabIndex = 34
        '
        'lbl_gc
        '
        Me.lbl_gc.AutoSize = True
        Me.lbl_gc.Location = New System.Drawing.Point(17, 106)
        Me.lbl_gc.Name = "lbl_gc"
        Me.lbl_gc.Size = New System.Drawing.Size(90, 13)
        Me.lbl_gc.TabIndex = 33
        Me.lbl_gc.Text = "General Checkup"
        '
        'Labelpatient
        '
        Me.Labelpatient.AutoSize = True
        Me.Labelpatient.Location = New System.Drawing.Point(18, 105)
        Me.Labelpatient.Name = "Labelpatient"
        Me.Labelpatient.Size = New System.Drawing.Size(71, 13)
        Me.Labelpatient.TabIndex = 32
        Me.Labelpatient.Text = "Patient Name"
        Me.Labelpatient.Visible = False
        '
        'cmb_doctor4
        '
        Me.cmb_doctor4.BackColor = System.Drawing.Color.White
        Me.cmb_doctor4.ForeColor = System.Drawing.Color.Black
        Me.cmb_doctor4.FormattingEnabled = True
        Me.cmb_doctor4.Location = New System.Drawing.Point(136, 46)
        Me.cmb_doctor4.Name = "cmb_doctor4"
        Me.cmb_doctor4.Size = New System.Drawing.Size(288, 21)
        Me.cmb_doctor4.TabIndex = 31
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Rdb_BandW)
        Me.GroupBox14.Controls.Add(Me.Rdb_Colored)
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(218, 133)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(214, 49)
        Me.GroupBox14.TabIndex = 21
        Me.GroupBox14.TabStop = False
        '
        'Rdb_BandW
        '
        Me.Rdb_BandW.AutoSize = True
        Me.Rdb_BandW.Checked = True
        Me.Rdb_BandW.Location = New System.Drawing.Point(80, 19)
        Me.Rdb_BandW.Name = "Rdb_BandW"
        Me.Rdb_BandW.Size = New System.Drawing.Size(108, 17)
        Me.Rdb_BandW.TabIndex = 22
        Me.Rdb_BandW.TabStop = True
        Me.Rdb_BandW.Text = "Black And  White"
        Me.Rdb_BandW.UseVisualStyleBackColor = True
        '
        'Rdb_Colored
        '
        Me.Rdb_Colored.AutoSize = True
        Me.Rdb_Colored.Location = New System.Drawing.Point(12, 19)
        Me.Rdb_Colored.Name = "Rdb_Colored"
        Me.Rdb_Colored.Size = New System.Drawing.Size(61, 17)
        Me.Rdb_Colored.TabIndex = 21
        Me.Rdb_Colored.Text = "Colored"
        Me.Rdb_Colored.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Rdb_Landscape)
        Me.GroupBox15.Controls.Add(Me.Rdb_Portrait)
        Me.GroupBox15.Location = New System.Drawing.Point(7, 133)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(205, 49)
        Me.GroupBox15.TabIndex = 19
        Me.GroupBox15.TabStop = False
        '
        'Rdb_Landscape
        '
        Me.Rdb_Landscape.AutoSize = True
        Me.Rdb_Landscape.Checked = True
        Me.Rdb_Landscape.Location = New System.Drawing.Point(107, 19)
        Me.Rdb_Landscape.Name = "Rdb_Landscape"
        Me.Rdb_Landscape.Size = New System.Drawing.Size(78, 17)
        Me.Rdb_Landscape.TabIndex = 20
        Me.Rdb_Landscape.TabStop = True
        Me.Rdb_Landscape.Text = "Landscape"
        Me.Rdb_Landscape.UseVisualStyleBackColor = True
        '
        'Rdb_Portrait
        '
        Me.Rdb_Portrait.AutoSize = True
        Me.Rdb_Portrait.Location = New System.Drawing.Point(20, 19)
        Me.Rdb_Portrait.Name = "Rdb_Portrait"
        Me.Rdb_Portrait.Size = New System.Drawing.Size(58, 17)
        Me.Rdb_Portrait.TabIndex = 19
        Me.Rdb_Portrait.Text = "Portrait"
        Me.Rdb_Portrait.UseVisualStyleBackColor = True
        '
        'cmb_rp_shift
        '
        Me.cmb_rp_shift.ForeColor = System.Drawing.Color.Black
        Me.cmb_rp_shift.FormattingEnabled = True
        Me.cmb_rp_shift.Items.AddRange(New Object() {"", "Morning", "AfterNoon", "Evening", "Night"})
        Me.cmb_rp_shift.Location = New System.Drawing.Point(136, 73)
        Me.cmb_rp_shift.Name = "cmb_rp_shift"
        Me.cmb_rp_shift.Size = New System.Drawing.Size(103, 21)
        Me.cmb_rp_shift.TabIndex = 10
        '
        'lbl_ptshift
        '
        Me.lbl_ptshift.AutoSize = True
        Me.lbl_ptshift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ptshift.Location = New System.Drawing.Point(17, 77)
        Me.lbl_ptshift.Name = "lbl_ptshift"
        Me.lbl_ptshift.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ptshift.TabIndex = 30
        Me.lbl_ptshift.Text = "Shift"
        '
        'cmb_rp_type
        '
        Me.cmb_rp_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_rp_type.ForeColor = System.Drawing.Color.Black
        Me.cmb_rp_type.FormattingEnabled = True
        Me.cmb_rp_type.Items.AddRange(New Object() {"", "New", "Old-New", "Old-Review", "Report"})
        Me.cmb_rp_type.Location = New System.Drawing.Point(330, 72)
        Me.cmb_rp_type.Name = "cmb_rp_type"
        Me.cmb_rp_type.Size = New System.Drawing.Size(94, 21)
        Me.cmb_rp_type.TabIndex = 9
        '
        'lbl_pttype
        '
        Me.lbl_pttype.AutoSize = True
        Me.lbl_pttype.Location = New System.Drawing.Point(258, 76)
        Me.lbl_pttype.Name = "lbl_pttype"
        Me.lbl_pttype.Size = New System.Drawing.Size(67, 13)
        Me.lbl_pttype.TabIndex = 22
        Me.lbl_pttype.Text = "Patient Type"
        '
        'txt_pat_name
        '
        Me.txt_pat_name.BackColor = System.Drawing.Color.White
        Me.txt_pat_name.ForeColor = System.Drawing.Color.Black
        Me.txt_pat_name.Location = New System.Drawing.Point(243, 102)
        Me.txt_pat_name.Name = "txt_pat_name"
        Me.txt_pat_name.Size = New System.Drawing.Size(181, 20)
        Me.txt_pat_name.TabIndex = 8
        Me.txt_pat_name.Visible = False
        '
        'txt_ptno
        '
        Me.txt_ptno.BackColor = System.Drawing.Color.White
        Me.txt_ptno.ForeColor = System.Drawing.Color.Black
        Me.txt_ptno.Location = New System.Drawing.Point(135, 103)
        Me.txt_ptno.Name = "txt_ptno"
        Me.txt_ptno.Size = New System.Drawing.Size(104, 20)
        Me.txt_ptno.TabIndex = 7
        Me.txt_ptno.Visible = False
        '
        'lbl_intro
        '
        Me.lbl_intro.AutoSize = True
        Me.lbl_intro.Location = New System.Drawing.Point(17, 51)
        Me.lbl_intro.Name = "lbl_intro"
        Me.lbl_intro.Size = New System.Drawing.Size(49, 13)
        Me.lbl_intro.TabIndex = 26
        Me.lbl_intro.Text = "Dr.Name"
        '
        'txt_rpto
        '
        Me.txt_rpto.BackColor = System.Drawing.Color.White
        Me.txt_rpto.ForeColor = System.Drawing.Color.Black
        Me.txt_rpto.Location = New System.Drawing.Point(347, 22)
        Me.txt_rpto.Mask = "##/##/####"
        Me.txt_rpto.Name = "txt_rpto"
        Me.txt_rpto.Size = New System.Drawing.Size(77, 20)
        Me.txt_rpto.TabIndex = 6
        '
        'txt_rptfrom
        '
        Me.txt_rptfrom.BackColor = System.Drawing.Color.White
        Me.txt_rptfrom.ForeColor = System.Drawing.Color.Black
        Me.txt_rptfrom.Location = New System.Drawing.Point(136, 20)
        Me.txt_rptfrom.Mask = "##/##/####"
        Me.txt_rptfrom.Name = "txt_rptfrom"
        Me.txt_rptfrom.Size = New System.Drawing.Size(69, 20)
        Me.txt_rptfrom.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(261, 26)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(46, 13)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "To Date"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(17, 26)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 13)
        Me.Label41.TabIndex = 22
        Me.Label41.Text = "From Date"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage9.ForeColor = System.Drawing.Color.Black
        Me.TabPage9.Location = New System.Drawing.Point(4, 54)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "        Medicine Type        "
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage15.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
