' Handles the new-record form's title, age and print controls: Enter in the title box advances
' focus, choosing a title sets the gender, and printing fills the prescription report before
' showing Excel.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Security.Cryptography


Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Private Sub cmb_inital_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_inital.KeyPress


        ' Enter (character 13) is turned into a Tab keystroke, so focus moves to the next control.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            SendKeys.Send(vbTab)

        End If

    End Sub

    Private Sub cmb_inital_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_inital.SelectedIndexChanged

        ' Only these exact trimmed titles set the gender; any other text leaves cmb_gender
        ' unchanged.
        If Trim(cmb_inital.Text) = "Mr." Or Trim(cmb_inital.Text) = "Mst." Then
            cmb_gender.Text = "Male"

        End If

        If Trim(cmb_inital.Text) = "Ms." Or Trim(cmb_inital.Text) = "Mrs." Or Trim(cmb_inital.Text) = "Baby." Then
            cmb_gender.Text = "Female"

        End If

    End Sub

    Private Sub txt_age_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_age.Validating
        ' Runs the gender handler directly, passing Nothing as sender and event args.
        cmb_gender_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    Private Sub btn_pris_prnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pris_prnt.Click
        ' A blank or all-space registration number stops here, before any report is filled.
        If Trim(txt_regno.Text) = "" Then
            Exit Sub
        End If
        REport_fill_presciption()
        ' With no record the fill sets check_flag and saves nothing: clear it and show no Excel.
        If check_flag Then check_flag = False : Exit Sub
        App_Excel.Visible = True
    End Sub

End Class
