<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_helpwindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_helpwindow))
        Me.chk_fromleft = New System.Windows.Forms.CheckBox()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.lblfld5 = New System.Windows.Forms.Label()
        Me.lblfld4 = New System.Windows.Forms.Label()
        Me.lblfld3 = New System.Windows.Forms.Label()
        Me.lblfld2 = New System.Windows.Forms.Label()
        Me.lblfld1 = New System.Windows.Forms.Label()
        Me.bt_find = New System.Windows.Forms.Button()
        Me.txt_fld5 = New System.Windows.Forms.TextBox()
        Me.txt_fld3 = New System.Windows.Forms.TextBox()
        Me.txt_fld2 = New System.Windows.Forms.TextBox()
        Me.txt_fld1 = New System.Windows.Forms.TextBox()
        Me.lst_show = New System.Windows.Forms.ListView()
        Me.lblfld6 = New System.Windows.Forms.Label()
        Me.txt_fld4 = New System.Windows.Forms.MaskedTextBox()
        Me.lblfld7 = New System.Windows.Forms.Label()
        Me.txt_fld7 = New System.Windows.Forms.MaskedTextBox()
        Me.txt_fld6 = New System.Windows.Forms.MaskedTextBox()
        Me.SuspendLayout()
        '
        'chk_fromleft
        '
        Me.chk_fromleft.AutoSize = True
        Me.chk_fromleft.Location = New System.Drawing.Point(178, 73)
        Me.chk_fromleft.Name = "chk_fromleft"
        Me.chk_fromleft.Size = New System.Drawing.Size(126, 17)
        Me.chk_fromleft.TabIndex = 8
        Me.chk_fromleft.Text = "Show from Anywhere"
        Me.chk_fromleft.UseVisualStyleBackColor = True
        '
        'btn_exit
        '
        Me.btn_exit.BackColor = System.Drawing.Color.Sienna
        Me.btn_exit.ForeColor = System.Drawing.Color.White
        Me.btn_exit.Location = New System.Drawing.Point(98, 69)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(74, 23)
        Me.btn_exit.TabIndex = 7
        Me.btn_exit.Text = "Exit"
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'lblfld5
        '
        Me.lblfld5.AutoSize = True
        Me.lblfld5.Location = New System.Drawing.Point(345, 29)
        Me.lblfld5.Name = "lblfld5"
        Me.lblfld5.Size = New System.Drawing.Size(39, 13)
        Me.lblfld5.TabIndex = 94
        Me.lblfld5.Text = "Label5"
        Me.lblfld5.Visible = False
        '
        'lblfld4
        '
        Me.lblfld4.AutoSize = True
        Me.lblfld4.Location = New System.Drawing.Point(286, 27)
        Me.lblfld4.Name = "lblfld4"
        Me.lblfld4.Size = New System.Drawing.Size(39, 13)
        Me.lblfld4.TabIndex = 93
        Me.lblfld4.Text = "Label4"
        Me.lblfld4.Visible = False
        '
        'lblfld3
        '
        Me.lblfld3.AutoSize = True
        Me.lblfld3.Location = New System.Drawing.Point(195, 28)
        Me.lblfld3.Name = "lblfld3"
        Me.lblfld3.Size = New System.Drawing.Size(39, 13)
        Me.lblfld3.TabIndex = 92
        Me.lblfld3.Text = "Label3"
        Me.lblfld3.Visible = False
        '
        'lblfld2
        '
        Me.lblfld2.AutoSize = True
        Me.lblfld2.Location = New System.Drawing.Point(106, 27)
        Me.lblfld2.Name = "lblfld2"
        Me.lblfld2.Size = New System.Drawing.Size(39, 13)
        Me.lblfld2.TabIndex = 91
        Me.lblfld2.Text = "Label2"
        Me.lblfld2.Visible = False
        '
        'lblfld1
        '
        Me.lblfld1.AutoSize = True
        Me.lblfld1.Location = New System.Drawing.Point(16, 25)
        Me.lblfld1.Name = "lblfld1"
        Me.lblfld1.Size = New System.Drawing.Size(39, 13)
        Me.lblfld1.TabIndex = 90
        Me.lblfld1.Text = "Label1"
        Me.lblfld1.Visible = False
        '
        'bt_find
        '
        Me.bt_find.BackColor = System.Drawing.Color.Sienna
        Me.bt_find.ForeColor = System.Drawing.Color.White
        Me.bt_find.Location = New System.Drawing.Point(18, 69)
        Me.bt_find.Name = "bt_find"
        Me.bt_find.Size = New System.Drawing.Size(74, 23)
        Me.bt_find.TabIndex = 6
        Me.bt_find.Text = "Find"
        Me.bt_find.UseVisualStyleBackColor = False
        '
        'txt_fld5
        '
        Me.txt_fld5.Location = New System.Drawing.Point(348, 45)
        Me.txt_fld5.Name = "txt_fld5"
        Me.txt_fld5.Size = New System.Drawing.Size(59, 20)
        Me.txt_fld5.TabIndex = 4
        Me.txt_fld5.Visible = False
        '
        'txt_fld3
        '
        Me.txt_fld3.Location = New System.Drawing.Point(178, 45)
        Me.txt_fld3.Name = "txt_fld3"
        Me.txt_fld3.Size = New System.Drawing.Size(74, 20)
        Me.txt_fld3.TabIndex = 2
        Me.txt_fld3.Visible = False
        '
        'txt_fld2
        '
        Me.txt_fld2.Location = New System.Drawing.Point(98, 45)
        Me.txt_fld2.Name = "txt_fld2"
        Me.txt_fld2.Size = New System.Drawing.Size(74, 20)
        Me.txt_fld2.TabIndex = 1
        Me.txt_fld2.Visible = False
        '
        'txt_fld1
        '
        Me.txt_fld1.Location = New System.Drawing.Point(18, 45)
        Me.txt_fld1.Name = "txt_fld1"
        Me.txt_fld1.Size = New System.Drawing.Size(74, 20)
        Me.txt_fld1.TabIndex = 0
        Me.txt_fld1.Visible = False
        '
        'lst_show
        '
        Me.lst_show.BackColor = System.Drawing.Color.PapayaWhip
        Me.lst_show.FullRowSelect = True
        Me.lst_show.GridLines = True
        Me.lst_show.Location = New System.Drawing.Point(18, 97)
        Me.lst_show.Name = "lst_show"
        Me.lst_show.Size = New System.Drawing.Size(464, 520)
        Me.lst_show.TabIndex = 9
        Me.lst_show.UseCompatibleStateImageBehavior = False
        Me.lst_show.View = System.Windows.Forms.View.Details
        '
        'lblfld6
        '
        Me.lblfld6.AutoSize = True
        Me.lblfld6.Location = New System.Drawing.Point(16, 6)
        Me.lblfld6.Name = "lblfld6"
        Me.lblfld6.Size = New System.Drawing.Size(39, 13)
        Me.lblfld6.TabIndex = 97
        Me.lblfld6.Text = "Label6"
        Me.lblfld6.Visible = False
        '
        'txt_fld4
        '
        Me.txt_fld4.Location = New System.Drawing.Point(268, 45)
        Me.txt_fld4.Mask = "##/##/####"
        Me.txt_fld4.Name = "txt_fld4"
        Me.txt_fld4.Size = New System.Drawing.Size(74, 20)
        Me.txt_fld4.TabIndex = 3
        '
        'lblfld7
        '
        Me.lblfld7.AutoSize = True
        Me.lblfld7.Location = New System.Drawing.Point(221, 6)
        Me.lblfld7.Name = "lblfld7"
        Me.lblfld7.Size = New System.Drawing.Size(39, 13)
        Me.lblfld7.TabIndex = 98
        Me.lblfld7.Text = "Label1"
        '
        'txt_fld7
        '
        Me.txt_fld7.Location = New System.Drawing.Point(290, 2)
        Me.txt_fld7.Mask = "##/##/####"
        Me.txt_fld7.Name = "txt_fld7"
        Me.txt_fld7.Size = New System.Drawing.Size(65, 20)
        Me.txt_fld7.TabIndex = 100
        '
        'txt_fld6
        '
        Me.txt_fld6.Location = New System.Drawing.Point(82, 2)
        Me.txt_fld6.Mask = "##/##/####"
        Me.txt_fld6.Name = "txt_fld6"
        Me.txt_fld6.Size = New System.Drawing.Size(74, 20)
        Me.txt_fld6.TabIndex = 101
        '
        'frm_helpwindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(499, 626)
        Me.Controls.Add(Me.txt_fld6)
        Me.Controls.Add(Me.txt_fld7)
        Me.Controls.Add(Me.lblfld7)
        Me.Controls.Add(Me.txt_fld4)
        Me.Controls.Add(Me.lst_show)
        Me.Controls.Add(Me.lblfld6)
        Me.Controls.Add(Me.chk_fromleft)
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.lblfld5)
        Me.Controls.Add(Me.lblfld4)
        Me.Controls.Add(Me.lblfld3)
        Me.Controls.Add(Me.lblfld2)
        Me.Controls.Add(Me.lblfld1)
        Me.Controls.Add(Me.bt_find)
        Me.Controls.Add(Me.txt_fld5)
        Me.Controls.Add(Me.txt_fld3)
        Me.Controls.Add(Me.txt_fld2)
        Me.Controls.Add(Me.txt_fld1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_helpwindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CDMS"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk_fromleft As System.Windows.Forms.CheckBox
    Friend WithEvents btn_exit As System.Windows.Forms.Button
    Friend WithEvents lblfld5 As System.Windows.Forms.Label
    Friend WithEvents lblfld4 As System.Windows.Forms.Label
    Friend WithEvents lblfld3 As System.Windows.Forms.Label
    Friend WithEvents lblfld2 As System.Windows.Forms.Label
    Friend WithEvents lblfld1 As System.Windows.Forms.Label
    Friend WithEvents bt_find As System.Windows.Forms.Button
    Friend WithEvents txt_fld5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_fld3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_fld2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_fld1 As System.Windows.Forms.TextBox
    Friend WithEvents lst_show As System.Windows.Forms.ListView
    Friend WithEvents lblfld6 As System.Windows.Forms.Label
    Friend WithEvents txt_fld4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblfld7 As System.Windows.Forms.Label
    Friend WithEvents txt_fld7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_fld6 As System.Windows.Forms.MaskedTextBox

End Class
