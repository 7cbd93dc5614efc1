''' <summary>
''' Ends the whole application as soon as this form loads, via Application.Exit.
''' </summary>
Public Class frm_exit

    Private Sub frm_exit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.Exit()
    End Sub

End Class
