' Left out of the build (see README): this region belongs to another form that shares the name frm_new.
Partial Public Class frm_new
#Region "DOCTOR WORK STATION"

    '---------GROUPBOX BUTTON CLICK-----------------------------

    Private Sub pb_profile_Click(sender As System.Object, e As System.EventArgs)
        ' Hides the button panel and the other group boxes and disables three tab pages.
        ' btn_okpast_Click and btn_okfamily_Click later show and enable every one of these
        ' controls again.
        gp_buttons.Visible = False
        GroupBox11.Visible = False
        GroupBox17.Visible = False
        GroupBox18.Visible = False
        gp_diagnose.Visible = False
        gp_symptom.Visible = False
        gp_past.Visible = False
        GroupBox19.Visible = False
        gp_family.Visible = False
        GroupBox7.Visible = False
        TabPage2.Enabled = False
        TabPage3.Enabled = False
        TabPage14.Enabled = False
    End Sub

    Private Sub pb_symptom_Click(sender As System.Object, e As System.EventArgs)

        ' Unlike the other three picture-box handlers, this one leaves gp_diagnose, gp_symptom,
        ' gp_past, GroupBox19 and gp_family as they are. It hides only the button panel and
        ' GroupBox11, 17, 18 and 7.
        gp_buttons.Visible = False
        GroupBox11.Visible = False
        GroupBox17.Visible = False
        GroupBox18.Visible = False
        GroupBox7.Visible = False
        TabPage2.Enabled = False
        TabPage3.Enabled = False
        TabPage14.Enabled = False
    End Sub

    Private Sub pb_pasthistory_Click(sender As System.Object, e As System.EventArgs)

        ' Hides the same ten group boxes and disables the same three tabs as pb_profile_Click;
        ' only the order of the statements differs.
        gp_buttons.Visible = False
        GroupBox17.Visible = False
        GroupBox18.Visible = False
        gp_diagnose.Visible = False
        gp_symptom.Visible = False
        gp_past.Visible = False
        GroupBox19.Visible = False
        gp_family.Visible = False
        GroupBox11.Visible = False
        GroupBox7.Visible = False
        TabPage2.Enabled = False
        TabPage3.Enabled = False
        TabPage14.Enabled = False
    End Sub

    Private Sub pb_familyhistory_Click(sender As System.Object, e As System.EventArgs)

        gp_buttons.Visible = False
        GroupBox17.Visible = False
        GroupBox18.Visible = False
        gp_diagnose.Visible = False
        gp_symptom.Visible = False
        gp_past.Visible = False
        GroupBox19.Visible = False
        gp_family.Visible = False
        GroupBox11.Visible = False
        GroupBox7.Visible = False
        TabPage2.Enabled = False
        TabPage3.Enabled = False
        TabPage14.Enabled = False
    End Sub

    Private Sub btn_okpast_Click(sender As System.Object, e As System.EventArgs)

        ' Shows and enables the full set that any pb_*_Click handler hides. A control added to one
        ' of those hide lists also has to be added here and in btn_okfamily_Click, or it stays
        ' hidden after OK.
        gp_buttons.Visible = True
        GroupBox11.Visible = True
        GroupBox17.Visible = True
        GroupBox18.Visible = True
        gp_diagnose.Visible = True
        gp_symptom.Visible = True
        gp_past.Visible = True
        GroupBox19.Visible = True
        gp_family.Visible = True
        GroupBox7.Visible = True
        TabPage2.Enabled = True
        TabPage3.Enabled = True
        TabPage14.Enabled = True
    End Sub

    Private Sub btn_okfamily_Click(sender As System.Object, e As System.EventArgs)

        gp_buttons.Visible = True
        GroupBox11.Visible = True
        GroupBox17.Visible = True
        GroupBox18.Visible = True
        gp_diagnose.Visible = True
        gp_symptom.Visible = True
        gp_past.Visible = True
        GroupBox19.Visible = True
        gp_family.Visible = True
        GroupBox7.Visible = True
        TabPage2.Enabled = True
        TabPage3.Enabled = True
        TabPage14.Enabled = True
    End Sub

    '-------------------REFERAL-FOLLOWUP--------------------------

    Private Sub txt_followup_LostFocus(sender As Object, e As System.EventArgs) Handles txt_followup.LostFocus
    End Sub


    '-------------------COMBOBOX VALIDATION-----------------------

    Private Sub cmb_type_Leave(sender As Object, e As System.EventArgs)
    End Sub

    '-----------------------repeat--------------------------

    Private Sub Prescription_Gridview()
        Try

            ' -1 means no registration row matched yet. The loop below sets it to 1 on the first
            ' row. dgv_medicine_EditingControlShowing queries the medicine list only while it is
            ' still -1.
            rx_status = -1


            ' Closing first lets this run whether or not a caller left the shared Con open.
            ' Calling Open on an already open OleDbConnection throws InvalidOperationException.
            Con.Close()
            Con.Open()
            ' OleDb parameters are positional. The three "?" take the doctor name, the examine
            ' date text and the patient e-mail in the order they are added, so reordering the
            ' AddWithValue calls changes the match.
            cmd = New OleDb.OleDbCommand("select  FUP_DATE,DR_COMMEND,REG_NAME,REG_NO FROM REGISTRATION WHERE NAME = ? and FUP_DATE  = ? AND MAIL_ID = ?", Con)
            cmd.Parameters.AddWithValue("?", cmb_doctor2.Text)
            cmd.Parameters.AddWithValue("?", txt_examine_date.Text)
            cmd.Parameters.AddWithValue("?", Convert.ToString(PATIENT_EMAIL))
            Dim gh As OleDb.OleDbDataReader = cmd.ExecuteReader
            While gh.Read

                ' Only the first matching row is used: its DR_COMMEND (reader column 1) goes into
                ' txt_recommended and the loop exits. With no match, rx_status stays -1.
                If rx_status = -1 Then
                    txt_recommended.Text = gh(1)
                    rx_status = 1
                    Exit While
                Else
                    rx_status = 1
                    Exit While
                End If
            End While
            gh.Close()
            Con.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Closing again after the Try leaves Con closed even when an exception was raised after
        ' Open.
        Con.Close()
    End Sub

    Private Sub dgv_medicine_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        With dgv_medicine
            ' Runs when editing starts in column 0. While rx_status is -1 the prescription query
            ' runs. The first row read sets rx_status to 1, and the check at the end turns that
            ' into 0, so later column-0 edits skip the query until Prescription_Gridview resets
            ' it. If no row comes back, rx_status stays -1 and the next edit queries again.
            If .CurrentCellAddress.X = 0 Then
                If rx_status = -1 Then
                    Con.Open()
                    cmd = New OleDb.OleDbCommand("select BRAND_INVENT.BRAND_ID,BRAND_INVENT.NAME,CONTAINER_MEASURE.MEASURE_NAME,BILL_INFO.S_REP,CATEGORY_TYPE.DRUG_ROUTE,BILL_INFO.DAYS,BILL_INFO.PRECAUTION,BILL_INFO.REMARKS FROM ((((BRAND_INVENT INNER JOIN BILL_INFO ON BRAND_INVENT.BRAND_ID=BILL_INFO.BRAND_CLASS) INNER JOIN REGISTRATION ON BILL_INFO.DOCCODE = REGISTRATION.REC_CODE) INNER JOIN CATEGORY_TYPE ON BRAND_INVENT.CATEGORY=CATEGORY_TYPE.CATEGORY_DRG_CDE) INNER JOIN ROUTE_TYPE on CATEGORY_TYPE.drug_route = ROUTE_TYPE.DRUG_ROUTE_ID) INNER JOIN CONTAINER_MEASURE ON CONTAINER_MEASURE.MEASURE_ID=BRAND_INVENT.DRG_UNIT where REG_NO = ? and Registration.NAME = ? and REG_COMM='PRES' and FUP_DATE=?", Con)
                    ' Bound by position to REG_NO, Registration.NAME and FUP_DATE. Only rows whose
                    ' REG_COMM is 'PRES' are returned.
                    cmd.Parameters.AddWithValue("?", cmb_para.Text)
                    cmd.Parameters.AddWithValue("?", cmb_doctor2.Text)
                    cmd.Parameters.AddWithValue("?", txt_followup.Text)
                    Dim hk As OleDb.OleDbDataReader = cmd.ExecuteReader

                    While hk.Read
                        ' On the first row read, the grid is emptied and one blank row is added.
                        ' Every row read then writes its eight fields into the grid row at the
                        ' current cell's Y.
                        If rx_status = -1 Then
                            If .Rows.Count > 0 Then
                                .Rows.Clear()
                            End If
                            .Rows.Add()
                            rx_status = 1
                        End If
                        i = .CurrentCellAddress.Y
                        ' Grid columns 0 to 7 must follow the SELECT order: brand id, name,
                        ' measure name, S_REP, drug route, days, precaution, remarks.
                        .Item(0, i).Value = hk(0)
                        .Item(1, i).Value = hk(1)
                        .Item(2, i).Value = hk(2)
                        .Item(3, i).Value = hk(3)
                        .Item(4, i).Value = hk(4)
                        .Item(5, i).Value = hk(5)
                        .Item(6, i).Value = hk(6)
                        .Item(7, i).Value = hk(7)

                    End While
                End If
                If rx_status = 1 Then
                    rx_status = 0
                End If
            End If

        End With
    End Sub

    Private Sub dgv_medicine_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        With dgv_medicine
            ' When an edit in column 1 ends, the cell's text is looked up as brand_invent.Name,
            ' and the matching brand's details fill the rest of the same row.
            If .CurrentCellAddress.X = 1 Then
                Con.Close()
                Con.Open()
                cmd = New OleDb.OleDbCommand("Select CONTAINER_MEASURE.measure_name,REF_DRUG_UNITS.Drug_unit,CSD,CATEGORY_TYPE.Drug_Route,BRAND_INVENT.Precaution,brand_invent.Stock_Code,brand_invent.Brand_Id from ((brand_invent inner join Ref_drug_units on brand_invent.Generic_Id = Ref_drug_units.Generic_Id) inner JOIN (CATEGORY_TYPE INNER JOIN ROUTE_TYPE ON CATEGORY_TYPE.DRUG_ROUTE = ROUTE_TYPE.DRUG_ROUTE_ID) ON brand_invent.Category = CATEGORY_TYPE.category_drg_cde) INNER JOIN CONTAINER_MEASURE on brand_invent.drg_unit=CONTAINER_MEASURE.measure_id where brand_invent.Name = ?", Con)
                cmd.Parameters.AddWithValue("?", Convert.ToString(.Item(1, .CurrentCellAddress.Y).Value))
                Dim vv As OleDb.OleDbDataReader = cmd.ExecuteReader
                ' Exit While stops after the first row, so when several brands share a name only
                ' the first one returned is used.
                While vv.Read <> 0

                    ' Reader to grid mapping: measure_name to column 2, CSD to 3, Drug_Route to 4,
                    ' Stock_Code to 7, Brand_Id to 8. The grid therefore needs at least nine
                    ' columns.
                    .Item(2, .CurrentCellAddress.Y).Value = vv(0)
                    .Item(3, .CurrentCellAddress.Y).Value = vv(2)
                    .Item(4, .CurrentCellAddress.Y).Value = vv(3)
                    .Item(7, .CurrentCellAddress.Y).Value = vv(5)
                    .Item(8, .CurrentCellAddress.Y).Value = vv(6)
                    Exit While
                End While
                Con.Close()
            End If
        End With
    End Sub

    Private Sub dgv_medicine_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        With dgv_medicine
            ' Acts only when the current cell is past column 0. Column 0 of the target row gets
            ' the current row's column-0 value plus one; for example, 3 becomes 4.
            If .CurrentCellAddress.X > 0 Then
                .Item(0, i).Value = .Item(0, .CurrentCellAddress.Y).Value + 1
            End If
        End With
    End Sub

    Private Sub dgv_medicine_RowValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        With dgv_medicine
            If .CurrentCellAddress.X > 0 Then
                ' Column 0 becomes a 1-based serial: the row at Y index 2 gets 3. This is skipped
                ' while the current column is 0, so a value typed or loaded there is kept.
                .Item(0, .CurrentCellAddress.Y).Value = .CurrentCellAddress.Y + 1
            End If
        End With
    End Sub

    Private Sub btn_next_Click(sender As System.Object, e As System.EventArgs)
        ' MAX_CMD is read only after cmd_max() has run, so the two calls must stay in this order.
        ' The label reads Adding here, while btn_prev_Click sets it to Updating.
        cmd_max()
        regno = MAX_CMD
        lbl_status.Text = "Adding"

    End Sub


    '-----------------------------PREVIOUS--------------------------------

    Private Sub btn_prev_Click(sender As System.Object, e As System.EventArgs)

        Try
            Con.Open()
            cmd = New OleDb.OleDbCommand("Select max(REC_CODE) from Registration", Con)
            Dim we As OleDb.OleDbDataReader = cmd.ExecuteReader
            While we.Read
                Dim i As Integer
                ' we(0) is max(REC_CODE). If the table is empty, it is DBNull, the Integer
                ' conversion throws, and the Catch shows the message.
                i = we(0)
                ' With regno at -1, the first click jumps to the highest REC_CODE, and each later
                ' click steps back one, stopping at 1. For example, with a maximum of 12, the
                ' clicks give 12, 11, 10 and so on down to 1, and further clicks stay at 1.
                If regno = -1 Then
                    regno = i
                ElseIf regno <> 1 Then
                    regno = regno - 1
                ElseIf regno = 1 Then
                    regno = 1
                End If
                Exit While
            End While
            lbl_status.Text = "Updating"
            Con.Close()

            Con.Open()
            ' The record loads only if its MAIL_ID matches the current patient's e-mail. If it
            ' doesn't match, nothing is shown, but regno has still moved.
            cmd = New OleDb.OleDbCommand("SELECT REC_CODE,REG_NO,REG_NAME FROM Registration WHERE REC_CODE = ? AND MAIL_ID = ?", Con)
            cmd.Parameters.AddWithValue("?", Convert.ToString(regno))
            cmd.Parameters.AddWithValue("?", Convert.ToString(PATIENT_EMAIL))
            Dim pr As OleDb.OleDbDataReader = cmd.ExecuteReader
            While pr.Read
                ' For each matching record, the reg no and name are filled, then the prescription,
                ' follow-up and patient-detail views reload in that order.
                txt_rep_regno.Text = pr(1)
                txt_rep_regname.Text = pr(2)
                Prescription_Gridview()
                FOLLOWUP_gridview()
                Patient_Details_load()
            End While

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Con.Close()
    End Sub

    Private Sub cmb_doctor2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmb_doctor2.SelectionChangeCommitted
        ' Reloading for the newly committed doctor also resets rx_status, which lets the medicine
        ' grid query again on its next column-0 edit.
        Prescription_Gridview()
    End Sub

    Private Sub btn_appmt_cancel_Click(sender As System.Object, e As System.EventArgs)
        Con.Open()
        ' Takes the first MSG_LANG row marked 'CANCEL'. If there is none, Kn_language keeps its
        ' earlier value, and that value is what the message box shows.
        cmd = New OleDb.OleDbCommand("SELECT MSG_LANG FROM LANG_MASTER WHERE LANG_COMMT = 'CANCEL' ", Con)
        Dim read As OleDb.OleDbDataReader = cmd.ExecuteReader
        While read.Read
            Kn_language = read(0)
            Exit While
        End While
        Con.Close()

        MessageBox.Show(Kn_language, "CANCELLED CFG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

#End Region

End Class
