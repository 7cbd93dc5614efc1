' Adjusts the form's layout for the chosen report option and lets the symptom and diagnosis panels
' be dragged with the mouse. Each radio-button handler acts only when its button becomes checked:
' it shows or hides a fixed set of labels, combos and group boxes, then moves visible controls
' into the space freed. Both panels share the allowCoolMove flag and the myCoolPoint grab offset,
' so a move happens only while the flag is True, and MouseUp clears it. Choosing a cmb_gc entry
' reloads the parameter list through fill_para, and validating the fees or name box sets msave to
' 1.
Partial Public Class frm_new
    Inherits System.Windows.Forms.Form

    Private Sub rdb_recby_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_recby.CheckedChanged
        If rdb_recby.Checked = True Then
            Labelpatient.Visible = False
            GroupBox16.Visible = False
            gp_priscription.Visible = False
            ' GroupBox16 is hidden just above, so GroupBox15 and GroupBox14 move up to its top
            ' edge and fill the gap.
            GroupBox15.Top = GroupBox16.Top
            GroupBox14.Top = GroupBox16.Top
            GroupBox12.Visible = False
            GroupBox5.Visible = False
            txt_pat_name.Visible = False
            txt_ptno.Visible = False
            lbl_intro.Visible = True
            cmb_doctor4.Visible = True
            lbl_ptshift.Visible = False
            lbl_pttype.Visible = False
            cmb_rp_shift.Visible = False
            cmb_rp_type.Visible = False
            cmb_gc.Visible = False
            cmb_para.Visible = False
            lbl_gc.Visible = False
        End If
    End Sub

    Private Sub gp_symptom_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_symptom.MouseMove
        If allowCoolMove = True Then
            ' myCoolPoint is the grab point in the panel's own coordinates, so the pointer's
            ' offset from it is added to Location. For example, X 100, grab 10 and pointer 25 give
            ' 115, which keeps the grabbed spot under the cursor.
            gp_symptom.Location = New Point(gp_symptom.Location.X + e.X - myCoolPoint.X, gp_symptom.Location.Y + e.Y - myCoolPoint.Y)
            ' move the object, note we
            ' are using ABSOLUTE coordinates of the parent
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag stops MouseMove from moving the panel until allowCoolMove is set True
    ''' again.
    ''' </summary>
    Private Sub gp_symptom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_symptom.MouseUp
        allowCoolMove = False
        Me.Cursor = Cursors.Default
        gp_symptom.BringToFront()
    End Sub

    Private Sub rdb_dwedfg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdb_dwedfg.CheckedChanged
        If rdb_dwedfg.Checked = True Then
            Labelpatient.Visible = True
            GroupBox5.Visible = False
            GroupBox16.Visible = False
            gp_priscription.Visible = True
            txt_pat_name.Visible = True
            txt_ptno.Visible = True
            lbl_intro.Visible = True
            cmb_doctor4.Visible = True
            lbl_ptshift.Visible = False
            lbl_pttype.Visible = False
            cmb_rp_shift.Visible = False
            cmb_rp_type.Visible = False
            ' The patient label and boxes take the positions of the shift and type controls hidden
            ' just above.
            Labelpatient.Top = lbl_ptshift.Top
            Labelpatient.Left = lbl_ptshift.Left
            txt_ptno.Top = cmb_rp_shift.Top
            txt_pat_name.Top = cmb_rp_type.Top
            cmb_gc.Visible = True
            cmb_para.Visible = True
            lbl_gc.Visible = True
            ' Uses the fixed top 133 rather than GroupBox16.Top, which the other option uses.
            GroupBox14.Top = 133
            GroupBox15.Top = 133
            gp_priscription.Visible = False
        End If
    End Sub

    Private Sub cmb_gc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_gc.SelectedIndexChanged
        Call fill_para()
    End Sub

    Private Sub txt_fees_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_fees.Validated
        ' msave is set only after the field passes validation and is not reset here.
        msave = 1
    End Sub


    Private Sub txt_name_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_name.Validated
        msave = 1
    End Sub

    Private Sub gp_diagnose_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_diagnose.MouseMove
        If allowCoolMove = True Then
            ' Uses the same offset arithmetic as gp_symptom and shares its flag and grab point.
            gp_diagnose.Location = New Point(gp_diagnose.Location.X + e.X - myCoolPoint.X, gp_diagnose.Location.Y + e.Y - myCoolPoint.Y)
            ' move the object, note we
            ' are using ABSOLUTE coordinates of the parent
        End If
    End Sub

    Private Sub gp_diagnose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gp_diagnose.MouseUp
        allowCoolMove = False
        Me.Cursor = Cursors.Default
        gp_diagnose.BringToFront()
    End Sub
End Class
