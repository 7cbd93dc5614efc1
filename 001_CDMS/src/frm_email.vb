' Builds and sends an HTML email over SMTP to addresses chosen in a checked list. On load it calls
' connection, fills the list from contact rows whose email is not empty, and pre-fills the Gmail
' host and port 587. Item 0, "All", copies its check state onto every other row. Browse keeps the
' full path of the chosen file in strattach, while the textbox shows only the file name. Send
' validates the input, joins the checked addresses with commas, sets up the shared client and
' message fields, and sends. Search replaces the list with checked entries taken from arr_email.
Imports System.Net.Mail
Imports System.Data.OleDb
Imports Scripting
Public Class frm_email
    ''' <summary>
    ''' Every send reuses this one client and one message, so the recipients and attachments are
    ''' cleared before each use.
    ''' </summary>
    Dim SmtpServer As New SmtpClient()
    Dim mail As New MailMessage()


    Private Sub frm_email_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Left = 20
        Me.Top = 83
    End Sub

    Private Sub frm_email_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call connection()
        Call fill_email()
        txt_portno.Text = 587
        txt_hostname.Text = "smtp.gmail.com"
    End Sub
    ''' <summary>
    ''' Index 0 is reserved for "All", so address rows start at index 1, and the other handlers loop
    ''' from 1 for that reason.
    ''' </summary>
    Sub fill_email()
        Dim ds As New DataSet
        Dim str As String = "Select * from contact where email <>''"
        ds = New DataSet
        ds = Getdata(str)
        lst_name.Items.Clear()
        lst_name.Items.Add("All")
        If ds.Tables(0).Rows.Count > 0 Then
            For l = 0 To ds.Tables(0).Rows.Count - 1
                ' Appending "" turns a DBNull email into an empty string instead of throwing.
                lst_name.Items.Add(ds.Tables(0).Rows(l).Item("email") & "")
            Next
        End If
        ds.Clear()
        ds.Dispose()
    End Sub
    ''' <summary>
    ''' Only a change to row 0 cascades. SetItemCheckState on rows 1 and up raises this event again,
    ''' but with a nonzero index, so nothing repeats.
    ''' </summary>
    Private Sub lst_name_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lst_name.ItemCheck
        If e.Index = 0 Then

            If e.NewValue = CheckState.Checked Then

                For i As Integer = 1 To lst_name.Items.Count - 1
                    lst_name.SetItemCheckState(i, CheckState.Checked)
                Next
            ElseIf e.NewValue = CheckState.Unchecked Then

                For i As Integer = 1 To lst_name.Items.Count - 1
                    lst_name.SetItemCheckState(i, CheckState.Unchecked)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only txt_attc is emptied here; strattach keeps its path, but send adds an attachment only
    ''' when txt_attc is not empty.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        txt_sub.Text = ""
        txt_body.Text = ""
        txt_attc.Text = ""
        txt_from.Text = ""
        txt_pwd.Text = ""
        txt_sub.Focus()
    End Sub
    Private Sub btn_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_send.Click
        Dim I As Integer
        Dim chk As Integer
        Dim Str As String
        Dim att As String
        Dim subs As Integer
        Dim reg As String
        Dim att_file As Attachment

        Try
            Str = ""
            att = ""

            ' chk stays 0 unless an address row at index 1 or higher is checked. A checked "All"
            ' row counts only through the rows it checked.
            For I = 1 To lst_name.Items.Count - 1
                If lst_name.GetItemChecked(I) = True Then
                    chk = 1
                    Exit For
                End If
            Next I
            If chk = 0 Then
                MsgBox("check at least 1 id to send an email")
                Exit Sub
            End If
            If Check_Empty() = True Then
                Exit Sub
            End If
            reg = ""
            reg = Microsoft.VisualBasic.Right(txt_from.Text, 9)
            If reg <> "gmail.com" Then
                MessageBox.Show("from email id must be of gmail.com")
                Exit Sub
            End If

            ' With a@x and b@y checked, Str becomes "a@x,b@y,". subs is the length minus 1, so
            ' Left drops the trailing comma before the comma-separated list is added to To.
            For I = 1 To lst_name.Items.Count - 1
                If lst_name.GetItemChecked(I) = True Then
                    Str = Str & lst_name.Items.Item(I).ToString

                    Str = Str & ","
                End If

            Next I
            subs = Len(Str)
            subs = subs - 1

            SmtpServer.Credentials = New System.Net.NetworkCredential(txt_from.Text, txt_pwd.Text)
            SmtpServer.Host() = Trim(txt_hostname.Text)
            ' Assigning the text to Port converts it to Integer. Non-numeric text throws, and the
            ' Catch below shows the error.
            If Trim(txt_portno.Text) <> "" Then
                SmtpServer.Port() = Trim(txt_portno.Text)
            End If

            ' If either field is blank, host and port both fall back to the Gmail defaults,
            ' replacing whatever the other field held.
            If Trim(txt_portno.Text) = "" Or Trim(txt_hostname.Text) = "" Then
                SmtpServer.Host() = "smtp.gmail.com"
                SmtpServer.Port() = 587

            End If

            mail.To.Clear()
            mail.To.Add(Microsoft.VisualBasic.Left(Str, subs))

            mail.From = New MailAddress(txt_from.Text)

            mail.Subject = Trim(txt_sub.Text)

            mail.IsBodyHtml = True

            SmtpServer.EnableSsl = True
            att = Trim(txt_attc.Text)

            mail.Body = Trim(txt_body.Text)

            mail.Attachments.Clear()
            If txt_attc.Text <> "" Then
                ' The attachment is built from strattach, the full path, not from txt_attc, which
                ' holds only the file name.
                att_file = New Attachment(strattach)
                mail.Attachments.Add(att_file)

            End If

            SmtpServer.Send(mail)
            MessageBox.Show("Message Send Successfully..")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs whether the send succeeded or failed: disposing releases each attachment's
            ' file, and clearing leaves the shared message empty for the next send.
            For Each a As Attachment In mail.Attachments
                a.Dispose()
            Next
            mail.Attachments.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when From, Password, Subject or Body is blank after trimming, and lists the
    ''' blank fields in one numbered message. A blank password and body give "1 .Password" and "2
    ''' .Body". t is always empty, so the message starts with a blank line.
    ''' </summary>
    Private Function Check_Empty() As Boolean
        Dim flag As Boolean
        Dim cnt As Integer
        Dim s As String = ""
        Dim t As String = ""
        s = ""

        If Trim(txt_from.Text) = "" Then

            cnt = cnt + 1
            s = s & cnt & " .From " & vbCrLf

            flag = True
        End If
        If Trim(txt_pwd.Text) = "" Then
            cnt = cnt + 1
            s = s & cnt & " .Password " & vbCrLf
            flag = True
        End If

        If Trim(txt_sub.Text) = "" Then
            cnt = cnt + 1
            s = s & cnt & " .Subject " & vbCrLf
            flag = True
        End If
        If Trim(txt_body.Text) = "" Then
            cnt = cnt + 1
            s = s & cnt & " .Body " & vbCrLf
            flag = True

        End If
        If flag = True Then
            MsgBox(t & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & s, MsgBoxStyle.Critical, "Empty")
        End If
        Return flag

    End Function
    Dim strFileName As String
    Dim strattach As String
    Private Sub Btn_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_browse.Click

        OpenFile()
    End Sub
    Dim pathname As String
    Dim temp_array1() As String
    Public Sub OpenFile()
        Dim MyDlg As New OpenFileDialog()
        Dim fs As New FileSystemObject
        MyDlg.Filter = "Rich Text Format (*.rtf)|*.rtf|Text Files (*.txt)|*.txt|Word Documents (*.doc;*.docx)|*.doc;*.docx|Image Files (*.bmp;*.jpg;*.gif)|*.bmp;*.jpg;*.gif|All Files(*.*)|*.*"
        ' FilterIndex counts from 1, so 3 preselects Word documents.
        MyDlg.FilterIndex = 3
        MyDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If MyDlg.ShowDialog = DialogResult.OK Then
            strattach = MyDlg.FileName()
        End If
        ' If the dialog is cancelled, strattach keeps the previous selection, and that selection
        ' is shown again.
        strFileName = strattach
        If strFileName <> "" Then
            ' Splits on "/" first. If there is no forward slash, the upper bound is 0, so it
            ' splits on "\" and keeps the last part: "C:\docs\a.txt" shows "a.txt". A path
            ' containing "/" is shown unchanged.
            temp_array1 = Split(strFileName, "/")
            If UBound(temp_array1) < 1 Then
                temp_array1 = Split(strFileName, "\")
                strFileName = temp_array1(UBound(temp_array1))
            End If
        End If

        txt_attc.Text = strFileName
    End Sub

    Dim attachcount As Integer
    Private Sub Btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_exit.Click
        Me.Close()
    End Sub

    Private Sub txt_sub_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sub.KeyPress
        ' Enter becomes a Tab keystroke that moves focus onward. A single quote, Chr(39), is
        ' swallowed.
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        If e.KeyChar = Chr(39) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_body_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_body.KeyPress
        ' Same key handling as the subject box: Enter moves focus, and a single quote is dropped.
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        If e.KeyChar = Chr(39) Then
            e.Handled = True
        End If
    End Sub

    Private Sub btn_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_search.Click
        frm_search.ShowDialog()
        frm_search.Dispose()

        lst_name.Items.Clear()
        lst_name.Items.Add("All")
        ' The loop stops at UBound - 1, so the element at the upper bound is not listed. Each
        ' added row is checked at i + 1 because "All" holds index 0.
        For i = 0 To UBound(arr_email) - 1
            lst_name.Items.Add(arr_email(i))
            lst_name.SetItemCheckState(i + 1, CheckState.Checked)
        Next
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub
End Class
