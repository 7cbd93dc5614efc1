''' <summary>
''' Grid column whose cells edit through a masked text box; it holds the mask, prompt character
''' and validating type that each DataGridViewMaskedEditCell reads.
''' </summary>
Public Class DataGridViewMaskedEditColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' Mask, PromptChar and ValidatingType are plain public fields, so Clone below is the only
    ''' thing that carries them over to a copied column.
    ''' </summary>
    Public Mask As String = ""
    Public PromptChar As Char = "_"c
    Public ValidatingType As Type = GetType(String)

    Public Sub New()
        ' The cell passed to the base becomes the column's CellTemplate, so every cell the grid
        ' creates for this column is a DataGridViewMaskedEditCell.
        MyBase.New(New DataGridViewMaskedEditCell())
    End Sub

    ''' <summary>
    ''' The base Clone copies only DataGridViewColumn's own settings into a new object of this same
    ''' type, which is why the cast holds. The three fields are copied by hand; without that, a
    ''' cloned column would start with an empty mask, "_" and String.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim col As DataGridViewMaskedEditColumn = DirectCast(MyBase.Clone(), DataGridViewMaskedEditColumn)
        col.Mask = Mask
        col.PromptChar = PromptChar
        col.ValidatingType = ValidatingType
        Return col
    End Function

End Class

''' <summary>
''' The masked text box that a DataGridViewMaskedEditCell puts in the grid while it is edited.
''' </summary>
Public Class MaskedEditEditingControl
    Inherits MaskedTextBox
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' The grid sets and reads these through the interface properties: the grid that hosts the box,
    ''' the row being edited, and whether the text changed since the flag was last cleared.
    ''' </summary>
    Private grid As DataGridView
    Private changed As Boolean
    Private row As Integer

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return grid
        End Get
        Set(ByVal value As DataGridView)
            grid = value
        End Set
    End Property

    ''' <summary>
    ''' The formatted value is the box's Text, with whatever literals and prompts the mask leaves in
    ''' it. A Nothing value is stored as an empty string.
    ''' </summary>
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.Text
        End Get
        Set(ByVal value As Object)
            Me.Text = value & ""
        End Set
    End Property

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return row
        End Get
        Set(ByVal value As Integer)
            row = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return changed
        End Get
        Set(ByVal value As Boolean)
            changed = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.ForeColor = dataGridViewCellStyle.ForeColor
        Me.BackColor = dataGridViewCellStyle.BackColor
    End Sub

    ''' <summary>
    ''' Masking with KeyCode strips the modifiers, so Shift+Left or Ctrl+End also stay in the box.
    ''' The six keys are always kept so the caret can move and delete inside the mask. Any other key
    ''' stays in the box only when the grid does not want it.
    ''' </summary>
    Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        Select Case keyData And Keys.KeyCode
            Case Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.Delete, Keys.Back
                Return True
            Case Else
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Me.Text
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        If selectAll Then Me.SelectAll()
    End Sub

    ''' <summary>
    ''' Every text change, typed or set through EditingControlFormattedValue, marks the value
    ''' changed and tells the grid its current cell is dirty, so the grid will push the text back to
    ''' the cell. The flag is already set when the base raises TextChanged.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        changed = True
        If grid IsNot Nothing Then grid.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(e)
    End Sub

End Class
