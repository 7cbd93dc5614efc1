<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoseMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrecautionMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenCheckupMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TypeMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoseQtyMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MedicineMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasterToolStripMenuItem, Me.NewToolStripMenuItem, Me.ExitToolStripMenuItem, Me.RegistrationToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoseMasterToolStripMenuItem, Me.TestMasterToolStripMenuItem, Me.PrecautionMasterToolStripMenuItem, Me.GenCheckupMasterToolStripMenuItem, Me.TypeMasterToolStripMenuItem, Me.DoseQtyMasterToolStripMenuItem, Me.MedicineMasterToolStripMenuItem})
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        resources.ApplyResources(Me.MasterToolStripMenuItem, "MasterToolStripMenuItem")
        '
        'DoseMasterToolStripMenuItem
        '
        Me.DoseMasterToolStripMenuItem.Name = "DoseMasterToolStripMenuItem"
        resources.ApplyResources(Me.DoseMasterToolStripMenuItem, "DoseMasterToolStripMenuItem")
        '
        'TestMasterToolStripMenuItem
        '
        Me.TestMasterToolStripMenuItem.Name = "TestMasterToolStripMenuItem"
        resources.ApplyResources(Me.TestMasterToolStripMenuItem, "TestMasterToolStripMenuItem")
        '
        'PrecautionMasterToolStripMenuItem
        '
        Me.PrecautionMasterToolStripMenuItem.Name = "PrecautionMasterToolStripMenuItem"
        resources.ApplyResources(Me.PrecautionMasterToolStripMenuItem, "PrecautionMasterToolStripMenuItem")
        '
        'GenCheckupMasterToolStripMenuItem
        '
        Me.GenCheckupMasterToolStripMenuItem.Name = "GenCheckupMasterToolStripMenuItem"
        resources.ApplyResources(Me.GenCheckupMasterToolStripMenuItem, "GenCheckupMasterToolStripMenuItem")
        '
        'TypeMasterToolStripMenuItem
        '
        Me.TypeMasterToolStripMenuItem.Name = "TypeMasterToolStripMenuItem"
        resources.ApplyResources(Me.TypeMasterToolStripMenuItem, "TypeMasterToolStripMenuItem")
        '
        'DoseQtyMasterToolStripMenuItem
        '
        Me.DoseQtyMasterToolStripMenuItem.Name = "DoseQtyMasterToolStripMenuItem"
        resources.ApplyResources(Me.DoseQtyMasterToolStripMenuItem, "DoseQtyMasterToolStripMenuItem")
        '
        'MedicineMasterToolStripMenuItem
        '
        Me.MedicineMasterToolStripMenuItem.Name = "MedicineMasterToolStripMenuItem"
        resources.ApplyResources(Me.MedicineMasterToolStripMenuItem, "MedicineMasterToolStripMenuItem")
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'RegistrationToolStripMenuItem
        '
        Me.RegistrationToolStripMenuItem.Name = "RegistrationToolStripMenuItem"
        resources.ApplyResources(Me.RegistrationToolStripMenuItem, "RegistrationToolStripMenuItem")
        '
        'MDI
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MDI"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedicineMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoseMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrecautionMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenCheckupMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TypeMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoseQtyMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
