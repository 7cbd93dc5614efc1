Public Class frm_uninstall
    Inherits System.Windows.Forms.Form
End Class
