''' <summary>
''' A grid text cell whose editing uses a MaskedEditEditingControl set up from its owning
''' DataGridViewMaskedEditColumn. When editing starts, the cell's value, the column's validating
''' type, its mask and its prompt character are copied into the control.
''' </summary>
Public Class DataGridViewMaskedEditCell
    Inherits DataGridViewTextBoxCell

    Private pColumn As DataGridViewMaskedEditColumn

    Public Sub New()
    End Sub


    'define the editing control type to be inserted in the grid
    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(MaskedEditEditingControl)
        End Get
    End Property

    'define the type of value that the cell will contain
    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' If the owning column is missing or is not a masked-edit column, the base text-cell
            ' value type applies.
            Dim col As DataGridViewMaskedEditColumn = TryCast(OwningColumn, DataGridViewMaskedEditColumn)
            If col Is Nothing Then
                Return MyBase.ValueType
            End If
            Return col.ValidatingType
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return ""
        End Get
    End Property

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' DirectCast throws unless the owning column is a DataGridViewMaskedEditColumn.
        pColumn = DirectCast(OwningColumn, DataGridViewMaskedEditColumn)

        'this is where we initialize the control's properties
        Dim ctl As MaskedEditEditingControl = DirectCast(DataGridView.EditingControl, MaskedEditEditingControl)
        ' The stored value, not initialFormattedValue, fills the control, and a null value gives
        ' empty text.
        If Not IsNothing(Me.Value) Then
            ctl.Text = Me.Value.ToString()
        Else
            ctl.Text = ""
        End If
        ctl.ValidatingType = pColumn.ValidatingType
        ctl.Mask = pColumn.Mask
        ctl.PromptChar = pColumn.PromptChar
    End Sub

End Class
