'/- THE BROWSE LIST: FIND, AND THE VENDOR LOOK-UP WITH ITS RULES --//
Public Class LookupTests
    Implements IDisposable
    ''' <summary>
    ''' Its constructor empties and reseeds the tables, so the seeds in each test are the only
    ''' glmast rows.
    ''' </summary>
    Private S As New Screen

    ''' <summary>
    ''' Collects every row's value in the named column of the browse list, in display order.
    ''' </summary>
    Private Function Listed(ByVal d As Form, ByVal column As String) As List(Of String)
        Dim codes As New List(Of String)
        For Each r As DataGridViewRow In CType(d, ADHelpShow).DataGridView1.Rows
            codes.Add(r.Cells(column).Value)
        Next
        Return codes
    End Function

    <Fact>
    Public Sub FindOpensThePickedDocumentAndCancelLeavesTheScreen()
        ' Numbers are seeded out of order, plus one of another type and one of another branch, and
        ' the list must leave out those two.
        Screen.Seed("2026000003", "2026-01-01")
        Screen.Seed("2026000001", "2026-01-01")
        Screen.Seed("2026000002", "2026-01-01", vochtype:="OTH")
        Screen.Seed("2026000009", "2026-01-01", brancode:=2)
        S.Open()
        Dim shown As List(Of String) = Nothing
        S.Answer(Sub(d)
                     shown = Listed(d, "vochno")
                     ' Row 1 is 2026000003 because the list is sorted by number. Enter picks it
                     ' through ProcessCmdKey.
                     CType(d, ADHelpShow).DataGridView1.CurrentCell = CType(d, ADHelpShow).DataGridView1.Rows(1).Cells(0)
                     Screen.Keys("key", "Return")
                 End Sub)
        S.Form.cmdFind.PerformClick()
        Assert.Equal({"2026000001", "2026000003"}, shown)
        Assert.Equal("2026000003", S.Form.vochno.Text)

        S.Answer(Sub(d) CType(d, ADHelpShow).cmdCancel.PerformClick())
        S.Form.cmdFind.PerformClick()
        ' One message is recorded per dialog seen. A cancelled Find keeps the loaded document and
        ' its edit button.
        Assert.Equal(2, S.Messages.Count)
        Assert.Equal("2026000003", S.Form.vochno.Text)
        Assert.True(S.Form.cmdEdt.Enabled)
    End Sub

    <Fact>
    Public Sub VendorLookUpFillsTheCodeAndItsNameShowsOnLeaving()
        S.Open()
        S.Form.cmdNew.PerformClick()
        Dim shown As List(Of String) = Nothing
        S.Answer(Sub(d)
                     shown = Listed(d, "acctcode")
                     CType(d, ADHelpShow).DataGridView1.CurrentCell = CType(d, ADHelpShow).DataGridView1.Rows(1).Cells(0)
                     CType(d, ADHelpShow).cmdOK.PerformClick()
                 End Sub)
        ' The lookup lists only branch 1 accounts that are not control accounts, so C100 and V009
        ' are absent.
        S.Form.h_corrcode.PerformClick()
        Assert.Equal({"V001", "V002"}, shown)
        Assert.Equal("V002", S.Form.corrcode.Text)
        ' The vendor name is filled in only when focus leaves the code box.
        S.Form.DataGridView1.Focus()
        S.Pump()
        Assert.Equal("Vendor Two", S.Form.corrdesc.Text)

        ' Calls the grid's protected OnCellDoubleClick on row 0 through reflection, as a mouse
        ' double-click would.
        S.Answer(Sub(d) GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                     .Invoke(CType(d, ADHelpShow).DataGridView1, {New DataGridViewCellEventArgs(0, 0)}))
        S.Form.corrcode.Focus()
        ' F2 in the code box opens the same lookup.
        Screen.Keys("key", "F2")
        S.Pump()
        Assert.Equal("V001", S.Form.corrcode.Text)

        ' MySQL reads a backslash in a string literal as an escape, so this stores V\01. The name
        ' lookup must then find the code with its backslash intact.
        Screen.Exec("insert into glaccts values (1,'V\\01','Vendor Backslash',2)")
        S.Form.corrcode.Text = "V\01"
        S.Form.DataGridView1.Focus()
        S.Pump()
        Assert.Equal("Vendor Backslash", S.Form.corrdesc.Text)
    End Sub

    <Fact>
    Public Sub VendorCodeNotInAccountsOrAControlAccountIsRefused()
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.Form.corrcode.Focus()
        ' An unknown code and a control account each raise a message when focus leaves the box.
        S.Form.corrcode.Text = "ZZZ"
        S.Form.DataGridView1.Focus()
        S.Pump()
        S.Form.corrcode.Text = "C100"
        S.Form.DataGridView1.Focus()
        S.Pump()
        Assert.Equal("Invalid Code, Please re-enter correct one!", S.Messages(0))
        Assert.Equal("It is a Control Account, cannot enter direct entry in this Account!", S.Messages(S.Messages.Count - 1))
        ' The control account's name is still shown after the refusal.
        Assert.Equal("Vendors Control", S.Form.corrdesc.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        S.Dispose()
    End Sub
End Class
