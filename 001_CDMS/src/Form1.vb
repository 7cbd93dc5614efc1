''' <summary>
''' Previews a video capture device inside pic_preview, saves one frame as the patient's profile
''' picture and records it in the database. Load creates an avicap32 capture window as a child of
''' pic_preview and connects it. When the connect message returns 0, the capture button is disabled
''' and no preview starts. The handle kept in hHwnd is used by every handler: capture grabs a frame
''' and writes it as a bitmap, and closing the form disconnects the driver and destroys the window.
''' Only a successful save leads to the two database updates, after which the form closes.
''' </summary>
Public Class Form1
    ' Profile photo of the patient in tmpp_regno: previews the capture driver that frm_login
    ' found (driver 0) and saves one frame under the startup folder's Uploads.
    Private Declare Function capCreateCaptureWindowA Lib "avicap32.dll" (ByVal lpszWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hWndParent As IntPtr, ByVal nID As Integer) As IntPtr
    ''' <summary>
    ''' The String overload passes the file path for the save message; the Integer one carries
    ''' numeric flags.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Private Declare Function DestroyWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean

    Private Const WM_CAP_DRIVER_CONNECT As Integer = &H40A
    Private Const WM_CAP_DRIVER_DISCONNECT As Integer = &H40B
    Private Const WM_CAP_FILE_SAVEDIBA As Integer = &H419
    Private Const WM_CAP_SET_PREVIEW As Integer = &H432
    Private Const WM_CAP_SET_PREVIEWRATE As Integer = &H434
    Private Const WM_CAP_SET_SCALE As Integer = &H435
    Private Const WM_CAP_GRAB_FRAME As Integer = &H43C
    Private Const WS_CHILD As Integer = &H40000000
    Private Const WS_VISIBLE As Integer = &H10000000

    Private hHwnd As IntPtr

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        hHwnd = capCreateCaptureWindowA("0", WS_VISIBLE Or WS_CHILD, 0, 0, pic_preview.Width, pic_preview.Height, pic_preview.Handle, 0)
        If SendMessage(hHwnd, WM_CAP_DRIVER_CONNECT, 0, 0) = 0 Then
            MessageBox.Show("No Capture Device Found")
            btn_capture.Enabled = False
            Exit Sub
        End If
        ' Scaling stretches frames to the window, and the preview rate is in milliseconds (66 ms,
        ' about 15 frames a second). Preview is switched on last, after these settings.
        SendMessage(hHwnd, WM_CAP_SET_SCALE, 1, 0)
        SendMessage(hHwnd, WM_CAP_SET_PREVIEWRATE, 66, 0)
        SendMessage(hHwnd, WM_CAP_SET_PREVIEW, 1, 0)
    End Sub

    Private Sub btn_capture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_capture.Click
        Dim pic_path As String = Application.StartupPath & "\Uploads\prof_" & tmpp_regno & ".bmp"
        Dim cmd As New OleDb.OleDbCommand

        SendMessage(hHwnd, WM_CAP_GRAB_FRAME, 0, 0)
        ' The save writes the frame just grabbed into the window. A 0 return means nothing was
        ' written, so the database is left untouched.
        If SendMessage(hHwnd, WM_CAP_FILE_SAVEDIBA, 0, pic_path) = 0 Then
            MessageBox.Show("Picture Not Saved")
            Exit Sub
        End If

        ' The path goes to the patient; today's appointments of the patient get the Profile tick.
        If con.State = ConnectionState.Closed Then con.Open()
        ' OleDb binds ? placeholders by position, so the parameters must be added in the order
        ' they appear in the SQL.
        cmd.Connection = con
        cmd.CommandText = "update Registration set prof_pic=? where reg_no=?"
        cmd.Parameters.AddWithValue("?", pic_path)
        cmd.Parameters.AddWithValue("?", tmpp_regno)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("update Appointment set prof_pic='Y' where appmt_regno=? and appmt_date=?", con)
        cmd.Parameters.AddWithValue("?", tmpp_regno)
        cmd.Parameters.AddWithValue("?", Insert_Date(global_date))
        cmd.ExecuteNonQuery()
        Me.Close()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SendMessage(hHwnd, WM_CAP_DRIVER_DISCONNECT, 0, 0)
        DestroyWindow(hHwnd)
    End Sub

End Class
