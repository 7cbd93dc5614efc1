Imports System.Reflection

' What a user's hands do on a grid or a key: typing into a cell, a key or a double-click.
Friend Module UserInput

    ' Types text into a grid cell as a user does: the editor opens, takes the text (a drop-down, its
    ' item of that name), and the edit ends.
    Public Sub TypeCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        ' The grid gets focus first, and BeginEdit(True) selects the cell's text, so the new text
        ' replaces the old value instead of adding to it.
        grid.Focus()
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(True)
        Dim list As ComboBox = TryCast(grid.EditingControl, ComboBox)
        ' For a drop-down editor, FindStringExact gives -1 when no item has exactly that text, and
        ' then nothing is selected.
        If list Is Nothing Then grid.EditingControl.Text = text Else list.SelectedIndex = list.FindStringExact(text)
        ' Marking the cell dirty makes EndEdit commit the editor's value to the cell and raise the
        ' grid's value-change handling.
        grid.NotifyCurrentCellDirty(True)
        grid.EndEdit()
        TestApp.Pump(2)
    End Sub

    ' Raises a control's own event (KeyDown, CellDoubleClick, Validated...) as Windows Forms does.
    Public Sub Raise(ByVal ctrl As Control, ByVal onName As String, ByVal args As EventArgs)
        ' The protected OnXxx method is found by its name and by the runtime type of args. A
        ' KeyEventArgs therefore finds OnKeyDown(KeyEventArgs). If no overload matches, m is
        ' Nothing and Invoke throws.
        Dim m As MethodInfo = ctrl.GetType().GetMethod(onName, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing)
        m.Invoke(ctrl, {args})
        TestApp.Pump(2)
    End Sub

    ''' <summary>
    ''' The current cell is moved to the row first, because the grid's KeyDown handling acts on the
    ''' row under CurrentCell.
    ''' </summary>
    Public Sub PressDelete(ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(0)
        Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Delete))
    End Sub

    ' Logs a new doctor in and opens the frm_new tab that shows the wanted master.
    Public Sub OpenTab(ByVal index As Integer, Optional ByVal seedSql As String = "")
        ' The seed SQL runs after login, into Module1.tdbpath. Messages are cleared so the
        ' caller's asserts see only what the tab itself produces.
        Dim frm As frm_login = LoginTests.StartWithUser("asha", "pw1", "Doctor")
        LoginTests.LogIn(frm, "asha", "pw1", "Doctor")
        If seedSql <> "" Then TestApp.RunSql(Module1.tdbpath, seedSql)
        TestApp.Messages.Clear()
        TestApp.Forms.frm_new.TabControl1.SelectedIndex = index
        TestApp.Pump()
    End Sub

End Module

