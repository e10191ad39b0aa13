''' <summary>
''' Modal browse list: Enter, the OK button or a double-click on a data row copies the current row's
''' mField cell into mResult and closes the dialog with OK. If there is no current row, nothing
''' happens. Enter is caught in ProcessCmdKey, so the grid never moves down a row. HelpShow fills
''' the grid and reads mResult afterwards.
''' </summary>
Public Class ADHelpShow
    Public mField As String = ""
    Public mResult As String = ""

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            SelectRow()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub SelectRow()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        mResult = DataGridView1.CurrentRow.Cells(mField).Value.ToString
        DialogResult = DialogResult.OK
    End Sub
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        SelectRow()
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then SelectRow()
    End Sub
End Class
