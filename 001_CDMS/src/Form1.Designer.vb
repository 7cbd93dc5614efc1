<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.pic_preview = New System.Windows.Forms.PictureBox()
        Me.btn_capture = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        CType(Me.pic_preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_preview
        '
        Me.pic_preview.BackColor = System.Drawing.Color.Black
        Me.pic_preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_preview.Location = New System.Drawing.Point(12, 12)
        Me.pic_preview.Name = "pic_preview"
        Me.pic_preview.Size = New System.Drawing.Size(320, 240)
        Me.pic_preview.TabIndex = 0
        Me.pic_preview.TabStop = False
        '
        'btn_capture
        '
        Me.btn_capture.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_capture.Location = New System.Drawing.Point(90, 262)
        Me.btn_capture.Name = "btn_capture"
        Me.btn_capture.Size = New System.Drawing.Size(75, 23)
        Me.btn_capture.TabIndex = 1
        Me.btn_capture.Text = "&CAPTURE"
        Me.btn_capture.UseVisualStyleBackColor = False
        '
        'btn_exit
        '
        Me.btn_exit.BackColor = System.Drawing.Color.Goldenrod
        Me.btn_exit.Location = New System.Drawing.Point(180, 262)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(75, 23)
        Me.btn_exit.TabIndex = 2
        Me.btn_exit.Text = "&EXIT"
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(344, 297)
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.btn_capture)
        Me.Controls.Add(Me.pic_preview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profile Picture"
        CType(Me.pic_preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic_preview As System.Windows.Forms.PictureBox
    Friend WithEvents btn_capture As System.Windows.Forms.Button
    Friend WithEvents btn_exit As System.Windows.Forms.Button
End Class
