Imports System.Security.Cryptography
Imports System.Data.SqlClient.SqlConnection
Imports System.Drawing.Printing
Imports System
Imports System.Reflection.Missing


Partial Public Class frm_AddressPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepare is disabled while the report is built so it cannot run twice. A set check_flag is
    ''' read as failure: it is cleared and Prepare is enabled again for another try. Otherwise View
    ''' and Print become available and Prepare stays off.
    ''' </summary>
    Private Sub btn_prepare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prepare.Click
        btn_prepare.Enabled = False
        If opt_label.Checked = True Then
            print_stickers()
        Else
            Print_Data()
        End If

        If check_flag = True Then
            MessageBox.Show("Report Not Prepare")
            check_flag = False
            btn_prepare.Enabled = True
            Exit Sub
        End If

        MessageBox.Show("Report Prepare")

        btn_view.Enabled = True
        btn_print.Enabled = True
        btn_prepare.Enabled = False
        btn_view.Focus()

    End Sub

    ''' <summary>
    ''' View hands the report over by making Excel visible, then closes the form. On any error the
    ''' message is shown and the form stays open.
    ''' </summary>
    Private Sub btn_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_view.Click
        Try
            App_Excel.Visible = True
            btn_view.Enabled = False
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both branches make Excel visible before its print dialog is shown. After the dialog both
    ''' buttons are turned off and the form closes.
    ''' </summary>
    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try
            If App_Excel.Visible = True Then
                App_Excel.Dialogs(Excel.XlBuiltInDialog.xlDialogPrint).Show()
            Else
                App_Excel.Visible = True
                App_Excel.Dialogs(Excel.XlBuiltInDialog.xlDialogPrint).Show()
            End If
            btn_print.Enabled = False
            btn_view.Enabled = False
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 needs each of these lists to hold at least one item; otherwise it
    ''' throws.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        txt_blood.SelectedIndex = 0
        txt_city.SelectedIndex = 0
        txt_country.SelectedIndex = 0
        txt_state.SelectedIndex = 0
        txt_name.Text = ""
        cmb_cat.SelectedIndex = 0

        btn_prepare.Enabled = True
        btn_print.Enabled = False
        btn_view.Enabled = False
        Me.Close()
    End Sub
End Class
