Imports System.Data.SqlTypes
Imports Microsoft.Win32
Imports System.Data.SqlClient
Public Class frm_change_pwd
    ''' <summary>
    ''' Clears all three boxes each time the form loads, so no text from an earlier opening stays on
    ''' screen.
    ''' </summary>
    Private Sub frm_change_pwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txt_uname.Text = ""
        txt_old_pwd.Text = ""
        txt_new_pwd.Text = ""
    End Sub

    ''' <summary>
    ''' Pressing Enter sends a Tab to move focus to the next control, and a typed single quote is
    ''' swallowed so it never reaches the box. The user name and old password handlers below do the
    ''' same for their own boxes.
    ''' </summary>
    Private Sub txt_new_pwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_new_pwd.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_uname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_uname.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_old_pwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_old_pwd.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any of the three boxes is blank after trimming, and lists the missing
    ''' fields in order in one message. For example, an empty user name and an empty new password
    ''' give "1.User Name" and "2.New Password". msg1 stays empty, so the message starts with a
    ''' blank line.
    ''' </summary>
    Private Function Check_Empty() As Boolean
        Dim found As Boolean
        Dim cnt As Integer
        Dim str1 As String = "", msg1 As String = ""
        str1 = ""
        If Trim(txt_uname.Text) = "" Then
            cnt = cnt + 1
            str1 = str1 & CStr(cnt) & ".User Name" & vbCrLf
            found = True
        End If

        If Trim(txt_old_pwd.Text) = "" Then
            cnt = cnt + 1
            str1 = str1 & CStr(cnt) & ".Old Password" & vbCrLf
            found = True
        End If

        If Trim(txt_new_pwd.Text) = "" Then
            cnt = cnt + 1
            str1 = str1 & CStr(cnt) & ".New Password" & vbCrLf
            found = True
        End If

        If found = True Then
            MsgBox(msg1 & vbCrLf & "Please Enter Following Data" & vbCrLf & vbCrLf & str1, MsgBoxStyle.Critical, "Empty")
        End If
        Return found
    End Function

    ''' <summary>
    ''' Stops before any query runs if Check_Empty reports a blank field.
    ''' </summary>
    Private Sub btn_chng_pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_chng_pwd.Click
        If Check_Empty() = True Then
            Exit Sub
        End If
        Dim str As String = ""
        Dim ds As New DataSet
        ' Each quote is doubled so that quoted text stays inside the SQL string literal. A row
        ' matches only when the user name and the old password both match.
        str = "Select * from login where user_name='" & Replace(txt_uname.Text, "'", "''") & "' and pass_word='" & Replace(txt_old_pwd.Text, "'", "''") & "'"
        ds = New DataSet
        ds = Getdata(str)
        ' One or more matching rows count as a valid user. The update that follows is keyed on the
        ' user name alone.
        If ds.Tables(0).Rows.Count > 0 Then
            str = ""
            str = "update login set pass_word='" & Replace(txt_new_pwd.Text, "'", "''") & "' where user_name='" & Replace(txt_uname.Text, "'", "''") & "' "
            Call IUD(str)
            MessageBox.Show("Password change Successfully")
            ' Shows the login form but does not close this one, whose boxes are cleared next.
            frm_login.Show()
            txt_uname.Text = ""
            txt_old_pwd.Text = ""
            txt_new_pwd.Text = ""
        Else
            MessageBox.Show("Invalid User")
            txt_uname.Text = ""
            txt_old_pwd.Text = ""
            txt_new_pwd.Text = ""
            ' Leaving here means the dataset cleanup at the end of the method does not run.
            Exit Sub
        End If

        ds.Clear()
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Closes the form without changing any data.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
