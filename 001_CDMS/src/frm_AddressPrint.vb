<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_AddressPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared with Dim at class level, so these fields are private to the form, and the String
    ''' fields start as Nothing until assigned.
    ''' </summary>
    Dim Print_option, tran_code As String
    ''' <summary>
    ''' rp_flag is set to False explicitly, which is also the default value of a Boolean.
    ''' </summary>
    Dim rp_flag As Boolean = False
    Dim CurrentRow_No As Double
    ''' <summary>
    ''' The workbook and worksheet references start as Nothing, unlike App_Excel below, which is
    ''' created along with the form.
    ''' </summary>
    Dim ws As Excel.Worksheet
    Dim wb As Excel.Workbook
    ''' <summary>
    ''' Creating the application object starts an Excel instance as soon as the form is constructed,
    ''' before any button is pressed.
    ''' </summary>
    Dim App_Excel As New Excel.Application
    Dim heading As String
    Dim VIEW As String
    Dim where_str As String
    Dim check_flag As Boolean
    Dim sqry As String
    Dim where_string As String

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so nothing may touch the
    ''' controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' InitializeComponent never assigns components, so it stays Nothing here and this call
            ' is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if disposing the
            ' components throws.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.btn_cancel = New System.Windows.Forms.Button
        Me.btn_view = New System.Windows.Forms.Button
        Me.btn_print = New System.Windows.Forms.Button
        Me.btn_prepare = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.txt_blood = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmb_cat = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_country = New System.Windows.Forms.ComboBox
        Me.txt_state = New System.Windows.Forms.ComboBox
        Me.txt_city = New System.Windows.Forms.ComboBox
        Me.txt_name = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.opt_english = New System.Windows.Forms.RadioButton
        Me.opt_hindi = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.opt_label = New System.Windows.Forms.RadioButton
        Me.opt_book = New System.Windows.Forms.RadioButton
        Me.txt_no = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_no)
        Me.GroupBox1.Controls.Add(Me.GroupBox13)
        Me.GroupBox1.Controls.Add(Me.GroupBox11)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 639)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btn_cancel)
        Me.GroupBox13.Controls.Add(Me.btn_view)
        Me.GroupBox13.Controls.Add(Me.btn_print)
        Me.GroupBox13.Controls.Add(Me.btn_prepare)
        Me.GroupBox13.Location = New System.Drawing.Point(281, 392)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(399, 53)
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
        Me.btn_cancel.Location = New System.Drawing.Point(273, 19)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(62, 22)
        Me.btn_cancel.TabIndex = 12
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
        Me.btn_view.Location = New System.Drawing.Point(137, 19)
        Me.btn_view.Name = "btn_view"
        Me.btn_view.Size = New System.Drawing.Size(62, 22)
        Me.btn_view.TabIndex = 10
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
        Me.btn_print.Location = New System.Drawing.Point(205, 19)
        Me.btn_print.Name = "btn_print"
        Me.btn_print.Size = New System.Drawing.Size(62, 22)
        Me.btn_print.TabIndex = 11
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
        Me.btn_prepare.Location = New System.Drawing.Point(63, 19)
        Me.btn_prepare.Name = "btn_prepare"
        Me.btn_prepare.Size = New System.Drawing.Size(68, 22)
        Me.btn_prepare.TabIndex = 9
        Me.btn_prepare.Text = "PREPARE"
        Me.btn_prepare.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txt_blood)
        Me.GroupBox11.Controls.Add(Me.Label9)
        Me.GroupBox11.Controls.Add(Me.cmb_cat)
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Controls.Add(Me.txt_country)
        Me.GroupBox11.Controls.Add(Me.txt_state)
        Me.GroupBox11.Controls.Add(Me.txt_city)
        Me.GroupBox11.Controls.Add(Me.txt_name)
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.Label7)
        Me.GroupBox11.Controls.Add(Me.Label4)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.GroupBox14)
        Me.GroupBox11.Controls.Add(Me.GroupBox15)
        Me.GroupBox11.Location = New System.Drawing.Point(281, 132)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(399, 254)
        Me.GroupBox11.TabIndex = 22
        Me.GroupBox11.TabStop = False
        '
        'txt_blood
        '
        Me.txt_blood.FormattingEnabled = True
        Me.txt_blood.Location = New System.Drawing.Point(107, 216)
        Me.txt_blood.MaxLength = 3
        Me.txt_blood.Name = "txt_blood"
        Me.txt_blood.Size = New System.Drawing.Size(88, 21)
        Me.txt_blood.TabIndex = 47
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 219)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Blood Group"
        '
        'cmb_cat
        '
        Me.cmb_cat.FormattingEnabled = True
        Me.cmb_cat.Location = New System.Drawing.Point(107, 190)
        Me.cmb_cat.MaxLength = 50
        Me.cmb_cat.Name = "cmb_cat"
        Me.cmb_cat.Size = New System.Drawing.Size(262, 21)
        Me.cmb_cat.TabIndex = 45
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(30, 194)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Category"
        '
        'txt_country
        '
        Me.txt_country.FormattingEnabled = True
        Me.txt_country.Location = New System.Drawing.Point(107, 163)
        Me.txt_country.MaxLength = 20
        Me.txt_country.Name = "txt_country"
        Me.txt_country.Size = New System.Drawing.Size(262, 21)
        Me.txt_country.TabIndex = 42
        '
        'txt_state
        '
        Me.txt_state.FormattingEnabled = True
        Me.txt_state.Location = New System.Drawing.Point(107, 136)
        Me.txt_state.MaxLength = 20
        Me.txt_state.Name = "txt_state"
        Me.txt_state.Size = New System.Drawing.Size(262, 21)
        Me.txt_state.TabIndex = 41
        '
        'txt_city
        '
        Me.txt_city.FormattingEnabled = True
        Me.txt_city.Location = New System.Drawing.Point(107, 109)
        Me.txt_city.MaxLength = 20
        Me.txt_city.Name = "txt_city"
        Me.txt_city.Size = New System.Drawing.Size(262, 21)
        Me.txt_city.TabIndex = 39
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(106, 83)
        Me.txt_name.MaxLength = 50
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(262, 20)
        Me.txt_name.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Country"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "State"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "City"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Name"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.opt_english)
        Me.GroupBox14.Controls.Add(Me.opt_hindi)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Red
        Me.GroupBox14.Location = New System.Drawing.Point(209, 17)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(160, 49)
        Me.GroupBox14.TabIndex = 33
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Print In"
        '
        'opt_english
        '
        Me.opt_english.AutoSize = True
        Me.opt_english.Checked = True
        Me.opt_english.ForeColor = System.Drawing.Color.Black
        Me.opt_english.Location = New System.Drawing.Point(22, 19)
        Me.opt_english.Name = "opt_english"
        Me.opt_english.Size = New System.Drawing.Size(59, 17)
        Me.opt_english.TabIndex = 20
        Me.opt_english.TabStop = True
        Me.opt_english.Text = "English"
        Me.opt_english.UseVisualStyleBackColor = True
        '
        'opt_hindi
        '
        Me.opt_hindi.AutoSize = True
        Me.opt_hindi.ForeColor = System.Drawing.Color.Black
        Me.opt_hindi.Location = New System.Drawing.Point(100, 19)
        Me.opt_hindi.Name = "opt_hindi"
        Me.opt_hindi.Size = New System.Drawing.Size(49, 17)
        Me.opt_hindi.TabIndex = 19
        Me.opt_hindi.Text = "Hindi"
        Me.opt_hindi.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.opt_label)
        Me.GroupBox15.Controls.Add(Me.opt_book)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Red
        Me.GroupBox15.Location = New System.Drawing.Point(32, 17)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(160, 49)
        Me.GroupBox15.TabIndex = 32
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Print"
        '
        'opt_label
        '
        Me.opt_label.AutoSize = True
        Me.opt_label.ForeColor = System.Drawing.Color.Black
        Me.opt_label.Location = New System.Drawing.Point(87, 19)
        Me.opt_label.Name = "opt_label"
        Me.opt_label.Size = New System.Drawing.Size(51, 17)
        Me.opt_label.TabIndex = 18
        Me.opt_label.Text = "Label"
        Me.opt_label.UseVisualStyleBackColor = True
        '
        'opt_book
        '
        Me.opt_book.AutoSize = True
        Me.opt_book.Checked = True
        Me.opt_book.ForeColor = System.Drawing.Color.Black
        Me.opt_book.Location = New System.Drawing.Point(12, 19)
        Me.opt_book.Name = "opt_book"
        Me.opt_book.Size = New System.Drawing.Size(69, 17)
        Me.opt_book.TabIndex = 17
        Me.opt_book.TabStop = True
        Me.opt_book.Text = "Ph. Book"
        Me.opt_book.UseVisualStyleBackColor = True
        '
        'txt_no
        '
        Me.txt_no.Location = New System.Drawing.Point(45, 87)
        Me.txt_no.MaxLength = 50
        Me.txt_no.Name = "txt_no"
        Me.txt_no.Size = New System.Drawing.Size(59, 20)
        Me.txt_no.TabIndex = 36
        Me.txt_no.Visible = False
        '
        'frm_AddressPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(977, 663)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_AddressPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frm_AddressPrint"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' InitializeComponent assigns every field from here down.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The designer starts VIEW and PRINT disabled, so only PREPARE and CANCEL can be used when the
    ''' form opens.
    ''' </summary>
    Friend WithEvents btn_view As System.Windows.Forms.Button
    Friend WithEvents btn_print As System.Windows.Forms.Button
    Friend WithEvents btn_prepare As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' opt_english and opt_hindi share GroupBox14, so checking one clears the other, and the
    ''' designer checks English at start.
    ''' </summary>
    Friend WithEvents opt_english As System.Windows.Forms.RadioButton
    Friend WithEvents opt_hindi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' opt_label and opt_book sit in GroupBox15, a separate container, so this choice is
    ''' independent of the language pair, and Ph. Book starts checked.
    ''' </summary>
    Friend WithEvents opt_label As System.Windows.Forms.RadioButton
    Friend WithEvents opt_book As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Country, state and city are ComboBoxes despite their prefix, and MaxLength limits each to 20
    ''' typed characters.
    ''' </summary>
    Friend WithEvents txt_country As System.Windows.Forms.ComboBox
    Friend WithEvents txt_state As System.Windows.Forms.ComboBox
    Friend WithEvents txt_city As System.Windows.Forms.ComboBox
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Category accepts up to 50 typed characters, the same MaxLength as txt_name.
    ''' </summary>
    Friend WithEvents cmb_cat As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxLength 3 caps the text typed into this combo box.
    ''' </summary>
    Friend WithEvents txt_blood As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' The designer sets Visible to False and places this box in GroupBox1 rather than GroupBox11,
    ''' so it starts hidden.
    ''' </summary>
    Friend WithEvents txt_no As System.Windows.Forms.TextBox
End Class