' The code lists, the examination groups and the medicine master, from frm_new's tabs.
<Collection("forms")>
Public Class MasterTests

    <Fact>
    Public Sub DoseListAddsRefreshesAndRefusesDeleteWhileUsed()
        Try
            ' Tab 8 opens frm_codemaster on code list "D".
            OpenTab(8)
            Dim cm As frm_codemaster = TestApp.Forms.frm_codemaster
            Assert.Equal("D", Module1.code_id)
            Dim g As DataGridView = cm.dgv_codemaster
            ' Row 0 is typed first, and the grid's new row then gives row 1 for the second entry.
            TypeCell(g, 0, 0, "twice daily")
            TypeCell(g, 1, 0, "once daily")
            cm.btn_save.PerformClick()
            Assert.Contains("Saved Successfully", TestApp.Messages)
            Assert.Equal(2L, TestApp.Scalar("select count(*) from Code_m where code_id='D'"))
            ' The text is stored in upper case: "twice daily" reads back as "TWICE DAILY".
            Assert.Equal("TWICE DAILY", g.Rows(0).Cells(0).Value)
            Dim srno As Object = TestApp.Scalar("select code_srno from Code_m where code_name='TWICE DAILY'")
            ' frm_new's Dose list is refilled by the save, so the new name shows there without
            ' reopening the form.
            Dim doses As DataTable = TestApp.Forms.frm_new.Dose.DataSource
            Assert.Contains(doses.Rows.Cast(Of DataRow), Function(r) r("code_name").ToString() = "TWICE DAILY")
            ' In use by a prescription: refused; not used: deleted after "Are You Sure".
            TestApp.RunSql(Module1.tdbpath, "insert into Registration_medicine(pm_regno,pm_does) values(1," & srno.ToString() & ")")
            PressDelete(g, 0)
            Assert.Contains(TestApp.Messages, Function(m) m.StartsWith("You can't Delete"))
            Assert.Equal(2L, TestApp.Scalar("select count(*) from Code_m where code_id='D'"))
            ' Row 1 has no prescription. After "Are You Sure" the count falls from 2 to 1, which
            ' shows the delete went through.
            PressDelete(g, 1)
            Assert.Contains("Are You Sure", TestApp.Messages)
            Assert.Equal(1L, TestApp.Scalar("select count(*) from Code_m where code_id='D'"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ExaminationGroupSavesItsParametersOnce()
        Try
            ' An investigation of the same name must not take the group's parameters.
            OpenTab(12)
            TypeCell(TestApp.Forms.frm_codemaster.dgv_codemaster, 0, 0, "sugar")
            TestApp.Forms.frm_codemaster.btn_save.PerformClick()
            TestApp.Forms.frm_new.TabControl1.SelectedIndex = 13
            TestApp.Pump()
            Dim cm As frm_codemaster = TestApp.Forms.frm_codemaster
            Assert.Equal("G", Module1.code_id)
            TypeCell(cm.dgv_codemaster, 0, 0, "bp")
            ' "sugar" is added to the group list as well, giving two groups: BP and SUGAR.
            TypeCell(cm.dgv_codemaster, 1, 0, "sugar")
            cm.btn_save.PerformClick()
            cm.dgv_codemaster.CurrentCell = cm.dgv_codemaster.Rows(1).Cells(0)
            ' A double-click on the SUGAR row opens gp_other for that group's parameters.
            Raise(cm.dgv_codemaster, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
            Assert.True(cm.gp_other.Visible)
            TypeCell(cm.dgv_other, 0, 0, "Fasting")
            TypeCell(cm.dgv_other, 1, 0, "PP")
            cm.btn_ok.PerformClick()
            ' OK is pressed twice on purpose. Exactly two rows point at the group through code_dc,
            ' and only two rows in all of "G" have a code_dc. So the second press adds no copies,
            ' and the same-named entry in the other list gets none.
            cm.btn_ok.PerformClick()
            Dim group As Object = TestApp.Scalar("select code_srno from Code_m where code_id='G' and code_name='SUGAR'")
            Assert.Equal(2L, CLng(TestApp.Scalar("select count(*) from Code_m where code_id='G' and code_dc='" & group.ToString() & "'")))
            Assert.Equal(2L, CLng(TestApp.Scalar("select count(*) from Code_m where code_id='G' and code_dc<>''")))
            ' Rows.Count - 1 leaves out the grid's blank new row, so only the two groups are
            ' listed and no parameters appear among them.
            Assert.Equal(2, cm.dgv_codemaster.Rows.Count - 1)
            cm.btn_exit_other.PerformClick()
            Assert.False(cm.gp_other.Visible)
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub MedicineMasterFiltersSavesAndGuardsUsedMedicines()
        Try
            ' From the MDI's Master menu: frm_new stays open behind the master.
            OpenTab(0, "insert into Code_m(code_srno,code_name,code_id) values(11,'TABLET','MT'),(12,'SYRUP','MT'),(21,'1-0-1','D'),(22,'1-1-1','D')")
            TestApp.Forms.MDI.MedicineMasterToolStripMenuItem.PerformClick()
            TestApp.Pump()
            Assert.False(TestApp.Forms.frm_new.IsDisposed)
            Dim fm As frm_medicine = TestApp.Forms.frm_medicine
            Assert.True(fm.Visible)
            Dim g As DataGridView = fm.dgv_codemaster
            ' Column 1 is the name, 2 the company, 0 the type and 4 the dose. Picking "TABLET" and
            ' "1-1-1" stores 11 and 22.
            TypeCell(g, 0, 1, "paracetamol")
            TypeCell(g, 0, 2, "cipla")
            TypeCell(g, 0, 0, "TABLET")
            TypeCell(g, 0, 4, "1-1-1")
            TypeCell(g, 1, 1, "cough syrup")
            TypeCell(g, 1, 0, "SYRUP")
            fm.btn_save.PerformClick()
            Assert.Contains("Saved Successfully", TestApp.Messages)
            Assert.Equal("CIPLA", TestApp.Scalar("select medicine_company from Medicine_m where medicine_name='PARACETAMOL' and medicine_type=11 and medicine_dosetype=22"))
            Assert.Equal(2, g.Rows.Count - 1)
            ' Choosing a type filters the grid to that type's medicines, here the one syrup, and
            ' its type cell shows the name "SYRUP" through FormattedValue.
            fm.cmb_type.SelectedIndex = fm.cmb_type.FindStringExact("SYRUP")
            Assert.Equal("COUGH SYRUP", g.Rows(0).Cells(1).Value)
            Assert.Equal("SYRUP", g.Rows(0).Cells(0).FormattedValue)
            Assert.Equal(1, g.Rows.Count - 1)
            ' Index 0 removes the type filter. The name filter is applied only when txt_name
            ' raises Validated, so "para" leaves only PARACETAMOL.
            fm.cmb_type.SelectedIndex = 0
            fm.txt_name.Text = "para"
            Raise(fm.txt_name, "OnValidated", EventArgs.Empty)
            Assert.Equal("PARACETAMOL", g.Rows(0).Cells(1).Value)
            Assert.Equal(1, g.Rows.Count - 1)
            ' A medicine on a prescription keeps its name and is not deleted.
            Dim srno As Object = TestApp.Scalar("select medicine_srno from Medicine_m where medicine_name='PARACETAMOL'")
            TestApp.RunSql(Module1.tdbpath, "insert into Registration_medicine(pm_regno,pm_medicine) values(1," & srno.ToString() & ")")
            ' Once the medicine is on a prescription, renaming it is refused and the cell returns
            ' to the stored name.
            TypeCell(g, 0, 1, "paracetamol 500")
            Assert.Contains(TestApp.Messages, Function(m) m.StartsWith("You can't Edit"))
            Assert.Equal("PARACETAMOL", g.Rows(0).Cells(1).Value)
            PressDelete(g, 0)
            Assert.Contains(TestApp.Messages, Function(m) m.StartsWith("You can't Delete"))
            fm.txt_name.Text = ""
            Raise(fm.txt_name, "OnValidated", EventArgs.Empty)
            ' With the filter cleared, the row is found by its name, so the test does not depend
            ' on the order the grid lists rows in.
            PressDelete(g, g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value = "COUGH SYRUP").Index)
            Assert.Equal(1L, CLng(TestApp.Scalar("select count(*) from Medicine_m")))
            Assert.Equal("PARACETAMOL", TestApp.Scalar("select medicine_name from Medicine_m"))
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
