Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

' frm_new's designer Part3/Part4 place every control the code uses.
<Collection("forms")>
Public Class FrmNewLayoutTests

    <Fact>
    Public Sub EveryControlIsPlacedAndEveryGridHasTheColumnsTheCodeReads()
        Try
            ' Logging in is what shows frm_new.
            LoginTests.LogIn(LoginTests.StartWithUser("asha", "pw1", "Doctor"), "asha", "pw1", "Doctor")
            Dim frm As frm_new = Forms.frm_new
            Assert.True(frm.Visible)
            Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
            Dim bad As New List(Of String)
            ' Every control of the form, those once left unplaced among them.
            For Each fld As FieldInfo In GetType(frm_new).GetFields(flags)
                Dim c = TryCast(fld.GetValue(frm), Control)
                If c IsNot Nothing AndAlso (c.Parent Is Nothing OrElse c.Width = 0 OrElse c.Height = 0) Then bad.Add(fld.Name)
            Next
            Assert.Empty(bad)
            ' Each grid has a column for the highest Cells(n) the code reads.
            Dim need As New Dictionary(Of String, Integer)
            For Each file As String In Directory.GetFiles(Path.Combine(TestApp.RepoRoot, "001_CDMS/src"), "frm_new*.vb")
                If file.Contains("DoctorWorkStation") Then Continue For
                ' The pattern captures the grid name and the index read through CurrentRow or
                ' Rows(...), allowing one level of nested brackets: Rows(e.RowIndex).Cells(8)
                ' needs 9 columns.
                For Each m As Match In Regex.Matches(IO.File.ReadAllText(file), "(dgv_\w+)\.(?:CurrentRow|Rows\((?:[^()]|\([^()]*\))*\))\.Cells\((\d+)\)")
                    need(m.Groups(1).Value) = Math.Max(If(need.ContainsKey(m.Groups(1).Value), need(m.Groups(1).Value), 0), CInt(m.Groups(2).Value) + 1)
                Next
            Next
            ' Fewer than 11 grids found means the path or pattern matched nothing useful, and the
            ' check below would pass with nothing to check.
            Assert.True(need.Count > 10)
            For Each g In need
                ' Each grid's designer field carries a leading underscore, and g.Key names any
                ' grid that fails.
                Assert.True(CType(GetType(frm_new).GetField("_" & g.Key, flags).GetValue(frm), DataGridView).ColumnCount >= g.Value, g.Key)
            Next
        Finally
            TestApp.CloseAll()
        End Try
    End Sub

End Class
