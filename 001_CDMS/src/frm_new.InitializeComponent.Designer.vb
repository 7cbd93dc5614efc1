Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prescription load state: -1 until a REGISTRATION row is read, 1 once one has been read, 0
    ''' after the medicine grid has seen that 1.
    ''' </summary>
    Private rx_status As Integer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gp_today = New System.Windows.Forms.GroupBox()
        Me.gp_app_alert = New System.Windows.Forms.GroupBox()
        Me.btn_ok_app = New System.Windows.Forms.Button()
        Me.btn_can_app = New System.Windows.Forms.Button()
        Me.txt_app_alert = New System.Windows.Forms.MaskedTextBox()
        Me.gp_folo_alert = New System.Windows.Forms.GroupBox()
        Me.btn_folo_alert = New System.Windows.Forms.Button()
        Me.btn_folo_exit = New System.Windows.Forms.Button()
        Me.txt_folo_alert = New System.Windows.Forms.MaskedTextBox()
        Me.gp_todays_new_appmt = New System.Windows.Forms.GroupBox()
        Me.cmb_sex = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmb_doctor6 = New System.Windows.Forms.ComboBox()
        Me.btn_search_regno = New System.Windows.Forms.Button()
        Me.txt_appmt_regno = New System.Windows.Forms.TextBox()
        Me.lbl_appmt_reg = New System.Windows.Forms.Label()
        Me.cmb_appmt_shift = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txt_ptid = New System.Windows.Forms.TextBox()
        Me.cmb_pttype = New System.Windows.Forms.ComboBox()
        Me.txt_ptcontactno = New System.Windows.Forms.TextBox()
        Me.txt_ptemailid = New System.Windows.Forms.TextBox()
        Me.txt_ptname = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn_exit_todays_new_appmt = New System.Windows.Forms.Button()
        Me.btn_todays_new_appmt_save = New System.Windows.Forms.Button()
        Me.gp_bday = New System.Windows.Forms.GroupBox()
        Me.btn_cancel_sms = New System.Windows.Forms.Button()
        Me.btn_bday_send = New System.Windows.Forms.Button()
        Me.btn_cal_back = New System.Windows.Forms.Button()
        Me.txt_cal_time = New System.Windows.Forms.MaskedTextBox()
        Me.btn_cal_cancel = New System.Windows.Forms.Button()
        Me.btn_imm_back = New System.Windows.Forms.Button()
        Me.btn_cal_ok = New System.Windows.Forms.Button()
        Me.txt_cal_date = New System.Windows.Forms.MaskedTextBox()
        Me.btn_no = New System.Windows.Forms.Button()
        Me.lbl_cal_time = New System.Windows.Forms.Label()
        Me.btn_later = New System.Windows.Forms.Button()
        Me.lbl_cal_date = New System.Windows.Forms.Label()
        Me.btn_imm = New System.Windows.Forms.Button()
        Me.btn_yes = New System.Windows.Forms.Button()
        Me.cmb_bday = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.dgv_bday = New System.Windows.Forms.DataGridView()
        Me.pt_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmb_doctor5 = New System.Windows.Forms.ComboBox()
        Me.gp_dr = New System.Windows.Forms.GroupBox()
        Me.btn_followup_alert = New System.Windows.Forms.Button()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.btn_appmt_alert = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.btn_alert = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btn_reload = New System.Windows.Forms.Button()
        Me.cmb_shift = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btn_todays_new_appmt = New System.Windows.Forms.Button()
        Me.dgv_today = New System.Windows.Forms.DataGridView()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.final_chkup = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Fees = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Profile = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column52 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GP_APPOINTMENT = New System.Windows.Forms.GroupBox()
        Me.gp_cancel_appmt = New System.Windows.Forms.GroupBox()
        Me.txt_hostname = New System.Windows.Forms.TextBox()
        Me.txt_portno = New System.Windows.Forms.TextBox()
        Me.lbl_hostname = New System.Windows.Forms.Label()
        Me.lbl_portno = New System.Windows.Forms.Label()
        Me.lbl_note = New System.Windows.Forms.Label()
        Me.txt_senderpwd = New System.Windows.Forms.TextBox()
        Me.txt_senderid = New System.Windows.Forms.TextBox()
        Me.lbl_senderpwd = New System.Windows.Forms.Label()
        Me.lbl_senderid = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmb_doctor2 = New System.Windows.Forms.ComboBox()
        Me.LBL_CA = New System.Windows.Forms.Label()
        Me.BTN_REOPEN = New System.Windows.Forms.Button()
        Me.chl_all = New System.Windows.Forms.CheckBox()
        Me.chk_night = New System.Windows.Forms.CheckBox()
        Me.chk_eveng = New System.Windows.Forms.CheckBox()
        Me.chk_noon = New System.Windows.Forms.CheckBox()
        Me.chk_m = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_mssg = New System.Windows.Forms.TextBox()
        Me.lbl_messg = New System.Windows.Forms.Label()
        Me.btn_exit_cancelation = New System.Windows.Forms.Button()
        Me.btn_appmt_cancelation = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rb_false = New System.Windows.Forms.RadioButton()
        Me.rb_true = New System.Windows.Forms.RadioButton()
        Me.txt_cancel_appmt = New System.Windows.Forms.MaskedTextBox()
        Me.lbl_open = New System.Windows.Forms.Label()
        Me.gp_newappmt = New System.Windows.Forms.GroupBox()
        Me.cmb_doctor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_n = New System.Windows.Forms.TextBox()
        Me.txt_e = New System.Windows.Forms.TextBox()
        Me.txt_a = New System.Windows.Forms.TextBox()
        Me.txt_m = New System.Windows.Forms.TextBox()
        Me.txt_tonight = New System.Windows.Forms.MaskedTextBox()
        Me.txt_fromnight = New System.Windows.Forms.MaskedTextBox()
        Me.txt_toeve = New System.Windows.Forms.MaskedTextBox()
        Me.txt_fromeve = New System.Windows.Forms.MaskedTextBox()
        Me.txt_tonoon = New System.Windows.Forms.MaskedTextBox()
        Me.txt_fromnoon = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btn_exit_appmt = New System.Windows.Forms.Button()
        Me.txt_fromtime = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_totime = New System.Windows.Forms.MaskedTextBox()
        Me.txt_interval = New System.Windows.Forms.TextBox()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_date = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmb_doctor1 = New System.Windows.Forms.ComboBox()
        Me.gp_block = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmb_doctor3 = New System.Windows.Forms.ComboBox()
        Me.txt_to_blockday = New System.Windows.Forms.MaskedTextBox()
        Me.txt_from_blokday = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btn_exitblk = New System.Windows.Forms.Button()
        Me.btn_blkday = New System.Windows.Forms.Button()
        Me.dgv_days = New System.Windows.Forms.DataGridView()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unblock = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gp_buttons = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_cancellation = New System.Windows.Forms.Button()
        Me.btn_block = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.btn_cancel1 = New System.Windows.Forms.Button()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.dgv_date = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.btn_prev = New System.Windows.Forms.Button()
        Me.dgv_appmt = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column51 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gp_register = New System.Windows.Forms.GroupBox()
        Me.gp_diagnose = New System.Windows.Forms.GroupBox()
        Me.btn_ok_diag = New System.Windows.Forms.Button()
        Me.dgv_diagnose = New System.Windows.Forms.DataGridView()
        Me.Column42 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gp_test = New System.Windows.Forms.GroupBox()
        Me.dgv_new_test = New System.Windows.Forms.DataGridView()
        Me.col_chktest = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.col_test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_testsrno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_testid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_regdc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_test_close = New System.Windows.Forms.Button()
        Me.btn_oktest = New System.Windows.Forms.Button()
        Me.gp_symptom = New System.Windows.Forms.GroupBox()
        Me.btn_ok_sym = New System.Windows.Forms.Button()
        Me.dgv_symptoms = New System.Windows.Forms.DataGridView()
        Me.Column40 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gp_attachement = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btn_okattach = New System.Windows.Forms.Button()
        Me.dgv_attachment = New System.Windows.Forms.DataGridView()
        Me.col_attachment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_remove = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btn_browse = New System.Windows.Forms.Button()
        Me.gp_record = New System.Windows.Forms.GroupBox()
        Me.btn_rec = New System.Windows.Forms.Button()
        Me.dgv_record = New System.Windows.Forms.DataGridView()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gp_checkup = New System.Windows.Forms.GroupBox()
        Me.dgv_new_checkup = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_back_chk = New System.Windows.Forms.Button()
        Me.dgv_other = New System.Windows.Forms.DataGridView()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_chk_close = New System.Windows.Forms.Button()
        Me.btn_okchkup = New System.Windows.Forms.Button()
        Me.gp_repeat = New System.Windows.Forms.GroupBox()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.btn_ok_rpt = New System.Windows.Forms.Button()
        Me.btn_lst = New System.Windows.Forms.Button()
        Me.btn_next_one = New System.Windows.Forms.Button()
        Me.btn_prev_one = New System.Windows.Forms.Button()
        Me.btn_fst = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txt_rep_regname = New System.Windows.Forms.TextBox()
        Me.txt_rep_date = New System.Windows.Forms.MaskedTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txt_rep_regno = New System.Windows.Forms.TextBox()
        Me.dgv_repeat = New System.Windows.Forms.DataGridView()
        Me.[Type] = New DataGridViewCodeColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dose_qty = New DataGridViewCodeColumn()
        Me.remarkcol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dose = New DataGridViewCodeColumn()
        Me.precaution = New DataGridViewCodeColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rb_same_pt = New System.Windows.Forms.RadioButton()
        Me.rb_prev_user = New System.Windows.Forms.RadioButton()
        Me.btn_diagnose = New System.Windows.Forms.Button()
        Me.txt_recommended = New System.Windows.Forms.TextBox()
        Me.Btn_symtoms = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txt_followup = New System.Windows.Forms.MaskedTextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txt_reason = New System.Windows.Forms.TextBox()
        Me.gp_package = New System.Windows.Forms.GroupBox()
        Me.txt_pending = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txt_bal = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txt_recpt = New System.Windows.Forms.TextBox()
        Me.txt_cost = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.prof_img = New System.Windows.Forms.PictureBox()
        Me.gp_family = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn_okfamily = New System.Windows.Forms.Button()
        Me.txt_familyhistory = New System.Windows.Forms.TextBox()
        Me.gp_past = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btn_okpast = New System.Windows.Forms.Button()
        Me.txt_pasthistory = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.chk_fees = New System.Windows.Forms.CheckBox()
        Me.txt_fees = New System.Windows.Forms.TextBox()
        Me.gp_multiple = New System.Windows.Forms.GroupBox()
        Me.rb_attach = New System.Windows.Forms.RadioButton()
        Me.rb_past = New System.Windows.Forms.RadioButton()
        Me.rb_family = New System.Windows.Forms.RadioButton()
        Me.gp_examine_date = New System.Windows.Forms.GroupBox()
        Me.Lbl_shift = New System.Windows.Forms.Label()
        Me.cmb_exam_date = New System.Windows.Forms.ComboBox()
        Me.rb_gc = New System.Windows.Forms.RadioButton()
        Me.rb_testadvice = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gp_prescptn = New System.Windows.Forms.GroupBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.dgv_medicine = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn1 = New DataGridViewCodeColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn3 = New DataGridViewCodeColumn()
        Me.col_remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New DataGridViewCodeColumn()
        Me.DataGridViewComboBoxColumn4 = New DataGridViewCodeColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_repeat = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txt_remark = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn_pt_next = New System.Windows.Forms.Button()
        Me.btn_pris_prnt = New System.Windows.Forms.Button()
        Me.btn_play = New System.Windows.Forms.Button()
        Me.btn_exit_reg = New System.Windows.Forms.Button()
        Me.btn_stop = New System.Windows.Forms.Button()
        Me.btn_record = New System.Windows.Forms.Button()
        Me.btn_Last = New System.Windows.Forms.Button()
        Me.btn_next1 = New System.Windows.Forms.Button()
        Me.btn_previous = New System.Windows.Forms.Button()
        Me.btn_first = New System.Windows.Forms.Button()
        Me.btn_search = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_cancel_reg = New System.Windows.Forms.Button()
        Me.btn_save_reg = New System.Windows.Forms.Button()
        Me.btn_add_reg = New System.Windows.Forms.Button()
        Me.gp_contactinfo = New System.Windows.Forms.GroupBox()
        Me.txt_drname = New System.Windows.Forms.TextBox()
        Me.txt_srno = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txt_symptoms = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.txt_diagnosis = New System.Windows.Forms.TextBox()
        Me.cmb_inital = New System.Windows.Forms.ComboBox()
        Me.cmb_gender = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txt_emailid = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_city = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_contact = New System.Windows.Forms.TextBox()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.txt_age = New System.Windows.Forms.TextBox()
        Me.txt_regdate = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_dob = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_regno = New System.Windows.Forms.TextBox()
        Me.txt_examine_date = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.gp_priscription = New System.Windows.Forms.GroupBox()
        Me.chk_medicine = New System.Windows.Forms.CheckBox()
        Me.Chk_sym = New System.Windows.Forms.CheckBox()
        Me.chk_remark = New System.Windows.Forms.CheckBox()
        Me.chk_investigate = New System.Windows.Forms.CheckBox()
        Me.chk_examine = New System.Windows.Forms.CheckBox()
        Me.chk_diag = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chk_summary = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rdb_date = New System.Windows.Forms.RadioButton()
        Me.rdb_test = New System.Windows.Forms.RadioButton()
        Me.chk_detail = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_view = New System.Windows.Forms.Button()
        Me.btn_print = New System.Windows.Forms.Button()
        Me.btn_prepare = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdb_dwedfg = New System.Windows.Forms.RadioButton()
        Me.rdb_recby = New System.Windows.Forms.RadioButton()
        Me.rdb_FUP = New System.Windows.Forms.RadioButton()
        Me.rdb_company = New System.Windows.Forms.RadioButton()
        Me.rdb_drug = New System.Windows.Forms.RadioButton()
        Me.rdb_fees = New System.Windows.Forms.RadioButton()
        Me.rb_dcenter = New System.Windows.Forms.RadioButton()
        Me.rb_diag = New System.Windows.Forms.RadioButton()
        Me.rb_pres = New System.Windows.Forms.RadioButton()
        Me.rb_appmt = New System.Windows.Forms.RadioButton()
        Me.rb_dpr = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Chk_symptoms = New System.Windows.Forms.CheckBox()
        Me.Chk_pres = New System.Windows.Forms.CheckBox()
        Me.chk_test = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.cmb_rp_diag = New System.Windows.Forms.ComboBox()
        Me.lbl_diag = New System.Windows.Forms.Label()
        Me.cmb_rp_dc = New System.Windows.Forms.ComboBox()
        Me.lbl_dc = New System.Windows.Forms.Label()
        Me.cmb_para = New System.Windows.Forms.ComboBox()
        Me.cmb_gc = New System.Windows.Forms.ComboBox()
        Me.lbl_gc = New System.Windows.Forms.Label()
        Me.Labelpatient = New System.Windows.Forms.Label()
        Me.cmb_doctor4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Rdb_BandW = New System.Windows.Forms.RadioButton()
        Me.Rdb_Colored = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Rdb_Landscape = New System.Windows.Forms.RadioButton()
        Me.Rdb_Portrait = New System.Windows.Forms.RadioButton()
        Me.cmb_rp_shift = New System.Windows.Forms.ComboBox()
        Me.lbl_ptshift = New System.Windows.Forms.Label()
        Me.cmb_rp_type = New System.Windows.Forms.ComboBox()
        Me.lbl_pttype = New System.Windows.Forms.Label()
        Me.txt_pat_name = New System.Windows.Forms.TextBox()
        Me.txt_ptno = New System.Windows.Forms.TextBox()
        Me.lbl_intro = New System.Windows.Forms.Label()
        Me.txt_rpto = New System.Windows.Forms.MaskedTextBox()
        Me.txt_rptfrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timer_dr = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gp_today.SuspendLayout()
        Me.gp_app_alert.SuspendLayout()
        Me.gp_folo_alert.SuspendLayout()
        Me.gp_todays_new_appmt.SuspendLayout()
        Me.gp_bday.SuspendLayout()
        CType(Me.dgv_bday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_dr.SuspendLayout()
        CType(Me.dgv_today, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GP_APPOINTMENT.SuspendLayout()
        Me.gp_cancel_appmt.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gp_newappmt.SuspendLayout()
        Me.gp_block.SuspendLayout()
        CType(Me.dgv_days, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_buttons.SuspendLayout()
        CType(Me.dgv_date, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_appmt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gp_register.SuspendLayout()
        Me.gp_diagnose.SuspendLayout()
        CType(Me.dgv_diagnose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_test.SuspendLayout()
        CType(Me.dgv_new_test, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_symptom.SuspendLayout()
        CType(Me.dgv_symptoms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_attachement.SuspendLayout()
        CType(Me.dgv_attachment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_record.SuspendLayout()
        CType(Me.dgv_record, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_checkup.SuspendLayout()
        CType(Me.dgv_new_checkup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_other, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_repeat.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgv_repeat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_package.SuspendLayout()
        CType(Me.prof_img, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_family.SuspendLayout()
        Me.gp_past.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.gp_multiple.SuspendLayout()
        Me.gp_examine_date.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gp_prescptn.SuspendLayout()
        CType(Me.dgv_medicine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gp_contactinfo.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gp_priscription.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage16)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage17)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(141, 25)
        Me.TabControl1.Location = New System.Drawing.Point(4, 8)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1010, 720)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage1.Controls.Add(Me.gp_today)
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 54)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.TabPage1.Size = New System.Drawing.Size(1002, 662)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "          Today's Appointment         "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gp_today
        '
        Me.gp_today.Controls.Add(Me.gp_app_alert)
        Me.gp_today.Controls.Add(Me.gp_folo_alert)
        Me.gp_today.Controls.Add(Me.gp_todays_new_appmt)
        Me.gp_today.Controls.Add(Me.gp_bday)
        Me.gp_today.Controls.Add(Me.Label49)
        Me.gp_today.Controls.Add(Me.cmb_doctor5)
        Me.gp_today.Controls.Add(Me.gp_dr)
        Me.gp_today.Controls.Add(Me.btn_reload)
        Me.gp_today.Controls.Add(Me.cmb_shift)
        Me.gp_today.Controls.Add(Me.Label26)
        Me.gp_today.Controls.Add(Me.btn_todays_new_appmt)
        Me.gp_today.Controls.Add(Me.dgv_today)
        Me.gp_today.Cursor = System.Windows.Forms.Cursors.Default
        Me.gp_today.Location = New System.Drawing.Point(4, 0)
        Me.gp_today.Name = "gp_today"
        Me.gp_today.Size = New System.Drawing.Size(995, 662)
        Me.gp_today.TabIndex = 29
        Me.gp_today.TabStop = False
        '
        'gp_app_alert
        '
        Me.gp_app_alert.Controls.Add(Me.btn_ok_app)
        Me.gp_app_alert.Controls.Add(Me.btn_can_app)
        Me.gp_app_alert.Controls.Add(Me.txt_app_alert)
        Me.gp_app_alert.Location = New System.Drawing.Point(433, 41)
        Me.gp_app_alert.Name = "gp_app_alert"
        Me.gp_app_alert.Size = New System.Drawing.Size(166, 100)
        Me.gp_app_alert.TabIndex = 36
        Me.gp_app_alert.TabStop = False
        Me.gp_app_alert.Text = "Appointment Alert"
        Me.gp_app_alert.Visible = False
        '
        'btn_ok_app
        '
        Me.btn_ok_app.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_ok_app.Location = New System.Drawing.Point(31, 58)
        Me.btn_ok_app.Name = "btn_ok_app"
        Me.btn_ok_app.Size = New System.Drawing.Size(50, 23)
        Me.btn_ok_app.TabIndex = 1
        Me.btn_ok_app.Text = "Ok"
        Me.btn_ok_app.UseVisualStyleBackColor = False
        '
        'btn_can_app
        '
        Me.btn_can_app.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_can_app.Location = New System.Drawing.Point(91, 58)
        Me.btn_can_app.Name = "btn_can_app"
        Me.btn_can_app.Size = New System.Drawing.Size(42, 23)
        Me.btn_can_app.TabIndex = 2
        Me.btn_can_app.Text = "Exit"
        Me.btn_can_app.UseVisualStyleBackColor = False
        '
        'txt_app_alert
        '
        Me.txt_app_alert.BackColor = System.Drawing.Color.White
        Me.txt_app_alert.ForeColor = System.Drawing.Color.Black
        Me.txt_app_alert.Location = New System.Drawing.Point(33, 19)
        Me.txt_app_alert.Mask = "##/##/####"
        Me.txt_app_alert.Name = "txt_app_alert"
        Me.txt_app_alert.Size = New System.Drawing.Size(100, 20)
        Me.txt_app_alert.TabIndex = 0
        '
        'gp_folo_alert
        '
        Me.gp_folo_alert.Controls.Add(Me.btn_folo_alert)
        Me.gp_folo_alert.Controls.Add(Me.btn_folo_exit)
        Me.gp_folo_alert.Controls.Add(Me.txt_folo_alert)
        Me.gp_folo_alert.Location = New System.Drawing.Point(429, 86)
        Me.gp_folo_alert.Name = "gp_folo_alert"
        Me.gp_folo_alert.Size = New System.Drawing.Size(166, 100)
        Me.gp_folo_alert.TabIndex = 10
        Me.gp_folo_alert.TabStop = False
        Me.gp_folo_alert.Text = "Followup Alert"
        Me.gp_folo_alert.Visible = False
        '
        'btn_folo_alert
        '
        Me.btn_folo_alert.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_folo_alert.Location = New System.Drawing.Point(34, 58)
        Me.btn_folo_alert.Name = "btn_folo_alert"
        Me.btn_folo_alert.Size = New System.Drawing.Size(50, 23)
        Me.btn_folo_alert.TabIndex = 1
        Me.btn_folo_alert.Text = "Ok"
        Me.btn_folo_alert.UseVisualStyleBackColor = False
        '
        'btn_folo_exit
        '
        Me.btn_folo_exit.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_folo_exit.Location = New System.Drawing.Point(91, 58)
        Me.btn_folo_exit.Name = "btn_folo_exit"
        Me.btn_folo_exit.Size = New System.Drawing.Size(42, 23)
        Me.btn_folo_exit.TabIndex = 2
        Me.btn_folo_exit.Text = "Exit"
        Me.btn_folo_exit.UseVisualStyleBackColor = False
        '
        'txt_folo_alert
        '
        Me.txt_folo_alert.BackColor = System.Drawing.Color.White
        Me.txt_folo_alert.ForeColor = System.Drawing.Color.Black
        Me.txt_folo_alert.Location = New System.Drawing.Point(33, 19)
        Me.txt_folo_alert.Mask = "##/##/####"
        Me.txt_folo_alert.Name = "txt_folo_alert"
        Me.txt_folo_alert.Size = New System.Drawing.Size(100, 20)
        Me.txt_folo_alert.TabIndex = 0
        '
        'gp_todays_new_appmt
        '
        Me.gp_todays_new_appmt.BackColor = System.Drawing.Color.BurlyWood
        Me.gp_todays_new_appmt.Controls.Add(Me.cmb_sex)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label50)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label25)
        Me.gp_todays_new_appmt.Controls.Add(Me.cmb_doctor6)
        Me.gp_todays_new_appmt.Controls.Add(Me.btn_search_regno)
        Me.gp_todays_new_appmt.Controls.Add(Me.txt_appmt_regno)
        Me.gp_todays_new_appmt.Controls.Add(Me.lbl_appmt_reg)
        Me.gp_todays_new_appmt.Controls.Add(Me.cmb_appmt_shift)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label32)
        Me.gp_todays_new_appmt.Controls.Add(Me.txt_ptid)
        Me.gp_todays_new_appmt.Controls.Add(Me.cmb_pttype)
        Me.gp_todays_new_appmt.Controls.Add(Me.txt_ptcontactno)
        Me.gp_todays_new_appmt.Controls.Add(Me.txt_ptemailid)
        Me.gp_todays_new_appmt.Controls.Add(Me.txt_ptname)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label11)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label10)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label9)
        Me.gp_todays_new_appmt.Controls.Add(Me.Label8)
        Me.gp_todays_new_appmt.Controls.Add(Me.btn_exit_todays_new_appmt)
        Me.gp_todays_new_appmt.Controls.Add(Me.btn_todays_new_appmt_save)
        Me.gp_todays_new_appmt.Location = New System.Drawing.Point(185, 259)
        Me.gp_todays_new_appmt.Name = "gp_todays_new_appmt"
        Me.gp_todays_new_appmt.Size = New System.Drawing.Size(624, 144)
        Me.gp_todays_new_appmt.TabIndex = 2
        Me.gp_todays_new_appmt.TabStop = False
        Me.gp_todays_new_appmt.Text = "Today's  New Appointment"
        Me.gp_todays_new_appmt.Visible = False
        '
        'cmb_sex
        '
        Me.cmb_sex.BackColor = System.Drawing.Color.White
        Me.cmb_sex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_sex.FormattingEnabled = True
        Me.cmb_sex.Items.AddRange(New Object() {"", "Male", "Female"})
        Me.cmb_sex.Location = New System.Drawing.Point(399, 83)
        Me.cmb_sex.Name = "cmb_sex"
        Me.cmb_sex.Size = New System.Drawing.Size(90, 21)
        Me.cmb_sex.TabIndex = 6
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(336, 88)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 13)
        Me.Label50.TabIndex = 16
        Me.Label50.Text = "Gender"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(15, 88)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Dr.Name"
        '
        'cmb_doctor6
        '
        Me.cmb_doctor6.BackColor = System.Drawing.Color.White
        Me.cmb_doctor6.ForeColor = System.Drawing.Color.Black
        Me.cmb_doctor6.FormattingEnabled = True
        Me.cmb_doctor6.Location = New System.Drawing.Point(66, 85)
        Me.cmb_doctor6.Name = "cmb_doctor6"
        Me.cmb_doctor6.Size = New System.Drawing.Size(263, 21)
        Me.cmb_doctor6.TabIndex = 5
        '
        'btn_search_regno
        '
        Me.btn_search_regno.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_search_regno.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_search_regno.ForeColor = System.Drawing.Color.Black
        Me.btn_search_regno.Location = New System.Drawing.Point(353, 110)
        Me.btn_search_regno.Name = "btn_search_regno"
        Me.btn_search_regno.Size = New System.Drawing.Size(75, 23)
        Me.btn_search_regno.TabIndex = 10
        Me.btn_search_regno.Text = "SEA&RCH"
        Me.btn_search_regno.UseVisualStyleBackColor = False
        '
        'txt_appmt_regno
        '
        Me.txt_appmt_regno.BackColor = System.Drawing.Color.White
        Me.txt_appmt_regno.Enabled = False
        Me.txt_appmt_regno.ForeColor = System.Drawing.Color.Black
        Me.txt_appmt_regno.Location = New System.Drawing.Point(533, 83)
        Me.txt_appmt_regno.Name = "txt_appmt_regno"
        Me.txt_appmt_regno.Size = New System.Drawing.Size(75, 20)
        Me.txt_appmt_regno.TabIndex = 7
        '
        'lbl_appmt_reg
        '
        Me.lbl_appmt_reg.AutoSize = True
        Me.lbl_appmt_reg.ForeColor = System.Drawing.Color.Black
        Me.lbl_appmt_reg.Location = New System.Drawing.Point(488, 89)
        Me.lbl_appmt_reg.Name = "lbl_appmt_reg"
        Me.lbl_appmt_reg.Size = New System.Drawing.Size(47, 13)
        Me.lbl_appmt_reg.TabIndex = 13
        Me.lbl_appmt_reg.Text = "Reg No."
        '
        'cmb_appmt_shift
        '
        Me.cmb_appmt_shift.BackColor = System.Drawing.Color.White
        Me.cmb_appmt_shift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_appmt_shift.ForeColor = System.Drawing.Color.Black
        Me.cmb_appmt_shift.FormattingEnabled = True
        Me.cmb_appmt_shift.Items.AddRange(New Object() {"Morning", "After Noon", "Evening", "Night"})
        Me.cmb_appmt_shift.Location = New System.Drawing.Point(533, 54)
        Me.cmb_appmt_shift.Name = "cmb_appmt_shift"
        Me.cmb_appmt_shift.Size = New System.Drawing.Size(75, 21)
        Me.cmb_appmt_shift.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(491, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(28, 13)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "Shift"
        '
        'txt_ptid
        '
        Me.txt_ptid.BackColor = System.Drawing.Color.White
        Me.txt_ptid.ForeColor = System.Drawing.Color.Black
        Me.txt_ptid.Location = New System.Drawing.Point(491, 118)
        Me.txt_ptid.Name = "txt_ptid"
        Me.txt_ptid.Size = New System.Drawing.Size(100, 20)
        Me.txt_ptid.TabIndex = 11
        Me.txt_ptid.Visible = False
        '
        'cmb_pttype
        '
        Me.cmb_pttype.BackColor = System.Drawing.Color.White
        Me.cmb_pttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_pttype.ForeColor = System.Drawing.Color.Black
        Me.cmb_pttype.FormattingEnabled = True
        Me.cmb_pttype.Items.AddRange(New Object() {"New", "Old-New", "Old-Review", "Report"})
        Me.cmb_pttype.Location = New System.Drawing.Point(400, 55)
        Me.cmb_pttype.Name = "cmb_pttype"
        Me.cmb_pttype.Size = New System.Drawing.Size(89, 21)
        Me.cmb_pttype.TabIndex = 3
        '
        'txt_ptcontactno
        '
        Me.txt_ptcontactno.BackColor = System.Drawing.Color.White
        Me.txt_ptcontactno.ForeColor = System.Drawing.Color.Black
        Me.txt_ptcontactno.Location = New System.Drawing.Point(400, 28)
        Me.txt_ptcontactno.MaxLength = 11
        Me.txt_ptcontactno.Name = "txt_ptcontactno"
        Me.txt_ptcontactno.Size = New System.Drawing.Size(208, 20)
        Me.txt_ptcontactno.TabIndex = 1
        '
        'txt_ptemailid
        '
        Me.txt_ptemailid.BackColor = System.Drawing.Color.White
        Me.txt_ptemailid.ForeColor = System.Drawing.Color.Black
        Me.txt_ptemailid.Location = New System.Drawing.Point(66, 57)
        Me.txt_ptemailid.MaxLength = 100
        Me.txt_ptemailid.Name = "txt_ptemailid"
        Me.txt_ptemailid.Size = New System.Drawing.Size(263, 20)
        Me.txt_ptemailid.TabIndex = 2
        '
        'txt_ptname
        '
        Me.txt_ptname.BackColor = System.Drawing.Color.White
        Me.txt_ptname.ForeColor = System.Drawing.Color.Black
        Me.txt_ptname.Location = New System.Drawing.Point(66, 29)
        Me.txt_ptname.MaxLength = 50
        Me.txt_ptname.Name = "txt_ptname"
        Me.txt_ptname.Size = New System.Drawing.Size(263, 20)
        Me.txt_ptname.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(15, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Email Id"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(336, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Type"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(336, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Contact No."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(15, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Name"
        '
        'btn_exit_todays_new_appmt
        '
        Me.btn_exit_todays_new_appmt.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_exit_todays_new_appmt.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_exit_todays_new_appmt.ForeColor = System.Drawing.Color.Black
        Me.btn_exit_todays_new_appmt.Location = New System.Drawing.Point(272, 110)
        Me.btn_exit_todays_new_appmt.Name = "btn_exit_todays_new_appmt"
        Me.btn_exit_todays_new_appmt.Size = New System.Drawing.Size(75, 23)
        Me.btn_exit_todays_new_appmt.TabIndex = 9
        Me.btn_exit_todays_new_appmt.Text = "&EXIT"
        Me.btn_exit_todays_new_appmt.UseVisualStyleBackColor = False
        '
        'btn_todays_new_appmt_save
        '
        Me.btn_todays_new_appmt_save.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_todays_new_appmt_save.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_todays_new_appmt_save.ForeColor = System.Drawing.Color.Black
        Me.btn_todays_new_appmt_save.Location = New System.Drawing.Point(191, 110)
        Me.btn_todays_new_appmt_save.Name = "btn_todays_new_appmt_save"
        Me.btn_todays_new_appmt_save.Size = New System.Drawing.Size(75, 23)
        Me.btn_todays_new_appmt_save.TabIndex = 8
        Me.btn_todays_new_appmt_save.Text = "&SAVE"
        Me.btn_todays_new_appmt_save.UseVisualStyleBackColor = False
        '
        'gp_bday
        '
        Me.gp_bday.Controls.Add(Me.btn_cancel_sms)
        Me.gp_bday.Controls.Add(Me.btn_bday_send)
        Me.gp_bday.Controls.Add(Me.btn_cal_back)
        Me.gp_bday.Controls.Add(Me.txt_cal_time)
        Me.gp_bday.Controls.Add(Me.btn_cal_cancel)
        Me.gp_bday.Controls.Add(Me.btn_imm_back)
        Me.gp_bday.Controls.Add(Me.btn_cal_ok)
        Me.gp_bday.Controls.Add(Me.txt_cal_date)
        Me.gp_bday.Controls.Add(Me.btn_no)
        Me.gp_bday.Controls.Add(Me.lbl_cal_time)
        Me.gp_bday.Controls.Add(Me.btn_later)
        Me.gp_bday.Controls.Add(Me.lbl_cal_date)
        Me.gp_bday.Controls.Add(Me.btn_imm)
        Me.gp_bday.Controls.Add(Me.btn_yes)
        Me.gp_bday.Controls.Add(Me.cmb_bday)
        Me.gp_bday.Controls.Add(Me.Label38)
        Me.gp_bday.Controls.Add(Me.dgv_bday)
        Me.gp_bday.Location = New System.Drawing.Point(174, 108)
        Me.gp_bday.Name = "gp_bday"
        Me.gp_bday.Size = New System.Drawing.Size(646, 434)
        Me.gp_bday.TabIndex = 34
        Me.gp_bday.TabStop = False
        Me.gp_bday.Visible = False
        '
        'btn_cancel_sms
        '
        Me.btn_cancel_sms.BackColor = System.Drawing.Color.Sienna
        Me.btn_cancel_sms.ForeColor = System.Drawing.Color.White
        Me.btn_cancel_sms.Location = New System.Drawing.Point(337, 404)
        Me.btn_cancel_sms.Name = "btn_cancel_sms"
        Me.btn_cancel_sms.Size = New System.Drawing.Size(67, 23)
        Me.btn_cancel_sms.TabIndex = 6
        Me.btn_cancel_sms.Text = "Cancel"
        Me.btn_cancel_sms.UseVisualStyleBackColor = False
        '
        'btn_bday_send
        '
        Me.btn_bday_send.BackColor = System.Drawing.Color.Sienna
        Me.btn_bday_send.ForeColor = System.Drawing.Color.White
        Me.btn_bday_send.Location = New System.Drawing.Point(243, 404)
        Me.btn_bday_send.Name = "btn_bday_send"
        Me.btn_bday_send.Size = New System.Drawing.Size(67, 23)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub



End Class
