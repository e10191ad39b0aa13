'/- THE GRID: ADD AND DELETE ROWS, AMOUNT ENTRY, THE DATE DIALOG, AND ENTER MOVING ON --//
Public Class GridTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh Screen whose
    ''' constructor resets the test tables.
    ''' </summary>
    Private S As New Screen

    <Fact>
    Public Sub AddAndDeleteRowsOnlyWhileAddingOrEditing()
        S.Open()
        ' Before New the line buttons are off. They turn on only while a document is being added
        ' or edited.
        Assert.False(S.Form.BAdd.Enabled)
        Assert.False(S.Form.BDel.Enabled)
        S.Form.cmdNew.PerformClick()
        S.Form.BAdd.PerformClick()
        S.Form.BAdd.PerformClick()
        Dim g = S.Form.DataGridView1
        ' Lines are numbered from 1 in the order they are added.
        Assert.Equal(1.0, g.Rows(0).Cells("tranno").Value)
        Assert.Equal(2.0, g.Rows(1).Cells("tranno").Value)
        g.CurrentCell = g.Rows(0).Cells("refno")
        S.Form.BDel.PerformClick()
        ' After the first line is deleted, the remaining line keeps its tranno of 2, so lines are
        ' not renumbered.
        Assert.Equal(2.0, g.Rows(0).Cells("tranno").Value)
        ' The grid keeps its blank new row at the end.
        Assert.True(g.Rows(1).IsNewRow)
    End Sub

    <Fact>
    Public Sub AmountCellTakesDigitsMinusAndPointAndTheTotalFollows()
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.AddLine("INV-1", "2025/11/30", 100)
        S.Form.BAdd.PerformClick()
        Dim g = S.Form.DataGridView1
        g.Focus()
        g.CurrentCell = g.Rows(1).Cells("amount")
        S.Pump()
        ' Real key presses: the numeric cell refuses the letter a, while minus, digits and the
        ' point get through, which gives -12.5.
        Screen.Keys("type", "-1a2.5")
        S.Pump()
        Assert.Equal("-12.5", g.EditingControl.Text)
        g.CurrentCell = g.Rows(1).Cells("refno")
        S.Pump()
        Assert.Equal(-12.5, g.Rows(1).Cells("amount").Value)
        ' Leaving the cell commits the value as a number, and the total becomes 100 + (-12.5) =
        ' 87.50.
        Assert.Equal("87.50", S.Form.TotAmount.Text)
    End Sub

    <Fact>
    Public Sub DatePickOkWritesTheDateCancelLeavesItAndSaveKeepsIt()
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.AddLine("INV-1", "2025/11/30", 10)
        Dim g = S.Form.DataGridView1
        ' Queued before F2 so the watch timer in Screen answers the date dialog as soon as it
        ' becomes active.
        S.Answer(Sub(d)
                     CType(d, ADPickDate).MonthCalendar1.SetDate(#3/31/2025#)
                     CType(d, ADPickDate).cmdOK.PerformClick()
                 End Sub)
        g.Focus()
        g.CurrentCell = g.Rows(0).Cells("refdate")
        S.Pump()
        ' F2 in the date column opens ADPickDate, and the picked date is written as yyyy/MM/dd
        ' text.
        Screen.Keys("key", "F2")
        S.Pump()
        Assert.Equal("2025/03/31", g.Rows(0).Cells("refdate").Value)

        S.Answer(Sub(d) CType(d, ADPickDate).cmdCancel.PerformClick())
        S.ClickCell("h_refdate", 0)
        ' Two dialogs have been seen, the OK pick and the cancelled one. Cancel keeps the earlier
        ' date.
        Assert.Equal(2, S.Messages.Count)
        Assert.Equal("2025/03/31", g.Rows(0).Cells("refdate").Value)

        S.Form.cmdSav.PerformClick()
        ' Saving turns the slash text into a real date in gltran.
        Assert.Equal(#3/31/2025#, Screen.Rows("select refdate from gltran").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextFieldAndInTheGridToTheNextCell()
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.Form.corrcode.Focus()
        S.Pump()
        ' Enter in the vendor code moves focus on to the add-line button.
        Screen.Keys("key", "Return")
        S.Pump()
        Assert.True(S.Form.BAdd.Selected)

        S.Form.BAdd.PerformClick()
        Dim g = S.Form.DataGridView1
        g.Focus()
        g.CurrentCell = g.Rows(0).Cells("refno")
        S.Pump()
        Screen.Keys("key", "Return")
        S.Pump()
        ' Inside the grid, Enter moves right to the next column instead of down.
        Assert.Equal(g.Columns("refdate").Index, g.CurrentCell.ColumnIndex)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        S.Dispose()
    End Sub
End Class
