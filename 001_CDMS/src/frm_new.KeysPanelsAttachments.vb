' Handles keyboard, mouse, grid and painting events for the patient and appointment form. Most
' text boxes swallow the apostrophe and turn Enter into Tab so entry moves from field to field.
' The pop-up panels for history, checkups, tests and attachments are dragged using the shared
' allowCoolMove and myCoolPoint values; these handlers only read and clear them, so a drag moves a
' panel only after something else has set them. Grid EditingControlShowing handlers attach one
' shared TextBox_KeyPress filter and set gridname, which that filter switches on to pick its
' column rules. The To times are checked against their paired From times, and the tab strip is
' painted by hand.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Globalization
Imports System.Data.Common
Imports System.Array
Imports System.Data.OleDb
Imports System.Management

Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting e.Handled for the apostrophe stops the character from reaching the text box. Enter
    ''' is not suppressed, but SendKeys queues a Tab so focus moves to the next control in tab
    ''' order. Most key handlers below repeat this pair of rules.
    ''' </summary>
    Private Sub txt_pname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_pno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    Private Sub txt_pphno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Every key starts out rejected and is then let through by the rules that follow, with later
    ''' rules overriding earlier ones. The net accepted set is digits, '-', space and Backspace. For
    ''' example '7' passes the range check, '.' passes it but is blocked again further down, and '('
    ''' is never accepted.
    ''' </summary>
    Private Sub txt_ptcontactno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_ptcontactno.KeyPress
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = False
        End If
        ' In character order the range from '-' to '9' covers '-', '.', '/' and '0' to '9', which
        ' is why '.' and '/' are blocked again below.
        If (e.KeyChar >= "-" And e.KeyChar <= "9") Then
            e.Handled = False
        End If


        If (e.KeyChar = " ") Then
            e.Handled = False
        End If

        If (e.KeyChar >= "(" And e.KeyChar <= ")") Then
            e.Handled = True
        End If
        If e.KeyChar = "." Then
            e.Handled = True
        End If
        If e.KeyChar = "/" Then
            e.Handled = True
        End If
        If e.KeyChar = "'" Then
            e.Handled = True
        End If

        ' Enter was rejected at the top, but the Tab is still sent, so focus advances without a
        ' carriage return reaching the box.
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txt_ptemailid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_ptemailid.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_ptid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_ptid.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' When Enter is pressed on a name that is not blank, callpatient_appmt runs before the Tab is
    ''' queued, so the lookup finishes before focus moves. A name made only of spaces skips the
    ''' lookup.
    ''' </summary>
    Private Sub txt_ptname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_ptname.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            If Trim(txt_ptname.Text) <> "" Then
                callpatient_appmt()
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_symptoms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_symptoms.KeyPress
        ' msave is set on every keystroke before any filtering, so even a blocked apostrophe or an
        ' Enter sets it.
        msave = 1
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_toeve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_toeve.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' When the name is not blank, btn_save_reg_Click is called with Nothing for both arguments, so
    ''' the registration is saved exactly as if the save button had been clicked. Unchecking
    ''' rb_family afterwards means a later click on it is a real change and raises CheckedChanged
    ''' again.
    ''' </summary>
    Private Sub btn_okfamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_okfamily.Click

        If Not Trim(txt_name.Text) = "" And Trim(cmb_gender.Text <> "") Then
            Call btn_save_reg_Click(Nothing, Nothing)
        End If
        gp_family.Visible = False
        rb_family.Checked = False

    End Sub

    Private Sub btn_okpast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_okpast.Click

        If Not Trim(txt_name.Text) = "" And Trim(cmb_gender.Text <> "") Then
            Call btn_save_reg_Click(Nothing, Nothing)
        End If
        gp_past.Visible = False
        rb_past.Checked = False

    End Sub

    ''' <summary>
    ''' The new location is the old location plus the cursor position inside the panel, minus the
    ''' grab offset. For example, a panel at (100,50) grabbed at (10,5), with the mouse now at
    ''' (25,8), moves to (115,53), which keeps the grab point under the cursor.
    ''' </summary>
    Private Sub gp_past_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_past.MouseMove
        If allowCoolMove = True Then
            gp_past.Location = New Point((gp_past.Location.X + e.X) - myCoolPoint.X, (gp_past.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    ''' <summary>
    ''' Releasing the button ends the drag, restores the cursor, and leaves the panel above its
    ''' siblings.
    ''' </summary>
    Private Sub gp_past_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_past.MouseUp

        allowCoolMove = False
        Cursor = Cursors.Default
        gp_past.BringToFront()
    End Sub

    ''' <summary>
    ''' This uses the same offset formula as the past-history panel, applied to gp_family.
    ''' </summary>
    Private Sub gp_family_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_family.MouseMove
        If allowCoolMove = True Then
            gp_family.Location = New Point((gp_family.Location.X + e.X) - myCoolPoint.X, (gp_family.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub gp_family_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_family.MouseUp

        allowCoolMove = False
        Cursor = Cursors.Default
        gp_family.BringToFront()
    End Sub


    ''' <summary>
    ''' This uses the same drag rule for the checkup panel.
    ''' </summary>
    Private Sub gp_checkup_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_checkup.MouseMove
        If allowCoolMove = True Then
            gp_checkup.Location = New Point((gp_checkup.Location.X + e.X) - myCoolPoint.X, (gp_checkup.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub gp_checkup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_checkup.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_checkup.BringToFront()

    End Sub

    Private Sub gp_test_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_test.MouseMove
        If allowCoolMove = True Then
            gp_test.Location = New Point((gp_test.Location.X + e.X) - myCoolPoint.X, (gp_test.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub gp_test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_test.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_test.BringToFront()
    End Sub

    ''' <summary>
    ''' Because the DataError event has a handler, the grid does not show its default error dialog
    ''' for cell values it cannot convert. The empty body does nothing further.
    ''' </summary>
    Private Sub dgv_medicine_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_medicine.DataError
    End Sub

    ''' <summary>
    ''' Only columns 1, 3 and 8 get the key filter. The grid reuses its editing control from one
    ''' edit to the next, so the handler is removed before it is added; without the removal, it
    ''' would be attached again on every edit and run several times per key. gridname tells
    ''' TextBox_KeyPress which grid's column rules to apply.
    ''' </summary>
    Private Sub dgv_medicine_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_medicine.EditingControlShowing
        If (dgv_medicine.CurrentCell.ColumnIndex = 1 Or dgv_medicine.CurrentCell.ColumnIndex = 8 Or dgv_medicine.CurrentCell.ColumnIndex = 3) And (Not e.Control Is Nothing) Then
            Dim tb As TextBox = CType(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf TextBox_KeyPress
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPress
            gridname = "medicine"
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Clicking in the medicine grid raises the prescription panel above the other pop-up panels.
    ''' </summary>
    Private Sub dgv_medicine_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_medicine.MouseUp
        gp_prescptn.BringToFront()

    End Sub

    ''' <summary>
    ''' Moving the mouse over the test grid moves its containing panel, gp_test, using the same
    ''' offset formula as dragging the panel itself.
    ''' </summary>
    Private Sub dgv_new_test_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_new_test.MouseMove
        If allowCoolMove = True Then
            gp_test.Location = New Point((gp_test.Location.X + e.X) - myCoolPoint.X, (gp_test.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub dgv_new_test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_new_test.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_test.BringToFront()
    End Sub

    ''' <summary>
    ''' Unlike most text boxes, this one has no Enter-to-Tab step, so Enter reaches the box as
    ''' typed. msave is set on every key.
    ''' </summary>
    Private Sub txt_familyhistory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_familyhistory.KeyPress
        msave = 1
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Moving the mouse over the history text drags gp_family, the panel that holds it.
    ''' </summary>
    Private Sub txt_familyhistory_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_familyhistory.MouseMove
        If allowCoolMove = True Then
            gp_family.Location = New Point((gp_family.Location.X + e.X) - myCoolPoint.X, (gp_family.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub txt_familyhistory_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_familyhistory.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_family.BringToFront()
    End Sub

    ''' <summary>
    ''' This follows the same rules as the family history box: msave is set, the apostrophe is
    ''' blocked, and there is no Tab on Enter.
    ''' </summary>
    Private Sub txt_pasthistory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_pasthistory.KeyPress
        msave = 1
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Moving the mouse over the history text drags the containing gp_past panel.
    ''' </summary>
    Private Sub txt_pasthistory_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_pasthistory.MouseMove
        If allowCoolMove = True Then
            gp_past.Location = New Point((gp_past.Location.X + e.X) - myCoolPoint.X, (gp_past.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub txt_pasthistory_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_pasthistory.MouseUp

        allowCoolMove = False
        Cursor = Cursors.Default
        gp_past.BringToFront()
    End Sub

    ''' <summary>
    ''' The row's id in column 5 and its checkbox in column 8 are read on every end-edit, whichever
    ''' column changed. A write happens only when column 8 was edited and the selected shift equals
    ''' global_shift. The checkbox becomes "T" or "F" and is concatenated into the UPDATE text
    ''' passed to IUD; for example, ticking row id 42 produces Update Appointment set appmt_join='T'
    ''' where appmt_id=42.
    ''' </summary>
    Private Sub dgv_today_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_today.CellEndEdit
        Dim appmtid As Integer = dgv_today.CurrentRow.Cells(5).Value
        Dim cmd As New SqlClient.SqlCommand
        Dim sqlstr As String
        Dim jn As String
        If dgv_today.CurrentRow.Cells(8).Value = True Then
            jn = "T"
        Else
            jn = "F"
        End If
        If e.ColumnIndex = 8 And Trim(cmb_shift.Text) = global_shift Then
            ' A blank patient name in column 1 stops the update after the message, so the checkbox
            ' change is not written.
            If Trim(dgv_today.CurrentRow.Cells(1).Value) = "" Then
                MessageBox.Show("Please Enter Patient Name")
                Exit Sub
            End If
            sqlstr = "Update Appointment set appmt_join='" & jn & "' where appmt_id=" & appmtid & ""
            IUD(sqlstr)

        End If

    End Sub

    Private Sub btn_browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_browse.Click
        Call OpenFile()

    End Sub

    ''' <summary>
    ''' Only a double-click on column 1 opens anything, and the cell's text is passed unchanged to
    ''' Open_Files as the file path.
    ''' </summary>
    Private Sub dgv_attachment_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_attachment.CellDoubleClick
        If e.ColumnIndex = 1 Then
            Dim path As String = dgv_attachment.CurrentRow.Cells(1).Value
            Open_Files(path)
        End If

    End Sub

    ''' <summary>
    ''' This uses the same drag rule for the attachment panel.
    ''' </summary>
    Private Sub gp_attachement_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_attachement.MouseMove
        If allowCoolMove = True Then
            gp_attachement.Location = New Point((gp_attachement.Location.X + e.X) - myCoolPoint.X, (gp_attachement.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub gp_attachement_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_attachement.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_attachement.BringToFront()
    End Sub

    ''' <summary>
    ''' Moving the mouse over the attachment grid drags its containing gp_attachement panel.
    ''' </summary>
    Private Sub dgv_attachment_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_attachment.MouseMove
        If allowCoolMove = True Then
            gp_attachement.Location = New Point((gp_attachement.Location.X + e.X) - myCoolPoint.X, (gp_attachement.Location.Y + e.Y) - myCoolPoint.Y)
        End If
    End Sub

    Private Sub dgv_attachment_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_attachment.MouseUp
        allowCoolMove = False
        Cursor = Cursors.Default
        gp_attachement.BringToFront()
    End Sub

    ''' <summary>
    ''' msave is set on both checking and unchecking. Only checking shows the panel and brings it to
    ''' the front.
    ''' </summary>
    Private Sub rb_attach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_attach.CheckedChanged
        msave = 1
        If rb_attach.Checked = True Then
            gp_attachement.Visible = True
            gp_attachement.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Setting rb_attach.Checked to False raises rb_attach_CheckedChanged, which sets msave to 1
    ''' after the save above has already run.
    ''' </summary>
    Private Sub btn_okattach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_okattach.Click
        If Not Trim(txt_name.Text) = "" And Trim(cmb_gender.Text <> "") Then
            Call btn_save_reg_Click(Nothing, Nothing)
        End If
        gp_attachement.Visible = False
        rb_attach.Checked = False

    End Sub

    Private Sub txt_address_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_address.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_emailid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_emailid.KeyPress
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' This shared filter is attached to the grids' editing text boxes. It branches on gridname and
    ''' then on the current column, because one editing control serves every column of a grid. A
    ''' gridname value that matches no case leaves every key alone. In the test grid, column 4 is
    ''' attached in dgv_new_test_EditingControlShowing but matches no rule here, so its keys pass
    ''' unfiltered.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Select Case gridname
            Case "medicine"
                If dgv_medicine.CurrentCell.ColumnIndex = 1 Then
                    If e.KeyChar = "'" Then
                        e.Handled = True
                    End If
                End If
                If dgv_medicine.CurrentCell.ColumnIndex = 3 Then
                    If e.KeyChar = "'" Then
                        e.Handled = True
                    End If
                End If
                If dgv_medicine.CurrentCell.ColumnIndex = 8 Then
                    ' Char.IsControl lets Backspace and other control characters through, so the
                    ' column still accepts edits. For example 'a' is blocked and '5' passes.
                    If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
                        e.Handled = True
                    End If
                End If

            ' The "chkup" rules read dgv_other's current cell, and both column 0 and column 1
            ' block the apostrophe.
            Case "chkup"
                If dgv_other.CurrentCell.ColumnIndex = 1 Then
                    If e.KeyChar = "'" Then
                        e.Handled = True
                    End If
                End If
                If dgv_other.CurrentCell.ColumnIndex = 0 Then
                    If e.KeyChar = "'" Then
                        e.Handled = True
                    End If
                End If
            Case "test"
                If dgv_new_test.CurrentCell.ColumnIndex = 1 Then
                    If e.KeyChar = "'" Then
                        e.Handled = True
                    End If
                End If
            Case "appmt"
                ' In the appointment grid, columns 0 and 2 take only digits and control keys.
                ' Column 2 also appears in the apostrophe rule below, which changes nothing for it
                ' because the apostrophe is already rejected as a non-digit.
                If dgv_appmt.CurrentCell.ColumnIndex = 2 Or dgv_appmt.CurrentCell.ColumnIndex = 0 Then
                    If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
                        e.Handled = True
                    End If
                End If
                If dgv_appmt.CurrentCell.ColumnIndex = 1 Or dgv_appmt.CurrentCell.ColumnIndex = 2 Or dgv_appmt.CurrentCell.ColumnIndex = 3 Then
                    If e.KeyChar = "'" Then
                        e.Handled = True
                    End If
                End If
        End Select


    End Sub

    ''' <summary>
    ''' The test grid attaches the shared filter for columns 1 and 4 and labels itself "test" for
    ''' TextBox_KeyPress.
    ''' </summary>
    Private Sub dgv_new_test_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_new_test.EditingControlShowing
        If (dgv_new_test.CurrentCell.ColumnIndex = 1 Or dgv_new_test.CurrentCell.ColumnIndex = 4) And (Not e.Control Is Nothing) Then
            Dim tb As TextBox = CType(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf TextBox_KeyPress
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPress
            gridname = "test"
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' On combo boxes and check boxes only the Enter-to-Tab step applies, since there is no text to
    ''' filter.
    ''' </summary>
    Private Sub cmb_pttype_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_pttype.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cmb_appmt_shift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_appmt_shift.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub



    Private Sub chl_all_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chl_all.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub


    Private Sub chk_eveng_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_eveng.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chk_m_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_m.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chk_night_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_night.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chk_noon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chk_noon.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' The comparison runs only when the From time is a full five-character hh:mm value. Removing
    ''' the colon and taking Val gives a number, so "09:30" becomes 930 and "13:15" becomes 1315. An
    ''' equal or earlier To time is cleared, but, unlike the other To boxes, focus is not sent back
    ''' here.
    ''' </summary>
    Private Sub txt_tonoon_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_tonoon.Validated
        If Len(txt_fromnoon.Text) = 5 Then
            If Val(Replace(txt_tonoon.Text, ":", "")) < Val(Replace(txt_fromnoon.Text, ":", "")) Or Val(Replace(txt_tonoon.Text, ":", "")) = Val(Replace(txt_fromnoon.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_tonoon.Text = ""
            Else
            End If
        Else
        End If
    End Sub





    ''' <summary>
    ''' After clearing an invalid value, focus is sent back so the user re-enters the evening To
    ''' time.
    ''' </summary>
    Private Sub txt_toeve_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_toeve.Validated
        If Len(txt_fromeve.Text) = 5 Then
            If Val(Replace(txt_toeve.Text, ":", "")) < Val(Replace(txt_fromeve.Text, ":", "")) Or Val(Replace(txt_toeve.Text, ":", "")) = Val(Replace(txt_fromeve.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_toeve.Text = ""
                txt_toeve.Focus()
            Else
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' This applies the same colon-stripping comparison to the night shift times, and refocuses the
    ''' box on failure.
    ''' </summary>
    Private Sub txt_tonight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_tonight.Validated
        If Len(txt_fromnight.Text) = 5 Then
            If Val(Replace(txt_tonight.Text, ":", "")) < Val(Replace(txt_fromnight.Text, ":", "")) Or Val(Replace(txt_tonight.Text, ":", "")) = Val(Replace(txt_fromnight.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_tonight.Text = ""
                txt_tonight.Focus()
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' This applies the same rule to the general From and To time pair.
    ''' </summary>
    Private Sub txt_totime_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_totime.Validated
        If Len(txt_fromtime.Text) = 5 Then
            If Val(Replace(txt_totime.Text, ":", "")) < Val(Replace(txt_fromtime.Text, ":", "")) Or Val(Replace(txt_totime.Text, ":", "")) = Val(Replace(txt_fromtime.Text, ":", "")) Then
                MessageBox.Show(" To Time Must be Greater Than From Time ")
                txt_totime.Text = ""
                txt_totime.Focus()
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Validating runs before Validated, so the ordering check in txt_toeve_Validated only ever
    ''' sees a value that is blank or has passed these format checks.
    ''' </summary>
    Private Sub txt_toeve_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_toeve.Validating
        If Len(txt_fromeve.Text) = 5 Then
            ' A single trimmed character is cleared without a message and accepted as empty.
            If Len(Trim(txt_toeve.Text)) = 1 Then
                txt_toeve.Text = ""
                Exit Sub
            End If
            If Len(Trim(txt_toeve.Text)) < 5 And Trim(txt_toeve.Text) <> "" Then
                MsgBox("Invalid Time", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Data")
                txt_toeve.Text = ""
                ' Setting e.Cancel keeps focus in the box, and Validated does not fire for this
                ' attempt.
                e.Cancel = True
                Exit Sub
            End If

            If Len(txt_toeve.Text) = 5 And Trim(txt_toeve.Text) <> "" Then


                ' Hours run 00-24 and minutes 00-59, and 24 is allowed only with 00. For example,
                ' 24:00 passes while 24:01 and 12:60 fail. Positions 1-2 and 4-5 must be numeric,
                ' or the time is rejected.
                If Trim(txt_toeve.Text) = "" OrElse Not IsNumeric(Mid(txt_toeve.Text, 1, 2)) OrElse Not IsNumeric(Mid(txt_toeve.Text, 4, 2)) OrElse CInt(Mid(txt_toeve.Text, 1, 2)) > 24 OrElse CInt(Mid(txt_toeve.Text, 4, 2)) > 59 OrElse (CInt(Mid(txt_toeve.Text, 1, 2)) = 24 And CInt(Mid(txt_toeve.Text, 4, 2)) > 0) Then
                    MsgBox("Invalid Time", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Data")
                    txt_toeve.Text = ""
                    e.Cancel = True
                End If
            End If
        Else
            ' Without a complete five-character From time, the To time is cleared whatever it
            ' holds.
            txt_toeve.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Column 1 is checked only by length and by parsing. A trimmed value shorter than 10
    ''' characters is rejected with a message. A value of exactly 10 characters has its characters
    ''' 1-2, 4-5 and 7-10 joined as ddMMyyyy and parsed. The characters in positions 3 and 6 are
    ''' never checked, and values longer than 10 characters pass unchecked.
    ''' </summary>
    Private Sub dgv_days_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_days.CellEndEdit

        Try
            If e.ColumnIndex = 1 Then
                If Len(Trim(dgv_days.CurrentRow.Cells(1).Value)) < 10 Then
                    MsgBox("Invalid Date", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Data")
                    dgv_days.CurrentRow.Cells(1).Value = ""
                    Exit Sub
                End If
                If Len(Trim(dgv_days.CurrentRow.Cells(1).Value)) = 10 Then
                    ' If the joined text is not a real calendar date, such as a day number past
                    ' the end of its month, ParseExact throws. The Catch below then shows the
                    ' message and clears the cell.
                    If IsDate(DateTime.ParseExact(Mid(dgv_days.CurrentRow.Cells(1).Value, 1, 2) & Mid(dgv_days.CurrentRow.Cells(1).Value, 4, 2) & Mid(dgv_days.CurrentRow.Cells(1).Value, 7, 4), "ddMMyyyy", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)) Then

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Invalid Date", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Data")
            dgv_days.CurrentRow.Cells(1).Value = ""
        End Try

    End Sub


    ''' <summary>
    ''' Unselected tabs are painted red with white text. The selected tab swaps the two colours and
    ''' is grown by 2 pixels on each side.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim thisTab As TabPage = TabControl1.TabPages(e.Index)
        Dim tabBounds As Rectangle = TabControl1.GetTabRect(e.Index)

        Dim backgroundBrush As New SolidBrush(Color.Red)
        Dim foregroundBrush As New SolidBrush(Color.White)

        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        ' A non-zero result from the And means the Selected flag is set in e.State.
        If (e.State And DrawItemState.Selected) Then

            backgroundBrush.Color = Color.White
            foregroundBrush.Color = Color.Red

            tabBounds.Inflate(New Size(2, 2))
        End If

        ' For side tabs, the origin is moved to the tab's centre and rotated by 270 degrees on the
        ' left or 90 degrees on the right. The rectangle is then rebuilt around the origin with
        ' width and height swapped. For example, a tab 20 wide and 80 tall with its top at 100 is
        ' centred at (10,140) and becomes (-40,-10,80,20), so the text runs along the tab.
        If (TabControl1.Alignment = TabAlignment.Left) Or (TabControl1.Alignment = TabAlignment.Right) Then

            Dim rotateAngle As Single = 90
            If (TabControl1.Alignment = TabAlignment.Left) Then rotateAngle = 270
            Dim tabStartLocation As New PointF(tabBounds.Left + (tabBounds.Width \ 2), tabBounds.Top + (tabBounds.Height \ 2))
            e.Graphics.TranslateTransform(tabStartLocation.X, tabStartLocation.Y)
            e.Graphics.RotateTransform(rotateAngle)
            tabBounds = New Rectangle(-(tabBounds.Height \ 2), -(tabBounds.Width \ 2), tabBounds.Height, tabBounds.Width)

        End If

        e.Graphics.FillRectangle(backgroundBrush, tabBounds)
        e.Graphics.DrawString(thisTab.Text, e.Font, foregroundBrush, tabBounds, stringFormat)
        ' The transform is reset so the next tab is not drawn in this tab's rotated, shifted
        ' space. The brushes and the format are disposed here because a new set is created on
        ' every call.
        e.Graphics.ResetTransform()
        backgroundBrush.Dispose()
        foregroundBrush.Dispose()
        stringFormat.Dispose()


    End Sub

    ''' <summary>
    ''' This runs the same patient lookup that Enter triggers in the patient name box, but without
    ''' the check for a blank name.
    ''' </summary>
    Private Sub btn_search_regno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_search_regno.Click
        callpatient_appmt()

    End Sub

End Class
