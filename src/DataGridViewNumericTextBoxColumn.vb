'/- A TEXT BOX COLUMN WHOSE CELLS TAKE DIGITS, AND A DECIMAL POINT OR A MINUS SIGN WHERE ALLOWED --//
Public Class DataGridViewNumericTextBoxColumn
    Inherits DataGridViewTextBoxColumn
    Public Property AllowDecimal As Boolean
    Public Property AllowMinus As Boolean

    Public Sub New()
        CellTemplate = New DataGridViewNumericTextBoxCell
    End Sub
End Class

Public Class DataGridViewNumericTextBoxCell
    Inherits DataGridViewTextBoxCell
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        '/ the editing control may be shared with other columns: the handler checks the column it edits
        RemoveHandler DataGridView.EditingControl.KeyPress, AddressOf EditingControl_KeyPress
        AddHandler DataGridView.EditingControl.KeyPress, AddressOf EditingControl_KeyPress
    End Sub
    Private Shared Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim mGrid As DataGridView = CType(sender, IDataGridViewEditingControl).EditingControlDataGridView
        Dim mColumn As DataGridViewNumericTextBoxColumn = TryCast(mGrid.Columns(mGrid.CurrentCell.ColumnIndex), DataGridViewNumericTextBoxColumn)
        If mColumn Is Nothing Or Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "." And mColumn.AllowDecimal Then Exit Sub
        If e.KeyChar = "-" And mColumn.AllowMinus Then Exit Sub
        e.Handled = True
    End Sub
End Class
