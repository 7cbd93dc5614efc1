''' <summary>
''' Drop-down grid column over a code list (DataSource, DisplayMember, ValueMember): its cells keep
''' the picked item's ValueMember and show its DisplayMember, as Windows Forms' combo cells do.
''' Mono's cells keep and show the item's text, and those made before the list was bound have none.
''' </summary>
Public Class DataGridViewCodeColumn
    Inherits DataGridViewComboBoxColumn

    Public Sub New()
        CellTemplate = New DataGridViewCodeCell()
    End Sub

End Class

''' <summary>
''' A cell of a DataGridViewCodeColumn: it reads the list from its column.
''' </summary>
Public Class DataGridViewCodeCell
    Inherits DataGridViewComboBoxCell

    Private ReadOnly Property Column() As DataGridViewComboBoxColumn
        Get
            Return OwningColumn
        End Get
    End Property

    ' The row of the column's list whose member reads as key; Nothing when there is none.
    Private Function Item(ByVal member As String, ByVal key As Object) As DataRow
        If Column Is Nothing OrElse Column.DataSource Is Nothing Then Return Nothing
        For Each r As DataRow In CType(Column.DataSource, DataTable).Rows
            If r(member) & "" = key & "" Then Return r
        Next
        Return Nothing
    End Function

    ' Windows Forms shows the name already; Mono shows the stored code, which is looked up here.
    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As System.ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
        Dim shown As Object = MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        Dim r As DataRow = Item(Column.ValueMember, value)
        If r Is Nothing OrElse shown & "" <> value & "" Then Return shown
        Return r(Column.DisplayMember) & ""
    End Function

    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
        Dim r As DataRow = Item(Column.DisplayMember, formattedValue)
        If r Is Nothing Then Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        Return r(Column.ValueMember)
    End Function

    ' The drop-down gets the column's list and opens on the cell's item.
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        If DataSource IsNot Column.DataSource Then DataSource = Column.DataSource : DisplayMember = Column.DisplayMember : ValueMember = Column.ValueMember
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim cb As ComboBox = DataGridView.EditingControl
        cb.SelectedIndex = cb.FindStringExact(initialFormattedValue & "")
    End Sub

End Class
