' Holds the form's shared state for Excel output, SMTP mail, database access and row tracking, and
' builds and disposes the form.
Imports System.Net.Mail

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Dim rp_flag As Boolean = False
    Dim ws As Excel.Worksheet
    ''' <summary>
    ''' Created as a field, so an Excel application instance starts whenever the form is
    ''' constructed.
    ''' </summary>
    Dim App_Excel As New Excel.Application

    Dim allowCoolMove As Boolean = False
    Dim myCoolPoint As New Point

    Dim SmtpServer As New SmtpClient
    Dim mail As New MailMessage
    Dim check_flag As Boolean = False

    Public mcon As New dbConnection
    Dim cur_col As Integer = 0
    Dim curr_rowno As Integer = -1
    Public dss As New DataSet
    Public curr_srno As Integer = 0
    Dim totaltest As Integer = 0
    ''' <summary>
    ''' VB bounds are inclusive, so this holds 101 strings, indices 0 to 100.
    ''' </summary>
    Dim tmp_arr(100) As String
    Dim prev_date As String = ""
    Dim prev_old_date As String = ""
    Dim flag_count As Integer = 0
    Dim checkup_group As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form always disposes, even if the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
End Class
