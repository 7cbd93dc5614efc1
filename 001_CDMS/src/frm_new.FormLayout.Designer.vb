Partial Class frm_new
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_new))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' 
        ' TabPage15
        ' 
        Me.TabPage15.Location = New System.Drawing.Point(4, 54)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage15.TabIndex = 14
        Me.TabPage15.Text = "           Dose Type           "
        Me.TabPage15.UseVisualStyleBackColor = True
        ' 
        ' TabPage10
        ' 
        Me.TabPage10.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage10.ForeColor = System.Drawing.Color.Black
        Me.TabPage10.Location = New System.Drawing.Point(4, 54)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "           Dose Quantity          "
        Me.TabPage10.UseVisualStyleBackColor = True
        ' 
        ' TabPage16
        ' 
        Me.TabPage16.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage16.ForeColor = System.Drawing.Color.Black
        Me.TabPage16.Location = New System.Drawing.Point(4, 54)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "           Precaution           "
        Me.TabPage16.UseVisualStyleBackColor = True
        ' 
        ' TabPage11
        ' 
        Me.TabPage11.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage11.ForeColor = System.Drawing.Color.Black
        Me.TabPage11.Location = New System.Drawing.Point(4, 54)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "            Medicine            "
        Me.TabPage11.UseVisualStyleBackColor = True
        ' 
        ' TabPage17
        ' 
        Me.TabPage17.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage17.ForeColor = System.Drawing.Color.Black
        Me.TabPage17.Location = New System.Drawing.Point(4, 54)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage17.TabIndex = 16
        Me.TabPage17.Text = "          Investigation          "
        Me.TabPage17.UseVisualStyleBackColor = True
        ' 
        ' TabPage8
        ' 
        Me.TabPage8.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage8.Location = New System.Drawing.Point(4, 54)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "     On Examination     "
        Me.TabPage8.UseVisualStyleBackColor = True
        ' 
        ' TabPage12
        ' 
        Me.TabPage12.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage12.ForeColor = System.Drawing.Color.Black
        Me.TabPage12.Location = New System.Drawing.Point(4, 54)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "          Exit        "
        Me.TabPage12.UseVisualStyleBackColor = True
        ' 
        ' DataGridViewCheckBoxColumn1
        ' 
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 30
        ' 
        ' OpenFileDialog1
        ' 
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        ' 
        ' Timer1
        ' 
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 32000
        ' 
        ' ErrorProvider1
        ' 
        Me.ErrorProvider1.ContainerControl = Me
        ' 
        ' ErrorProvider2
        ' 
        Me.ErrorProvider2.ContainerControl = Me
        ' 
        ' NotifyIcon1
        ' 
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        ' 
        ' DataGridViewTextBoxColumn1
        ' 
        Me.DataGridViewTextBoxColumn1.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 70
        ' 
        ' DataGridViewTextBoxColumn2
        ' 
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 200
        ' 
        ' DataGridViewTextBoxColumn3
        ' 
        Me.DataGridViewTextBoxColumn3.HeaderText = "Contact No."
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 120
        ' 
        ' DataGridViewTextBoxColumn4
        ' 
        Me.DataGridViewTextBoxColumn4.HeaderText = "Email id"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 250
        ' 
        ' DataGridViewTextBoxColumn5
        ' 
        Me.DataGridViewTextBoxColumn5.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 70
        ' 
        ' DataGridViewTextBoxColumn6
        ' 
        Me.DataGridViewTextBoxColumn6.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 11
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 120
        ' 
        ' DataGridViewTextBoxColumn7
        ' 
        Me.DataGridViewTextBoxColumn7.HeaderText = "Srno"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 250
        ' 
        ' DataGridViewTextBoxColumn8
        ' 
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn8.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 70
        ' 
        ' DataGridViewTextBoxColumn9
        ' 
        Me.DataGridViewTextBoxColumn9.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 110
        ' 
        ' DataGridViewTextBoxColumn10
        ' 
        Me.DataGridViewTextBoxColumn10.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 110
        ' 
        ' DataGridViewTextBoxColumn11
        ' 
        Me.DataGridViewTextBoxColumn11.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 70
        ' 
        ' DataGridViewTextBoxColumn12
        ' 
        Me.DataGridViewTextBoxColumn12.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 200
        ' 
        ' DataGridViewTextBoxColumn13
        ' 
        Me.DataGridViewTextBoxColumn13.HeaderText = "Contact No"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 120
        ' 
        ' DataGridViewTextBoxColumn14
        ' 
        Me.DataGridViewTextBoxColumn14.HeaderText = "Emailid"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 250
        ' 
        ' DataGridViewTextBoxColumn15
        ' 
        Me.DataGridViewTextBoxColumn15.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn15.MaxInputLength = 11
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 250
        ' 
        ' DataGridViewTextBoxColumn16
        ' 
        Me.DataGridViewTextBoxColumn16.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        Me.DataGridViewTextBoxColumn16.Width = 250
        ' 
        ' DataGridViewTextBoxColumn17
        ' 
        Me.DataGridViewTextBoxColumn17.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        Me.DataGridViewTextBoxColumn17.Width = 90
        ' 
        ' DataGridViewTextBoxColumn18
        ' 
        Me.DataGridViewTextBoxColumn18.HeaderText = "Reg"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Visible = False
        ' 
        ' DataGridViewTextBoxColumn19
        ' 
        Me.DataGridViewTextBoxColumn19.HeaderText = "Medicine"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Visible = False
        Me.DataGridViewTextBoxColumn19.Width = 220
        ' 
        ' DataGridViewTextBoxColumn20
        ' 
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn20.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Visible = False
        Me.DataGridViewTextBoxColumn20.Width = 70
        ' 
        ' DataGridViewTextBoxColumn21
        ' 
        Me.DataGridViewTextBoxColumn21.HeaderText = "Gen.Checkup"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        Me.DataGridViewTextBoxColumn21.Width = 95
        ' 
        ' DataGridViewTextBoxColumn24
        ' 
        Me.DataGridViewTextBoxColumn24.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Visible = False
        Me.DataGridViewTextBoxColumn24.Width = 97
        ' 
        ' DataGridViewTextBoxColumn25
        ' 
        Me.DataGridViewTextBoxColumn25.HeaderText = "Srno"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Visible = False
        Me.DataGridViewTextBoxColumn25.Width = 95
        ' 
        ' DataGridViewTextBoxColumn26
        ' 
        Me.DataGridViewTextBoxColumn26.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Visible = False
        Me.DataGridViewTextBoxColumn26.Width = 97
        ' 
        ' DataGridViewTextBoxColumn27
        ' 
        Me.DataGridViewTextBoxColumn27.HeaderText = "Test"
        Me.DataGridViewTextBoxColumn27.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Visible = False
        Me.DataGridViewTextBoxColumn27.Width = 150
        ' 
        ' DataGridViewTextBoxColumn28
        ' 
        Me.DataGridViewTextBoxColumn28.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Visible = False
        Me.DataGridViewTextBoxColumn28.Width = 150
        ' 
        ' DataGridViewTextBoxColumn29
        ' 
        Me.DataGridViewTextBoxColumn29.HeaderText = "id"
        Me.DataGridViewTextBoxColumn29.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Visible = False
        Me.DataGridViewTextBoxColumn29.Width = 150
        ' 
        ' DataGridViewTextBoxColumn30
        ' 
        Me.DataGridViewTextBoxColumn30.HeaderText = "id"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Visible = False
        Me.DataGridViewTextBoxColumn30.Width = 150
        ' 
        ' DataGridViewTextBoxColumn31
        ' 
        Me.DataGridViewTextBoxColumn31.HeaderText = "Medicine"
        Me.DataGridViewTextBoxColumn31.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Visible = False
        Me.DataGridViewTextBoxColumn31.Width = 220
        ' 
        ' DataGridViewTextBoxColumn32
        ' 
        Me.DataGridViewTextBoxColumn32.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Visible = False
        Me.DataGridViewTextBoxColumn32.Width = 150
        ' 
        ' DataGridViewTextBoxColumn33
        ' 
        Me.DataGridViewTextBoxColumn33.HeaderText = "Medicine"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Visible = False
        Me.DataGridViewTextBoxColumn33.Width = 220
        ' 
        ' DataGridViewTextBoxColumn34
        ' 
        Me.DataGridViewTextBoxColumn34.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Visible = False
        Me.DataGridViewTextBoxColumn34.Width = 150
        ' 
        ' DataGridViewTextBoxColumn35
        ' 
        Me.DataGridViewTextBoxColumn35.HeaderText = "Gen.Checkup"
        Me.DataGridViewTextBoxColumn35.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        Me.DataGridViewTextBoxColumn35.Width = 95
        ' 
        ' DataGridViewTextBoxColumn36
        ' 
        Me.DataGridViewTextBoxColumn36.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        Me.DataGridViewTextBoxColumn36.Width = 97
        ' 
        ' DataGridViewTextBoxColumn37
        ' 
        Me.DataGridViewTextBoxColumn37.HeaderText = "Srno"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        Me.DataGridViewTextBoxColumn37.Width = 95
        ' 
        ' DataGridViewTextBoxColumn38
        ' 
        Me.DataGridViewTextBoxColumn38.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn38.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Visible = False
        Me.DataGridViewTextBoxColumn38.Width = 97
        ' 
        ' DataGridViewTextBoxColumn39
        ' 
        Me.DataGridViewTextBoxColumn39.HeaderText = "Examine"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Visible = False
        Me.DataGridViewTextBoxColumn39.Width = 220
        ' 
        ' DataGridViewTextBoxColumn40
        ' 
        Me.DataGridViewTextBoxColumn40.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Visible = False
        Me.DataGridViewTextBoxColumn40.Width = 97
        ' 
        ' DataGridViewTextBoxColumn41
        ' 
        Me.DataGridViewTextBoxColumn41.HeaderText = "Srno"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Visible = False
        Me.DataGridViewTextBoxColumn41.Width = 95
        ' 
        ' DataGridViewTextBoxColumn42
        ' 
        Me.DataGridViewTextBoxColumn42.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Visible = False
        Me.DataGridViewTextBoxColumn42.Width = 97
        ' 
        ' DataGridViewTextBoxColumn43
        ' 
        Me.DataGridViewTextBoxColumn43.HeaderText = "status"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.Visible = False
        Me.DataGridViewTextBoxColumn43.Width = 150
        ' 
        ' DataGridViewTextBoxColumn44
        ' 
        Me.DataGridViewTextBoxColumn44.HeaderText = "Medicine"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Visible = False
        Me.DataGridViewTextBoxColumn44.Width = 220
        ' 
        ' DataGridViewTextBoxColumn45
        ' 
        Me.DataGridViewTextBoxColumn45.HeaderText = "Remark"
        Me.DataGridViewTextBoxColumn45.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Width = 180
        ' 
        ' DataGridViewTextBoxColumn46
        ' 
        Me.DataGridViewTextBoxColumn46.HeaderText = "srno"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = True
        Me.DataGridViewTextBoxColumn46.Visible = False
        Me.DataGridViewTextBoxColumn46.Width = 150
        ' 
        ' DataGridViewTextBoxColumn47
        ' 
        Me.DataGridViewTextBoxColumn47.HeaderText = "status"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.ReadOnly = True
        Me.DataGridViewTextBoxColumn47.Visible = False
        Me.DataGridViewTextBoxColumn47.Width = 200
        ' 
        ' DataGridViewTextBoxColumn48
        ' 
        Me.DataGridViewTextBoxColumn48.HeaderText = "Days"
        Me.DataGridViewTextBoxColumn48.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.ReadOnly = True
        Me.DataGridViewTextBoxColumn48.Width = 35
        ' 
        ' timer_dr
        ' 
        Me.timer_dr.Enabled = True
        Me.timer_dr.Interval = 32000
        ' 
        ' frm_new
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(1020, 740)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_new"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "0"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gp_today.ResumeLayout(False)
        Me.gp_today.PerformLayout()
        Me.gp_app_alert.ResumeLayout(False)
        Me.gp_app_alert.PerformLayout()
        Me.gp_folo_alert.ResumeLayout(False)
        Me.gp_folo_alert.PerformLayout()
        Me.gp_todays_new_appmt.ResumeLayout(False)
        Me.gp_todays_new_appmt.PerformLayout()
        Me.gp_bday.ResumeLayout(False)
        Me.gp_bday.PerformLayout()
        CType(Me.dgv_bday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_dr.ResumeLayout(False)
        Me.gp_dr.PerformLayout()
        CType(Me.dgv_today, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GP_APPOINTMENT.ResumeLayout(False)
        Me.GP_APPOINTMENT.PerformLayout()
        Me.gp_cancel_appmt.ResumeLayout(False)
        Me.gp_cancel_appmt.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gp_newappmt.ResumeLayout(False)
        Me.gp_newappmt.PerformLayout()
        Me.gp_block.ResumeLayout(False)
        Me.gp_block.PerformLayout()
        CType(Me.dgv_days, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_buttons.ResumeLayout(False)
        CType(Me.dgv_date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_appmt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.gp_register.ResumeLayout(False)
        Me.gp_register.PerformLayout()
        Me.gp_diagnose.ResumeLayout(False)
        CType(Me.dgv_diagnose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_test.ResumeLayout(False)
        CType(Me.dgv_new_test, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_symptom.ResumeLayout(False)
        CType(Me.dgv_symptoms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_attachement.ResumeLayout(False)
        CType(Me.dgv_attachment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_record.ResumeLayout(False)
        CType(Me.dgv_record, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_checkup.ResumeLayout(False)
        CType(Me.dgv_new_checkup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_other, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_repeat.ResumeLayout(False)
        Me.gp_repeat.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.dgv_repeat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_package.ResumeLayout(False)
        Me.gp_package.PerformLayout()
        CType(Me.prof_img, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_family.ResumeLayout(False)
        Me.gp_family.PerformLayout()
        Me.gp_past.ResumeLayout(False)
        Me.gp_past.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.gp_multiple.ResumeLayout(False)
        Me.gp_multiple.PerformLayout()
        Me.gp_examine_date.ResumeLayout(False)
        Me.gp_examine_date.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.gp_prescptn.ResumeLayout(False)
        Me.gp_prescptn.PerformLayout()
        CType(Me.dgv_medicine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.gp_contactinfo.ResumeLayout(False)
        Me.gp_contactinfo.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gp_priscription.ResumeLayout(False)
        Me.gp_priscription.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
