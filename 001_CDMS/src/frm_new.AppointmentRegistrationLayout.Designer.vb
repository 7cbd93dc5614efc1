Partial Class frm_new
    Inherits System.Windows.Forms.Form

    'Parents, places, sizes, texts and grid columns of the controls that InitializeComponent
    'creates for the Appointment tab (from gp_newappmt on) and the Registration tab (TabPage3).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.btn_exit_appmt.Name = "btn_exit_appmt"
        Me.btn_exit_appmt.Size = New System.Drawing.Size(75, 23)
        Me.btn_exit_appmt.TabIndex = 12
        Me.btn_exit_appmt.Text = "&EXIT"
        Me.btn_exit_appmt.UseVisualStyleBackColor = False
        '
        'txt_fromtime
        '
        Me.txt_fromtime.Location = New System.Drawing.Point(104, 103)
        Me.txt_fromtime.Mask = "##:##"
        Me.txt_fromtime.Name = "txt_fromtime"
        Me.txt_fromtime.Size = New System.Drawing.Size(100, 20)
        Me.txt_fromtime.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(104, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "From"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(256, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "To"
        '
        'txt_totime
        '
        Me.txt_totime.Location = New System.Drawing.Point(256, 103)
        Me.txt_totime.Mask = "##:##"
        Me.txt_totime.Name = "txt_totime"
        Me.txt_totime.Size = New System.Drawing.Size(100, 20)
        Me.txt_totime.TabIndex = 4
        '
        'txt_interval
        '
        Me.txt_interval.Location = New System.Drawing.Point(306, 52)
        Me.txt_interval.MaxLength = 3
        Me.txt_interval.Name = "txt_interval"
        Me.txt_interval.Size = New System.Drawing.Size(50, 20)
        Me.txt_interval.TabIndex = 2
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(141, 209)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 11
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(212, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Interval (min)"
        '
        'txt_date
        '
        Me.txt_date.Location = New System.Drawing.Point(104, 52)
        Me.txt_date.Mask = "##/##/####"
        Me.txt_date.Name = "txt_date"
        Me.txt_date.Size = New System.Drawing.Size(100, 20)
        Me.txt_date.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(37, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Date"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(16, 21)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(42, 13)
        Me.Label48.TabIndex = 22
        Me.Label48.Text = "Doctor"
        '
        'cmb_doctor1
        '
        Me.cmb_doctor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_doctor1.FormattingEnabled = True
        Me.cmb_doctor1.Location = New System.Drawing.Point(60, 17)
        Me.cmb_doctor1.Name = "cmb_doctor1"
        Me.cmb_doctor1.Size = New System.Drawing.Size(220, 21)
        Me.cmb_doctor1.TabIndex = 0
        '
        'gp_block
        '
        Me.gp_block.Controls.Add(Me.Label28)
        Me.gp_block.Controls.Add(Me.cmb_doctor3)
        Me.gp_block.Controls.Add(Me.txt_to_blockday)
        Me.gp_block.Controls.Add(Me.txt_from_blokday)
        Me.gp_block.Controls.Add(Me.Label36)
        Me.gp_block.Controls.Add(Me.Label35)
        Me.gp_block.Controls.Add(Me.btn_exitblk)
        Me.gp_block.Controls.Add(Me.btn_blkday)
        Me.gp_block.Controls.Add(Me.dgv_days)
        Me.gp_block.Location = New System.Drawing.Point(300, 90)
        Me.gp_block.Name = "gp_block"
        Me.gp_block.Size = New System.Drawing.Size(400, 400)
        Me.gp_block.TabIndex = 26
        Me.gp_block.TabStop = False
        Me.gp_block.Text = "Block Days"
        Me.gp_block.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Doctor"
        '
        'cmb_doctor3
        '
        Me.cmb_doctor3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_doctor3.FormattingEnabled = True
        Me.cmb_doctor3.Location = New System.Drawing.Point(70, 21)
        Me.cmb_doctor3.Name = "cmb_doctor3"
        Me.cmb_doctor3.Size = New System.Drawing.Size(250, 21)
        Me.cmb_doctor3.TabIndex = 0
        '
        'txt_to_blockday
        '
        Me.txt_to_blockday.Location = New System.Drawing.Point(210, 51)
        Me.txt_to_blockday.Mask = "##/##/####"
        Me.txt_to_blockday.Name = "txt_to_blockday"
        Me.txt_to_blockday.Size = New System.Drawing.Size(90, 20)
        Me.txt_to_blockday.TabIndex = 2
        '
        'txt_from_blokday
        '
        Me.txt_from_blokday.Location = New System.Drawing.Point(70, 51)
        Me.txt_from_blokday.Mask = "##/##/####"
        Me.txt_from_blokday.Name = "txt_from_blokday"
        Me.txt_from_blokday.Size = New System.Drawing.Size(90, 20)
        Me.txt_from_blokday.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(182, 55)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(18, 13)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "To"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 55)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(30, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "From"
        '
        'btn_exitblk
        '
        Me.btn_exitblk.Location = New System.Drawing.Point(205, 362)
        Me.btn_exitblk.Name = "btn_exitblk"
        Me.btn_exitblk.Size = New System.Drawing.Size(75, 25)
        Me.btn_exitblk.TabIndex = 5
        Me.btn_exitblk.Text = "EXIT"
        Me.btn_exitblk.UseVisualStyleBackColor = True
        '
        'btn_blkday
        '
        Me.btn_blkday.Location = New System.Drawing.Point(120, 362)
        Me.btn_blkday.Name = "btn_blkday"
        Me.btn_blkday.Size = New System.Drawing.Size(75, 25)
        Me.btn_blkday.TabIndex = 4
        Me.btn_blkday.Text = "SAVE"
        Me.btn_blkday.UseVisualStyleBackColor = True
        '
        'dgv_days
        '
        Me.dgv_days.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_days.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column12, Me.Column13, Me.unblock})
        Me.dgv_days.Location = New System.Drawing.Point(12, 80)
        Me.dgv_days.Name = "dgv_days"
        Me.dgv_days.RowHeadersWidth = 25
        Me.dgv_days.Size = New System.Drawing.Size(376, 274)
        Me.dgv_days.TabIndex = 3
        '
        'Column12
        '
        Me.Column12.HeaderText = "Srno"
        Me.Column12.Name = "Column12"
        Me.Column12.Visible = False
        '
        'Column13
        '
        Me.Column13.HeaderText = "Date"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 120
        '
        'unblock
        '
        Me.unblock.HeaderText = "Unblock"
        Me.unblock.Name = "unblock"
        Me.unblock.Width = 60
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Appointment Dates"
        '
        'gp_buttons
        '
        Me.gp_buttons.Controls.Add(Me.Button3)
        Me.gp_buttons.Controls.Add(Me.btn_cancellation)
        Me.gp_buttons.Controls.Add(Me.btn_block)
        Me.gp_buttons.Controls.Add(Me.btn_exit)
        Me.gp_buttons.Controls.Add(Me.btn_save)
        Me.gp_buttons.Controls.Add(Me.btn_cancel1)
        Me.gp_buttons.Controls.Add(Me.btn_add)
        Me.gp_buttons.Location = New System.Drawing.Point(296, 566)
        Me.gp_buttons.Name = "gp_buttons"
        Me.gp_buttons.Size = New System.Drawing.Size(690, 48)
        Me.gp_buttons.TabIndex = 3
        Me.gp_buttons.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(488, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 25)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "REOPEN"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btn_cancellation
        '
        Me.btn_cancellation.Location = New System.Drawing.Point(392, 15)
        Me.btn_cancellation.Name = "btn_cancellation"
        Me.btn_cancellation.Size = New System.Drawing.Size(90, 25)
        Me.btn_cancellation.TabIndex = 4
        Me.btn_cancellation.Text = "CANCELLATION"
        Me.btn_cancellation.UseVisualStyleBackColor = True
        '
        'btn_block
        '
        Me.btn_block.Location = New System.Drawing.Point(296, 15)
        Me.btn_block.Name = "btn_block"
        Me.btn_block.Size = New System.Drawing.Size(90, 25)
        Me.btn_block.TabIndex = 3
        Me.btn_block.Text = "BLOCK DAYS"
        Me.btn_block.UseVisualStyleBackColor = True
        '
        'btn_exit
        '
        Me.btn_exit.Location = New System.Drawing.Point(584, 15)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(90, 25)
        Me.btn_exit.TabIndex = 6
        Me.btn_exit.Text = "EXIT"
        Me.btn_exit.UseVisualStyleBackColor = True
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(104, 15)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(90, 25)
        Me.btn_save.TabIndex = 1
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'btn_cancel1
        '
        Me.btn_cancel1.Location = New System.Drawing.Point(200, 15)
        Me.btn_cancel1.Name = "btn_cancel1"
        Me.btn_cancel1.Size = New System.Drawing.Size(90, 25)
        Me.btn_cancel1.TabIndex = 2
        Me.btn_cancel1.Text = "CANCEL"
        Me.btn_cancel1.UseVisualStyleBackColor = True
        '
        'btn_add
        '
        Me.btn_add.Location = New System.Drawing.Point(8, 15)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(90, 25)
        Me.btn_add.TabIndex = 0
        Me.btn_add.Text = "ADD"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'dgv_date
        '
        Me.dgv_date.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_date.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7})
        Me.dgv_date.Location = New System.Drawing.Point(16, 66)
        Me.dgv_date.Name = "dgv_date"
        Me.dgv_date.RowHeadersWidth = 25
        Me.dgv_date.Size = New System.Drawing.Size(140, 494)
        Me.dgv_date.TabIndex = 1
        '
        'Column7
        '
        Me.Column7.HeaderText = "Date"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 85
        '
        'btn_next
        '
        Me.btn_next.Location = New System.Drawing.Point(88, 566)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(68, 25)
        Me.btn_next.TabIndex = 5
        Me.btn_next.Text = "NEXT"
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'btn_prev
        '
        Me.btn_prev.Location = New System.Drawing.Point(16, 566)
        Me.btn_prev.Name = "btn_prev"
        Me.btn_prev.Size = New System.Drawing.Size(68, 25)
        Me.btn_prev.TabIndex = 4
        Me.btn_prev.Text = "PREV"
        Me.btn_prev.UseVisualStyleBackColor = True
        '
        'dgv_appmt
        '
        Me.dgv_appmt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_appmt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column8, Me.Column9, Me.Column21, Me.Column22, Me.Column23, Me.Column30, Me.col_status, Me.Column51})
        Me.dgv_appmt.Location = New System.Drawing.Point(164, 50)
        Me.dgv_appmt.Name = "dgv_appmt"
        Me.dgv_appmt.RowHeadersWidth = 25
        Me.dgv_appmt.Size = New System.Drawing.Size(822, 510)
        Me.dgv_appmt.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "Time"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Name"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 160
        '
        'Column3
        '
        Me.Column3.HeaderText = "Contact No."
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 90
        '
        'Column4
        '
        Me.Column4.HeaderText = "Email id"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 150
        '
        'Column5
        '
        Me.Column5.HeaderText = "Date"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 75
        '
        'Column6
        '
        Me.Column6.HeaderText = "Id"
        Me.Column6.Name = "Column6"
        Me.Column6.Visible = False
        '
        'Column8
        '
        Me.Column8.HeaderText = "Type"
        Me.Column8.Items.AddRange(New Object() {"", "New", "Old-Review", "Old-New", "Report"})
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 85
        '
        'Column9
        '
        Me.Column9.HeaderText = "Srno"
        Me.Column9.Name = "Column9"
        Me.Column9.Visible = False
        '
        'Column21
        '
        Me.Column21.HeaderText = "Join"
        Me.Column21.Name = "Column21"
        Me.Column21.Visible = False
        Me.Column21.Width = 30
        '
        'Column22
        '
        Me.Column22.HeaderText = "Reg No."
        Me.Column22.Name = "Column22"
        Me.Column22.Width = 60
        '
        'Column23
        '
        Me.Column23.HeaderText = "Routine Checkup"
        Me.Column23.Name = "Column23"
        Me.Column23.Visible = False
        Me.Column23.Width = 50
        '
        'Column30
        '
        Me.Column30.HeaderText = "Shift"
        Me.Column30.Name = "Column30"
        Me.Column30.Width = 40
        '
        'col_status
        '
        Me.col_status.HeaderText = "status"
        Me.col_status.Name = "col_status"
        Me.col_status.Visible = False
        '
        'Column51
        '
        Me.Column51.HeaderText = "Gender"
        Me.Column51.Items.AddRange(New Object() {"", "Male", "Female"})
        Me.Column51.Name = "Column51"
        Me.Column51.Width = 70
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage3.Controls.Add(Me.gp_register)
        Me.TabPage3.ForeColor = System.Drawing.Color.Black
        Me.TabPage3.Location = New System.Drawing.Point(4, 54)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "             Registration             "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'gp_register
        '
        Me.gp_register.Controls.Add(Me.gp_diagnose)
        Me.gp_register.Controls.Add(Me.gp_test)
        Me.gp_register.Controls.Add(Me.gp_symptom)
        Me.gp_register.Controls.Add(Me.gp_attachement)
        Me.gp_register.Controls.Add(Me.gp_record)
        Me.gp_register.Controls.Add(Me.gp_checkup)
        Me.gp_register.Controls.Add(Me.gp_repeat)
        Me.gp_register.Controls.Add(Me.btn_diagnose)
        Me.gp_register.Controls.Add(Me.txt_recommended)
        Me.gp_register.Controls.Add(Me.Btn_symtoms)
        Me.gp_register.Controls.Add(Me.Label46)
        Me.gp_register.Controls.Add(Me.txt_followup)
        Me.gp_register.Controls.Add(Me.Label45)
        Me.gp_register.Controls.Add(Me.txt_reason)
        Me.gp_register.Controls.Add(Me.gp_package)
        Me.gp_register.Controls.Add(Me.prof_img)
        Me.gp_register.Controls.Add(Me.gp_family)
        Me.gp_register.Controls.Add(Me.gp_past)
        Me.gp_register.Controls.Add(Me.GroupBox19)
        Me.gp_register.Controls.Add(Me.gp_multiple)
        Me.gp_register.Controls.Add(Me.gp_examine_date)
        Me.gp_register.Controls.Add(Me.rb_gc)
        Me.gp_register.Controls.Add(Me.rb_testadvice)
        Me.gp_register.Controls.Add(Me.GroupBox1)
        Me.gp_register.Controls.Add(Me.GroupBox2)
        Me.gp_register.Controls.Add(Me.gp_contactinfo)
        Me.gp_register.Location = New System.Drawing.Point(3, 0)
        Me.gp_register.Name = "gp_register"
        Me.gp_register.Size = New System.Drawing.Size(996, 630)
        Me.gp_register.TabIndex = 0
        Me.gp_register.TabStop = False
        '
        'gp_diagnose
        '
        Me.gp_diagnose.Controls.Add(Me.btn_ok_diag)
        Me.gp_diagnose.Controls.Add(Me.dgv_diagnose)
        Me.gp_diagnose.Location = New System.Drawing.Point(390, 20)
        Me.gp_diagnose.Name = "gp_diagnose"
        Me.gp_diagnose.Size = New System.Drawing.Size(360, 360)
        Me.gp_diagnose.TabIndex = 30
        Me.gp_diagnose.TabStop = False
        Me.gp_diagnose.Text = "Diagnosis"
        Me.gp_diagnose.Visible = False
        '
        'btn_ok_diag
        '
        Me.btn_ok_diag.Location = New System.Drawing.Point(142, 327)
        Me.btn_ok_diag.Name = "btn_ok_diag"
        Me.btn_ok_diag.Size = New System.Drawing.Size(75, 25)
        Me.btn_ok_diag.TabIndex = 1
        Me.btn_ok_diag.Text = "OK"
        Me.btn_ok_diag.UseVisualStyleBackColor = True
        '
        'dgv_diagnose
        '
        Me.dgv_diagnose.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_diagnose.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column42, Me.Column43, Me.Column45})
        Me.dgv_diagnose.Location = New System.Drawing.Point(6, 18)
        Me.dgv_diagnose.Name = "dgv_diagnose"
        Me.dgv_diagnose.RowHeadersWidth = 25
        Me.dgv_diagnose.Size = New System.Drawing.Size(348, 302)
        Me.dgv_diagnose.TabIndex = 0
        '
        'Column42
        '
        Me.Column42.HeaderText = ""
        Me.Column42.Name = "Column42"
        Me.Column42.Width = 30
        '
        'Column43
        '
        Me.Column43.HeaderText = "Diagnosis"
        Me.Column43.Name = "Column43"
        Me.Column43.Width = 260
        '
        'Column45
        '
        Me.Column45.HeaderText = "Srno"
        Me.Column45.Name = "Column45"
        Me.Column45.Visible = False
        '
        'gp_test
        '
        Me.gp_test.Controls.Add(Me.dgv_new_test)
        Me.gp_test.Controls.Add(Me.btn_test_close)
        Me.gp_test.Controls.Add(Me.btn_oktest)
        Me.gp_test.Location = New System.Drawing.Point(150, 30)
        Me.gp_test.Name = "gp_test"
        Me.gp_test.Size = New System.Drawing.Size(520, 390)
        Me.gp_test.TabIndex = 31
        Me.gp_test.TabStop = False
        Me.gp_test.Text = "Test Advice"
        Me.gp_test.Visible = False
        '
        'dgv_new_test
        '
        Me.dgv_new_test.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_new_test.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_chktest, Me.col_test, Me.col_testsrno, Me.col_testid, Me.col_regdc, Me.Column47})
        Me.dgv_new_test.Location = New System.Drawing.Point(6, 18)
        Me.dgv_new_test.Name = "dgv_new_test"
        Me.dgv_new_test.RowHeadersWidth = 25
        Me.dgv_new_test.Size = New System.Drawing.Size(508, 330)
        Me.dgv_new_test.TabIndex = 0
        '
        'col_chktest
        '
        Me.col_chktest.HeaderText = ""
        Me.col_chktest.Name = "col_chktest"
        Me.col_chktest.Width = 30
        '
        'col_test
        '
        Me.col_test.HeaderText = "Test"
        Me.col_test.Name = "col_test"
        Me.col_test.Width = 200
        '
        'col_testsrno
        '
        Me.col_testsrno.HeaderText = "srno"
        Me.col_testsrno.Name = "col_testsrno"
        Me.col_testsrno.Visible = False
        '
        'col_testid
        '
        Me.col_testid.HeaderText = "id"
        Me.col_testid.Name = "col_testid"
        Me.col_testid.Visible = False
        '
        'col_regdc
        '
        Me.col_regdc.HeaderText = "Diag. Centre"
        Me.col_regdc.Name = "col_regdc"
        Me.col_regdc.Width = 120
        '
        'Column47
        '
        Me.Column47.HeaderText = "Value"
        Me.Column47.Name = "Column47"
        Me.Column47.Width = 110
        '
        'btn_test_close
        '
        Me.btn_test_close.Location = New System.Drawing.Point(263, 356)
        Me.btn_test_close.Name = "btn_test_close"
        Me.btn_test_close.Size = New System.Drawing.Size(75, 25)
        Me.btn_test_close.TabIndex = 2
        Me.btn_test_close.Text = "CLOSE"
        Me.btn_test_close.UseVisualStyleBackColor = True
        '
        'btn_oktest
        '
        Me.btn_oktest.Location = New System.Drawing.Point(182, 356)
        Me.btn_oktest.Name = "btn_oktest"
        Me.btn_oktest.Size = New System.Drawing.Size(75, 25)
        Me.btn_oktest.TabIndex = 1
        Me.btn_oktest.Text = "OK"
        Me.btn_oktest.UseVisualStyleBackColor = True
        '
        'gp_symptom
        '
        Me.gp_symptom.Controls.Add(Me.btn_ok_sym)
        Me.gp_symptom.Controls.Add(Me.dgv_symptoms)
        Me.gp_symptom.Location = New System.Drawing.Point(20, 20)
        Me.gp_symptom.Name = "gp_symptom"
        Me.gp_symptom.Size = New System.Drawing.Size(360, 360)
        Me.gp_symptom.TabIndex = 32
        Me.gp_symptom.TabStop = False
        Me.gp_symptom.Text = "Symptoms"
        Me.gp_symptom.Visible = False
        '
        'btn_ok_sym
        '
        Me.btn_ok_sym.Location = New System.Drawing.Point(142, 327)
        Me.btn_ok_sym.Name = "btn_ok_sym"
        Me.btn_ok_sym.Size = New System.Drawing.Size(75, 25)
        Me.btn_ok_sym.TabIndex = 1
        Me.btn_ok_sym.Text = "OK"
        Me.btn_ok_sym.UseVisualStyleBackColor = True
        '
        'dgv_symptoms
        '
        Me.dgv_symptoms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_symptoms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column40, Me.Column41, Me.Column44})
        Me.dgv_symptoms.Location = New System.Drawing.Point(6, 18)
        Me.dgv_symptoms.Name = "dgv_symptoms"
        Me.dgv_symptoms.RowHeadersWidth = 25
        Me.dgv_symptoms.Size = New System.Drawing.Size(348, 302)
        Me.dgv_symptoms.TabIndex = 0
        '
        'Column40
        '
        Me.Column40.HeaderText = ""
        Me.Column40.Name = "Column40"
        Me.Column40.Width = 30
        '
        'Column41
        '
        Me.Column41.HeaderText = "Symptom"
        Me.Column41.Name = "Column41"
        Me.Column41.Width = 260
        '
        'Column44
        '
        Me.Column44.HeaderText = "Srno"
        Me.Column44.Name = "Column44"
        Me.Column44.Visible = False
        '
        'gp_attachement
        '
        Me.gp_attachement.Controls.Add(Me.Button6)
        Me.gp_attachement.Controls.Add(Me.btn_okattach)
        Me.gp_attachement.Controls.Add(Me.dgv_attachment)
        Me.gp_attachement.Controls.Add(Me.btn_browse)
        Me.gp_attachement.Location = New System.Drawing.Point(150, 60)
        Me.gp_attachement.Name = "gp_attachement"
        Me.gp_attachement.Size = New System.Drawing.Size(520, 300)
        Me.gp_attachement.TabIndex = 33
        Me.gp_attachement.TabStop = False
        Me.gp_attachement.Text = "Attachment"
        Me.gp_attachement.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(344, 266)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 25)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "CLOSE"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'btn_okattach
        '
        Me.btn_okattach.Location = New System.Drawing.Point(263, 266)
        Me.btn_okattach.Name = "btn_okattach"
        Me.btn_okattach.Size = New System.Drawing.Size(75, 25)
        Me.btn_okattach.TabIndex = 2
        Me.btn_okattach.Text = "OK"
        Me.btn_okattach.UseVisualStyleBackColor = True
        '
        'dgv_attachment
        '
        Me.dgv_attachment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_attachment.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_attachment, Me.col_path, Me.col_remove})
        Me.dgv_attachment.Location = New System.Drawing.Point(6, 18)
        Me.dgv_attachment.Name = "dgv_attachment"
        Me.dgv_attachment.RowHeadersWidth = 25
        Me.dgv_attachment.Size = New System.Drawing.Size(508, 240)
        Me.dgv_attachment.TabIndex = 0
        '
        'col_attachment
        '
        Me.col_attachment.HeaderText = "Title"
        Me.col_attachment.Name = "col_attachment"
        Me.col_attachment.Width = 150
        '
        'col_path
        '
        Me.col_path.HeaderText = "Path"
        Me.col_path.Name = "col_path"
        Me.col_path.Width = 260
        '
        'col_remove
        '
        Me.col_remove.HeaderText = "Remove"
        Me.col_remove.Name = "col_remove"
        Me.col_remove.Width = 55
        '
        'btn_browse
        '
        Me.btn_browse.Location = New System.Drawing.Point(182, 266)
        Me.btn_browse.Name = "btn_browse"
        Me.btn_browse.Size = New System.Drawing.Size(75, 25)
        Me.btn_browse.TabIndex = 1
        Me.btn_browse.Text = "BROWSE"
        Me.btn_browse.UseVisualStyleBackColor = True
        '
        'gp_record
        '
        Me.gp_record.Controls.Add(Me.btn_rec)
        Me.gp_record.Controls.Add(Me.dgv_record)
        Me.gp_record.Location = New System.Drawing.Point(200, 80)
        Me.gp_record.Name = "gp_record"
        Me.gp_record.Size = New System.Drawing.Size(420, 270)
        Me.gp_record.TabIndex = 34
        Me.gp_record.TabStop = False
        Me.gp_record.Text = "Recordings"
        Me.gp_record.Visible = False
        '
        'btn_rec
        '
        Me.btn_rec.Location = New System.Drawing.Point(172, 237)
        Me.btn_rec.Name = "btn_rec"
        Me.btn_rec.Size = New System.Drawing.Size(75, 25)
        Me.btn_rec.TabIndex = 1
        Me.btn_rec.Text = "OK"
        Me.btn_rec.UseVisualStyleBackColor = True
        '
        'dgv_record
        '
        Me.dgv_record.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_record.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column28, Me.Column33})
        Me.dgv_record.Location = New System.Drawing.Point(6, 18)
        Me.dgv_record.Name = "dgv_record"
        Me.dgv_record.RowHeadersWidth = 25
        Me.dgv_record.Size = New System.Drawing.Size(408, 212)
        Me.dgv_record.TabIndex = 0
        '
        'Column28
        '
        Me.Column28.HeaderText = "Recording"
        Me.Column28.Name = "Column28"
        Me.Column28.Width = 300
        '
        'Column33
        '
        Me.Column33.HeaderText = "Delete"
        Me.Column33.Name = "Column33"
        Me.Column33.Width = 55
        '
        'gp_checkup
        '
        Me.gp_checkup.Controls.Add(Me.dgv_new_checkup)
        Me.gp_checkup.Controls.Add(Me.Btn_back_chk)
        Me.gp_checkup.Controls.Add(Me.dgv_other)
        Me.gp_checkup.Controls.Add(Me.btn_chk_close)
        Me.gp_checkup.Controls.Add(Me.btn_okchkup)
        Me.gp_checkup.Location = New System.Drawing.Point(200, 20)
        Me.gp_checkup.Name = "gp_checkup"
        Me.gp_checkup.Size = New System.Drawing.Size(380, 410)
        Me.gp_checkup.TabIndex = 35
        Me.gp_checkup.TabStop = False
        Me.gp_checkup.Text = "General Checkup"
        Me.gp_checkup.Visible = False
        '
        'dgv_new_checkup
        '
        Me.dgv_new_checkup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_new_checkup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52})
        Me.dgv_new_checkup.Location = New System.Drawing.Point(6, 44)
        Me.dgv_new_checkup.Name = "dgv_new_checkup"
        Me.dgv_new_checkup.RowHeadersWidth = 25
        Me.dgv_new_checkup.Size = New System.Drawing.Size(368, 322)
        Me.dgv_new_checkup.TabIndex = 0
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.HeaderText = "Gen.Checkup"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Width = 300
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.Visible = False
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.HeaderText = "Srno"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.Visible = False
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Visible = False
        '
        'Btn_back_chk
        '
        Me.Btn_back_chk.Location = New System.Drawing.Point(200, 14)
        Me.Btn_back_chk.Name = "Btn_back_chk"
        Me.Btn_back_chk.Size = New System.Drawing.Size(75, 25)
        Me.Btn_back_chk.TabIndex = 2
        Me.Btn_back_chk.Text = "BACK"
        Me.Btn_back_chk.UseVisualStyleBackColor = True
        Me.Btn_back_chk.Visible = False
        '
        'dgv_other
        '
        Me.dgv_other.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_other.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column27, Me.Column37, Me.Column35, Me.Column36, Me.Column38, Me.Column39})
        Me.dgv_other.Location = New System.Drawing.Point(6, 44)
        Me.dgv_other.Name = "dgv_other"
        Me.dgv_other.RowHeadersWidth = 25
        Me.dgv_other.Size = New System.Drawing.Size(368, 322)
        Me.dgv_other.TabIndex = 1
        Me.dgv_other.Visible = False
        '
        'Column27
        '
        Me.Column27.HeaderText = "Examine"
        Me.Column27.Name = "Column27"
        Me.Column27.Width = 200
        '
        'Column37
        '
        Me.Column37.HeaderText = "Value"
        Me.Column37.Name = "Column37"
        Me.Column37.Width = 120
        '
        'Column35
        '
        Me.Column35.HeaderText = "Srno"
        Me.Column35.Name = "Column35"
        Me.Column35.Visible = False
        '
        'Column36
        '
        Me.Column36.HeaderText = "Id"
        Me.Column36.Name = "Column36"
        Me.Column36.Visible = False
        '
        'Column38
        '
        Me.Column38.HeaderText = "srno"
        Me.Column38.Name = "Column38"
        Me.Column38.Visible = False
        '
        'Column39
        '
        Me.Column39.HeaderText = "status"
        Me.Column39.Name = "Column39"
        Me.Column39.Visible = False
        '
        'btn_chk_close
        '
        Me.btn_chk_close.Location = New System.Drawing.Point(193, 375)
        Me.btn_chk_close.Name = "btn_chk_close"
        Me.btn_chk_close.Size = New System.Drawing.Size(75, 25)
        Me.btn_chk_close.TabIndex = 4
        Me.btn_chk_close.Text = "CLOSE"
        Me.btn_chk_close.UseVisualStyleBackColor = True
        '
        'btn_okchkup
        '
        Me.btn_okchkup.Location = New System.Drawing.Point(112, 375)
        Me.btn_okchkup.Name = "btn_okchkup"
        Me.btn_okchkup.Size = New System.Drawing.Size(75, 25)
        Me.btn_okchkup.TabIndex = 3
        Me.btn_okchkup.Text = "OK"
        Me.btn_okchkup.UseVisualStyleBackColor = True
        '
        'gp_repeat
        '
        Me.gp_repeat.Controls.Add(Me.btn_close)
        Me.gp_repeat.Controls.Add(Me.btn_ok_rpt)
        Me.gp_repeat.Controls.Add(Me.btn_lst)
        Me.gp_repeat.Controls.Add(Me.btn_next_one)
        Me.gp_repeat.Controls.Add(Me.btn_prev_one)
        Me.gp_repeat.Controls.Add(Me.btn_fst)
        Me.gp_repeat.Controls.Add(Me.GroupBox10)
        Me.gp_repeat.Controls.Add(Me.dgv_repeat)
        Me.gp_repeat.Controls.Add(Me.rb_same_pt)
        Me.gp_repeat.Controls.Add(Me.rb_prev_user)
        Me.gp_repeat.Location = New System.Drawing.Point(11, 180)
        Me.gp_repeat.Name = "gp_repeat"
        Me.gp_repeat.Size = New System.Drawing.Size(751, 410)
        Me.gp_repeat.TabIndex = 36
        Me.gp_repeat.TabStop = False
        Me.gp_repeat.Text = "Repeat Prescription"
        Me.gp_repeat.Visible = False
        '
        'btn_close
        '
        Me.btn_close.Location = New System.Drawing.Point(380, 377)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 25)
        Me.btn_close.TabIndex = 10
        Me.btn_close.Text = "CLOSE"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'btn_ok_rpt
        '
        Me.btn_ok_rpt.Location = New System.Drawing.Point(296, 377)
        Me.btn_ok_rpt.Name = "btn_ok_rpt"
        Me.btn_ok_rpt.Size = New System.Drawing.Size(75, 25)
        Me.btn_ok_rpt.TabIndex = 9
        Me.btn_ok_rpt.Text = "OK"
        Me.btn_ok_rpt.UseVisualStyleBackColor = True
        '
        'btn_lst
        '
        Me.btn_lst.Location = New System.Drawing.Point(656, 16)
        Me.btn_lst.Name = "btn_lst"
        Me.btn_lst.Size = New System.Drawing.Size(40, 23)
        Me.btn_lst.TabIndex = 5
        Me.btn_lst.Text = ">>"
        Me.btn_lst.UseVisualStyleBackColor = True
        '
        'btn_next_one
        '
        Me.btn_next_one.Location = New System.Drawing.Point(612, 16)
        Me.btn_next_one.Name = "btn_next_one"
        Me.btn_next_one.Size = New System.Drawing.Size(40, 23)
        Me.btn_next_one.TabIndex = 4
        Me.btn_next_one.Text = ">"
        Me.btn_next_one.UseVisualStyleBackColor = True
        '
        'btn_prev_one
        '
        Me.btn_prev_one.Location = New System.Drawing.Point(568, 16)
        Me.btn_prev_one.Name = "btn_prev_one"
        Me.btn_prev_one.Size = New System.Drawing.Size(40, 23)
        Me.btn_prev_one.TabIndex = 3
        Me.btn_prev_one.Text = "<"
        Me.btn_prev_one.UseVisualStyleBackColor = True
        '
        'btn_fst
        '
        Me.btn_fst.Location = New System.Drawing.Point(524, 16)
        Me.btn_fst.Name = "btn_fst"
        Me.btn_fst.Size = New System.Drawing.Size(40, 23)
        Me.btn_fst.TabIndex = 2
        Me.btn_fst.Text = "<<"
        Me.btn_fst.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txt_rep_regname)
        Me.GroupBox10.Controls.Add(Me.txt_rep_date)
        Me.GroupBox10.Controls.Add(Me.Label40)
        Me.GroupBox10.Controls.Add(Me.txt_rep_regno)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 44)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(739, 46)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        '
        'txt_rep_regname
        '
        Me.txt_rep_regname.Location = New System.Drawing.Point(140, 16)
        Me.txt_rep_regname.Name = "txt_rep_regname"
        Me.txt_rep_regname.Size = New System.Drawing.Size(300, 20)
        Me.txt_rep_regname.TabIndex = 1
        '
        'txt_rep_date
        '
        Me.txt_rep_date.Location = New System.Drawing.Point(448, 16)
        Me.txt_rep_date.Mask = "##/##/####"
        Me.txt_rep_date.Name = "txt_rep_date"
        Me.txt_rep_date.Size = New System.Drawing.Size(80, 20)
        Me.txt_rep_date.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 19)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Reg No."
        '
        'txt_rep_regno
        '
        Me.txt_rep_regno.Location = New System.Drawing.Point(58, 16)
        Me.txt_rep_regno.Name = "txt_rep_regno"
        Me.txt_rep_regno.Size = New System.Drawing.Size(76, 20)
        Me.txt_rep_regno.TabIndex = 0
        '
        'dgv_repeat
        '
        Me.dgv_repeat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_repeat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.[Type], Me.Column26, Me.dose_qty, Me.remarkcol, Me.Dose, Me.precaution, Me.Column29, Me.Column32, Me.Column34})
        Me.dgv_repeat.Location = New System.Drawing.Point(6, 94)
        Me.dgv_repeat.Name = "dgv_repeat"
        Me.dgv_repeat.RowHeadersWidth = 25
        Me.dgv_repeat.Size = New System.Drawing.Size(739, 276)
        Me.dgv_repeat.TabIndex = 7
        '
        'Type
        '
        Me.[Type].HeaderText = "Type"
        Me.[Type].Name = "Type"
        Me.[Type].Width = 80
        '
        'Column26
        '
        Me.Column26.HeaderText = "Medicine"
        Me.Column26.Name = "Column26"
        Me.Column26.Width = 170
        '
        'dose_qty
        '
        Me.dose_qty.HeaderText = "Dose Qty"
        Me.dose_qty.Name = "dose_qty"
        Me.dose_qty.Width = 70
        '
        'remarkcol
        '
        Me.remarkcol.HeaderText = "Remark"
        Me.remarkcol.Name = "remarkcol"
        Me.remarkcol.Width = 100
        '
        'Dose
        '
        Me.Dose.HeaderText = "Dose"
        Me.Dose.Name = "Dose"
        Me.Dose.Width = 90
        '
        'precaution
        '
        Me.precaution.HeaderText = "Precaution"
        Me.precaution.Name = "precaution"
        Me.precaution.Width = 100
        '
        'Column29
        '
        Me.Column29.HeaderText = "srno"
        Me.Column29.Name = "Column29"
        Me.Column29.Visible = False
        '
        'Column32
        '
        Me.Column32.HeaderText = "status"
        Me.Column32.Name = "Column32"
        Me.Column32.Visible = False
        '
        'Column34
        '
        Me.Column34.HeaderText = "Copy"
        Me.Column34.Name = "Column34"
        Me.Column34.Width = 45
        '
        'rb_same_pt
        '
        Me.rb_same_pt.AutoSize = True
        Me.rb_same_pt.Location = New System.Drawing.Point(10, 19)
        Me.rb_same_pt.Name = "rb_same_pt"
        Me.rb_same_pt.Size = New System.Drawing.Size(95, 17)
        Me.rb_same_pt.TabIndex = 0
        Me.rb_same_pt.TabStop = True
        Me.rb_same_pt.Text = "Same Patient"
        Me.rb_same_pt.UseVisualStyleBackColor = True
        '
        'rb_prev_user
        '
        Me.rb_prev_user.AutoSize = True
        Me.rb_prev_user.Location = New System.Drawing.Point(130, 19)
        Me.rb_prev_user.Name = "rb_prev_user"
        Me.rb_prev_user.Size = New System.Drawing.Size(119, 17)
        Me.rb_prev_user.TabIndex = 1
        Me.rb_prev_user.TabStop = True
        Me.rb_prev_user.Text = "Previous Patient"
        Me.rb_prev_user.UseVisualStyleBackColor = True

    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'btn_diagnose
        '
        Me.btn_diagnose.Location = New System.Drawing.Point(886, 44)
        Me.btn_diagnose.Name = "btn_diagnose"
        Me.btn_diagnose.Size = New System.Drawing.Size(104, 25)
        Me.btn_diagnose.TabIndex = 2
        Me.btn_diagnose.Text = "DIAGNOSIS"
        Me.btn_diagnose.UseVisualStyleBackColor = True
        '
        'txt_recommended
        '
        Me.txt_recommended.Location = New System.Drawing.Point(770, 514)
        Me.txt_recommended.Name = "txt_recommended"
        Me.txt_recommended.Size = New System.Drawing.Size(220, 20)
        Me.txt_recommended.TabIndex = 13
        '
        'Btn_symtoms
        '
        Me.Btn_symtoms.Location = New System.Drawing.Point(886, 14)
        Me.Btn_symtoms.Name = "Btn_symtoms"
        Me.Btn_symtoms.Size = New System.Drawing.Size(104, 25)
        Me.Btn_symtoms.TabIndex = 1
        Me.Btn_symtoms.Text = "SYMPTOMS"
        Me.Btn_symtoms.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(770, 450)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(60, 13)
        Me.Label46.TabIndex = 20
        Me.Label46.Text = "Follow Up"
        '
        'txt_followup
        '
        Me.txt_followup.Location = New System.Drawing.Point(840, 446)
        Me.txt_followup.Mask = "##/##/####"
        Me.txt_followup.Name = "txt_followup"
        Me.txt_followup.Size = New System.Drawing.Size(80, 20)
        Me.txt_followup.TabIndex = 11
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(770, 498)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 13)
        Me.Label45.TabIndex = 21
        Me.Label45.Text = "Recommended By"
        '
        'txt_reason
        '
        Me.txt_reason.Location = New System.Drawing.Point(770, 470)
        Me.txt_reason.Name = "txt_reason"
        Me.txt_reason.Size = New System.Drawing.Size(220, 20)
        Me.txt_reason.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txt_reason, "Follow-up reason")
        '
        'gp_package
        '
        Me.gp_package.Controls.Add(Me.txt_pending)
        Me.gp_package.Controls.Add(Me.Label37)
        Me.gp_package.Controls.Add(Me.txt_bal)
        Me.gp_package.Controls.Add(Me.Label34)
        Me.gp_package.Controls.Add(Me.txt_recpt)
        Me.gp_package.Controls.Add(Me.txt_cost)
        Me.gp_package.Controls.Add(Me.Label30)
        Me.gp_package.Controls.Add(Me.Label29)
        Me.gp_package.Location = New System.Drawing.Point(770, 324)
        Me.gp_package.Name = "gp_package"
        Me.gp_package.Size = New System.Drawing.Size(220, 118)
        Me.gp_package.TabIndex = 10
        Me.gp_package.TabStop = False
        Me.gp_package.Text = "Package"
        '
        'txt_pending
        '
        Me.txt_pending.Location = New System.Drawing.Point(110, 65)
        Me.txt_pending.Name = "txt_pending"
        Me.txt_pending.Size = New System.Drawing.Size(100, 20)
        Me.txt_pending.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 68)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(48, 13)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "Pending"
        '
        'txt_bal
        '
        Me.txt_bal.Location = New System.Drawing.Point(110, 89)
        Me.txt_bal.Name = "txt_bal"
        Me.txt_bal.Size = New System.Drawing.Size(100, 20)
        Me.txt_bal.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 92)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Balance"
        '
        'txt_recpt
        '
        Me.txt_recpt.Location = New System.Drawing.Point(110, 41)
        Me.txt_recpt.Name = "txt_recpt"
        Me.txt_recpt.Size = New System.Drawing.Size(100, 20)
        Me.txt_recpt.TabIndex = 1
        '
        'txt_cost
        '
        Me.txt_cost.Location = New System.Drawing.Point(110, 17)
        Me.txt_cost.Name = "txt_cost"
        Me.txt_cost.Size = New System.Drawing.Size(100, 20)
        Me.txt_cost.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 44)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Receipt Amt."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Package Amt."
        '
        'prof_img
        '
        Me.prof_img.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.prof_img.Location = New System.Drawing.Point(770, 12)
        Me.prof_img.Name = "prof_img"
        Me.prof_img.Size = New System.Drawing.Size(110, 120)
        Me.prof_img.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.prof_img.TabIndex = 22
        Me.prof_img.TabStop = False
        Me.ToolTip1.SetToolTip(Me.prof_img, "Double-click to take the profile photo")
        '
        'gp_family
        '
        Me.gp_family.Controls.Add(Me.Button5)
        Me.gp_family.Controls.Add(Me.btn_okfamily)
        Me.gp_family.Controls.Add(Me.txt_familyhistory)
        Me.gp_family.Location = New System.Drawing.Point(390, 300)
        Me.gp_family.Name = "gp_family"
        Me.gp_family.Size = New System.Drawing.Size(360, 180)
        Me.gp_family.TabIndex = 37
        Me.gp_family.TabStop = False
        Me.gp_family.Text = "Family History"
        Me.gp_family.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(183, 148)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 25)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "CLOSE"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn_okfamily
        '
        Me.btn_okfamily.Location = New System.Drawing.Point(102, 148)
        Me.btn_okfamily.Name = "btn_okfamily"
        Me.btn_okfamily.Size = New System.Drawing.Size(75, 25)
        Me.btn_okfamily.TabIndex = 1
        Me.btn_okfamily.Text = "OK"
        Me.btn_okfamily.UseVisualStyleBackColor = True
        '
        'txt_familyhistory
        '
        Me.txt_familyhistory.Location = New System.Drawing.Point(6, 18)
        Me.txt_familyhistory.Multiline = True
        Me.txt_familyhistory.Name = "txt_familyhistory"
        Me.txt_familyhistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_familyhistory.Size = New System.Drawing.Size(348, 124)
        Me.txt_familyhistory.TabIndex = 0
        '
        'gp_past
        '
        Me.gp_past.Controls.Add(Me.Button4)
        Me.gp_past.Controls.Add(Me.btn_okpast)
        Me.gp_past.Controls.Add(Me.txt_pasthistory)
        Me.gp_past.Location = New System.Drawing.Point(12, 350)
        Me.gp_past.Name = "gp_past"
        Me.gp_past.Size = New System.Drawing.Size(360, 180)
        Me.gp_past.TabIndex = 38
        Me.gp_past.TabStop = False
        Me.gp_past.Text = "Past History"
        Me.gp_past.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(183, 148)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 25)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "CLOSE"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btn_okpast
        '
        Me.btn_okpast.Location = New System.Drawing.Point(102, 148)
        Me.btn_okpast.Name = "btn_okpast"
        Me.btn_okpast.Size = New System.Drawing.Size(75, 25)
        Me.btn_okpast.TabIndex = 1
        Me.btn_okpast.Text = "OK"
        Me.btn_okpast.UseVisualStyleBackColor = True
        '
        'txt_pasthistory
        '
        Me.txt_pasthistory.Location = New System.Drawing.Point(6, 18)
        Me.txt_pasthistory.Multiline = True
        Me.txt_pasthistory.Name = "txt_pasthistory"
        Me.txt_pasthistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_pasthistory.Size = New System.Drawing.Size(348, 124)
        Me.txt_pasthistory.TabIndex = 0
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chk_fees)
        Me.GroupBox19.Controls.Add(Me.txt_fees)
        Me.GroupBox19.Location = New System.Drawing.Point(770, 274)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(220, 46)
        Me.GroupBox19.TabIndex = 9
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Fees"
        '
        'chk_fees
        '
        Me.chk_fees.AutoSize = True
        Me.chk_fees.Location = New System.Drawing.Point(8, 19)
        Me.chk_fees.Name = "chk_fees"
        Me.chk_fees.Size = New System.Drawing.Size(41, 17)
        Me.chk_fees.TabIndex = 0
        Me.chk_fees.Text = "Due"
        Me.chk_fees.UseVisualStyleBackColor = True
        '
        'txt_fees
        '
        Me.txt_fees.Location = New System.Drawing.Point(110, 17)
        Me.txt_fees.Name = "txt_fees"
        Me.txt_fees.Size = New System.Drawing.Size(100, 20)
        Me.txt_fees.TabIndex = 1
        '
        'gp_multiple
        '
        Me.gp_multiple.Controls.Add(Me.rb_attach)
        Me.gp_multiple.Controls.Add(Me.rb_past)
        Me.gp_multiple.Controls.Add(Me.rb_family)
        Me.gp_multiple.Location = New System.Drawing.Point(770, 208)
        Me.gp_multiple.Name = "gp_multiple"
        Me.gp_multiple.Size = New System.Drawing.Size(220, 62)
        Me.gp_multiple.TabIndex = 8
        Me.gp_multiple.TabStop = False
        '
        'rb_attach
        '
        Me.rb_attach.AutoSize = True
        Me.rb_attach.Location = New System.Drawing.Point(8, 38)
        Me.rb_attach.Name = "rb_attach"
        Me.rb_attach.Size = New System.Drawing.Size(83, 17)
        Me.rb_attach.TabIndex = 2
        Me.rb_attach.TabStop = True
        Me.rb_attach.Text = "Attachment"
        Me.rb_attach.UseVisualStyleBackColor = True
        '
        'rb_past
        '
        Me.rb_past.AutoSize = True
        Me.rb_past.Location = New System.Drawing.Point(8, 14)
        Me.rb_past.Name = "rb_past"
        Me.rb_past.Size = New System.Drawing.Size(95, 17)
        Me.rb_past.TabIndex = 0
        Me.rb_past.TabStop = True
        Me.rb_past.Text = "Past History"
        Me.rb_past.UseVisualStyleBackColor = True
        '
        'rb_family
        '
        Me.rb_family.AutoSize = True
        Me.rb_family.Location = New System.Drawing.Point(110, 14)
        Me.rb_family.Name = "rb_family"
        Me.rb_family.Size = New System.Drawing.Size(107, 17)
        Me.rb_family.TabIndex = 1
        Me.rb_family.TabStop = True
        Me.rb_family.Text = "Family History"
        Me.rb_family.UseVisualStyleBackColor = True
        '
        'gp_examine_date
        '
        Me.gp_examine_date.Controls.Add(Me.Lbl_shift)
        Me.gp_examine_date.Controls.Add(Me.cmb_exam_date)
        Me.gp_examine_date.Location = New System.Drawing.Point(770, 136)
        Me.gp_examine_date.Name = "gp_examine_date"
        Me.gp_examine_date.Size = New System.Drawing.Size(220, 46)
        Me.gp_examine_date.TabIndex = 5
        Me.gp_examine_date.TabStop = False
        Me.gp_examine_date.Text = "Examine Date"
        '
        'Lbl_shift
        '
        Me.Lbl_shift.Location = New System.Drawing.Point(172, 21)
        Me.Lbl_shift.Name = "Lbl_shift"
        Me.Lbl_shift.Size = New System.Drawing.Size(40, 16)
        Me.Lbl_shift.TabIndex = 1
        '
        'cmb_exam_date
        '
        Me.cmb_exam_date.FormattingEnabled = True
        Me.cmb_exam_date.Location = New System.Drawing.Point(6, 17)
        Me.cmb_exam_date.Name = "cmb_exam_date"
        Me.cmb_exam_date.Size = New System.Drawing.Size(160, 21)
        Me.cmb_exam_date.TabIndex = 0
        '
        'rb_gc
        '
        Me.rb_gc.AutoSize = True
        Me.rb_gc.Location = New System.Drawing.Point(772, 188)
        Me.rb_gc.Name = "rb_gc"
        Me.rb_gc.Size = New System.Drawing.Size(95, 17)
        Me.rb_gc.TabIndex = 6
        Me.rb_gc.TabStop = True
        Me.rb_gc.Text = "Gen. Checkup"
        Me.rb_gc.UseVisualStyleBackColor = True
        '
        'rb_testadvice
        '
        Me.rb_testadvice.AutoSize = True
        Me.rb_testadvice.Location = New System.Drawing.Point(880, 188)
        Me.rb_testadvice.Name = "rb_testadvice"
        Me.rb_testadvice.Size = New System.Drawing.Size(89, 17)
        Me.rb_testadvice.TabIndex = 7
        Me.rb_testadvice.TabStop = True
        Me.rb_testadvice.Text = "Test Advice"
        Me.rb_testadvice.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gp_prescptn)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(751, 318)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'gp_prescptn
        '
        Me.gp_prescptn.Controls.Add(Me.LinkLabel3)
        Me.gp_prescptn.Controls.Add(Me.dgv_medicine)
        Me.gp_prescptn.Location = New System.Drawing.Point(6, 8)
        Me.gp_prescptn.Name = "gp_prescptn"
        Me.gp_prescptn.Size = New System.Drawing.Size(739, 240)
        Me.gp_prescptn.TabIndex = 0
        Me.gp_prescptn.TabStop = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(8, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(78, 13)
        Me.LinkLabel3.TabIndex = 1
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Prescription"
        '
        'dgv_medicine
        '
        Me.dgv_medicine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_medicine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn22, Me.DataGridViewComboBoxColumn3, Me.col_remark, Me.DataGridViewComboBoxColumn2, Me.DataGridViewComboBoxColumn4, Me.DataGridViewTextBoxColumn23, Me.status, Me.Days, Me.col_repeat})
        Me.dgv_medicine.Location = New System.Drawing.Point(6, 16)
        Me.dgv_medicine.Name = "dgv_medicine"
        Me.dgv_medicine.RowHeadersWidth = 25
        Me.dgv_medicine.Size = New System.Drawing.Size(727, 218)
        Me.dgv_medicine.TabIndex = 0
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Type"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Medicine"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Width = 170
        '
        'DataGridViewComboBoxColumn3
        '
        Me.DataGridViewComboBoxColumn3.HeaderText = "Dose Qty"
        Me.DataGridViewComboBoxColumn3.Name = "DataGridViewComboBoxColumn3"
        Me.DataGridViewComboBoxColumn3.Width = 70
        '
        'col_remark
        '
        Me.col_remark.HeaderText = "Remark"
        Me.col_remark.Name = "col_remark"
        Me.col_remark.Width = 100
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.HeaderText = "Dose"
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Width = 90
        '
        'DataGridViewComboBoxColumn4
        '
        Me.DataGridViewComboBoxColumn4.HeaderText = "Precaution"
        Me.DataGridViewComboBoxColumn4.Name = "DataGridViewComboBoxColumn4"
        Me.DataGridViewComboBoxColumn4.Width = 100
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'status
        '
        Me.status.HeaderText = "status"
        Me.status.Name = "status"
        Me.status.Visible = False
        '
        'Days
        '
        Me.Days.HeaderText = "Days"
        Me.Days.MaxInputLength = 3
        Me.Days.Name = "Days"
        Me.Days.Width = 40
        '
        'col_repeat
        '
        Me.col_repeat.HeaderText = "Remove"
        Me.col_repeat.Name = "col_repeat"
        Me.col_repeat.Width = 50
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txt_remark)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 250)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(739, 62)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Remark"
        '
        'txt_remark
        '
        Me.txt_remark.Location = New System.Drawing.Point(6, 16)
        Me.txt_remark.Multiline = True
        Me.txt_remark.Name = "txt_remark"
        Me.txt_remark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_remark.Size = New System.Drawing.Size(727, 40)
        Me.txt_remark.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.btn_pt_next)
        Me.GroupBox2.Controls.Add(Me.btn_pris_prnt)
        Me.GroupBox2.Controls.Add(Me.btn_play)
        Me.GroupBox2.Controls.Add(Me.btn_exit_reg)
        Me.GroupBox2.Controls.Add(Me.btn_stop)
        Me.GroupBox2.Controls.Add(Me.btn_record)
        Me.GroupBox2.Controls.Add(Me.btn_Last)
        Me.GroupBox2.Controls.Add(Me.btn_next1)
        Me.GroupBox2.Controls.Add(Me.btn_previous)
        Me.GroupBox2.Controls.Add(Me.btn_first)
        Me.GroupBox2.Controls.Add(Me.btn_search)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btn_cancel_reg)
        Me.GroupBox2.Controls.Add(Me.btn_save_reg)
        Me.GroupBox2.Controls.Add(Me.btn_add_reg)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 558)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(979, 68)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(128, 39)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 25)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "LAST PRESCRIPTION"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btn_pt_next
        '
        Me.btn_pt_next.Location = New System.Drawing.Point(728, 39)
        Me.btn_pt_next.Name = "btn_pt_next"
        Me.btn_pt_next.Size = New System.Drawing.Size(115, 25)
        Me.btn_pt_next.TabIndex = 14
        Me.btn_pt_next.Text = "NEXT PATIENT"
        Me.btn_pt_next.UseVisualStyleBackColor = True
        '
        'btn_pris_prnt
        '
        Me.btn_pris_prnt.Location = New System.Drawing.Point(248, 39)
        Me.btn_pris_prnt.Name = "btn_pris_prnt"
        Me.btn_pris_prnt.Size = New System.Drawing.Size(115, 25)
        Me.btn_pris_prnt.TabIndex = 10
        Me.btn_pris_prnt.Text = "PRINT"
        Me.btn_pris_prnt.UseVisualStyleBackColor = True
        '
        'btn_play
        '
        Me.btn_play.Location = New System.Drawing.Point(608, 39)
        Me.btn_play.Name = "btn_play"
        Me.btn_play.Size = New System.Drawing.Size(115, 25)
        Me.btn_play.TabIndex = 13
        Me.btn_play.Text = "PLAY"
        Me.btn_play.UseVisualStyleBackColor = True
        '
        'btn_exit_reg
        '
        Me.btn_exit_reg.Location = New System.Drawing.Point(848, 39)
        Me.btn_exit_reg.Name = "btn_exit_reg"
        Me.btn_exit_reg.Size = New System.Drawing.Size(115, 25)
        Me.btn_exit_reg.TabIndex = 15
        Me.btn_exit_reg.Text = "EXIT"
        Me.btn_exit_reg.UseVisualStyleBackColor = True
        '
        'btn_stop
        '
        Me.btn_stop.Location = New System.Drawing.Point(488, 39)
        Me.btn_stop.Name = "btn_stop"
        Me.btn_stop.Size = New System.Drawing.Size(115, 25)
        Me.btn_stop.TabIndex = 12
        Me.btn_stop.Text = "STOP"
        Me.btn_stop.UseVisualStyleBackColor = True
        '
        'btn_record
        '
        Me.btn_record.Location = New System.Drawing.Point(368, 39)
        Me.btn_record.Name = "btn_record"
        Me.btn_record.Size = New System.Drawing.Size(115, 25)
        Me.btn_record.TabIndex = 11
        Me.btn_record.Text = "RECORD"
        Me.btn_record.UseVisualStyleBackColor = True
        '
        'btn_Last
        '
        Me.btn_Last.Location = New System.Drawing.Point(848, 12)
        Me.btn_Last.Name = "btn_Last"
        Me.btn_Last.Size = New System.Drawing.Size(115, 25)
        Me.btn_Last.TabIndex = 7
        Me.btn_Last.Text = "LAST"
        Me.btn_Last.UseVisualStyleBackColor = True
        '
        'btn_next1
        '
        Me.btn_next1.Location = New System.Drawing.Point(728, 12)
        Me.btn_next1.Name = "btn_next1"
        Me.btn_next1.Size = New System.Drawing.Size(115, 25)
        Me.btn_next1.TabIndex = 6
        Me.btn_next1.Text = "NEXT"
        Me.btn_next1.UseVisualStyleBackColor = True
        '
        'btn_previous
        '
        Me.btn_previous.Location = New System.Drawing.Point(608, 12)
        Me.btn_previous.Name = "btn_previous"
        Me.btn_previous.Size = New System.Drawing.Size(115, 25)
        Me.btn_previous.TabIndex = 5
        Me.btn_previous.Text = "PREVIOUS"
        Me.btn_previous.UseVisualStyleBackColor = True
        '
        'btn_first
        '
        Me.btn_first.Location = New System.Drawing.Point(488, 12)
        Me.btn_first.Name = "btn_first"
        Me.btn_first.Size = New System.Drawing.Size(115, 25)
        Me.btn_first.TabIndex = 4
        Me.btn_first.Text = "FIRST"
        Me.btn_first.UseVisualStyleBackColor = True
        '
        'btn_search
        '
        Me.btn_search.Location = New System.Drawing.Point(368, 12)
        Me.btn_search.Name = "btn_search"
        Me.btn_search.Size = New System.Drawing.Size(115, 25)
        Me.btn_search.TabIndex = 3
        Me.btn_search.Text = "SEARCH"
        Me.btn_search.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 25)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "REPEAT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_cancel_reg
        '
        Me.btn_cancel_reg.Location = New System.Drawing.Point(248, 12)
        Me.btn_cancel_reg.Name = "btn_cancel_reg"
        Me.btn_cancel_reg.Size = New System.Drawing.Size(115, 25)
        Me.btn_cancel_reg.TabIndex = 2
        Me.btn_cancel_reg.Text = "CANCEL"
        Me.btn_cancel_reg.UseVisualStyleBackColor = True
        '
        'btn_save_reg
        '
        Me.btn_save_reg.Location = New System.Drawing.Point(128, 12)
        Me.btn_save_reg.Name = "btn_save_reg"
        Me.btn_save_reg.Size = New System.Drawing.Size(115, 25)
        Me.btn_save_reg.TabIndex = 1
        Me.btn_save_reg.Text = "SAVE"
        Me.btn_save_reg.UseVisualStyleBackColor = True
        '
        'btn_add_reg
        '
        Me.btn_add_reg.Location = New System.Drawing.Point(8, 12)
        Me.btn_add_reg.Name = "btn_add_reg"
        Me.btn_add_reg.Size = New System.Drawing.Size(115, 25)
        Me.btn_add_reg.TabIndex = 0
        Me.btn_add_reg.Text = "NEW"
        Me.btn_add_reg.UseVisualStyleBackColor = True
        '
        'gp_contactinfo
        '
        Me.gp_contactinfo.Controls.Add(Me.txt_drname)
        Me.gp_contactinfo.Controls.Add(Me.txt_srno)
        Me.gp_contactinfo.Controls.Add(Me.GroupBox18)
        Me.gp_contactinfo.Controls.Add(Me.GroupBox17)
        Me.gp_contactinfo.Controls.Add(Me.cmb_inital)
        Me.gp_contactinfo.Controls.Add(Me.cmb_gender)

    End Sub

End Class
