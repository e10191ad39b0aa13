'/- THE SCREEN'S OWN JOBS: OPEN, NEW AND SAVE, EDIT AND UNDO, DELETE, LOCKED, PREVIOUS AND NEXT, CLOSE --//
Public Class ScreenTests
    Implements IDisposable
    ''' <summary>
    ''' A fresh Screen for each test, so each test starts from the seeded tables.
    ''' </summary>
    Private S As New Screen

    <Fact>
    Public Sub OpenShowsTitleTypeBranchAndButtonsFollowAccess()
        Screen.Seed("2026000001", "2026-01-01")
        S.Open()
        ' The title reads: menu text @ company (user) Rel. followed by the assembly version.
        Assert.Equal("Vendor Opening Balance @ Test Company (TESTER) Rel. 1.0.0.0", S.Form.Text)
        Assert.Equal("VOP", S.Form.vochtype.Text)
        Assert.Equal("1", S.Form.brancode.Text)
        Assert.True(S.Form.cmdNew.Enabled)
        ' With access 0101, New and Delete are off and Edit stays on.
        S.Open(access:="0101", linkDoc:="2026000001")
        Assert.False(S.Form.cmdNew.Enabled)
        Assert.True(S.Form.cmdEdt.Enabled)
        Assert.False(S.Form.cmdDel.Enabled)
        ' An update-allow value of 0 turns off New, Edit and Delete even with full access.
        S.Open(updateAllow:=0, linkDoc:="2026000001")
        Assert.False(S.Form.cmdNew.Enabled)
        Assert.False(S.Form.cmdEdt.Enabled)
        Assert.False(S.Form.cmdDel.Enabled)
    End Sub

    <Fact>
    Public Sub OpenWithLinkedDocumentShowsItAtOnce()
        Screen.Seed("2026000004", "2026-01-01")
        ' A debit line of 75 appears in the screen's total as -75.00, so debits display as
        ' negative amounts.
        Screen.Exec("insert into gltran(brancode,vochtype,vochno,tranno,acctcode,refno,refdate,amount,drcrtype,iscancel) values (1,'VOP','2026000004',1,'V001','INV-9','2025-12-20',75,'D',0)")
        ' A linked document number makes the screen open that document at once.
        S.Open(linkDoc:="2026000004")
        Assert.Equal("2026000004", S.Form.vochno.Text)
        Assert.Equal("Vendor One", S.Form.corrdesc.Text)
        Assert.Equal("INV-9", S.Form.DataGridView1.Rows(0).Cells("refno").Value)
        Assert.Equal("2025/12/20", S.Form.DataGridView1.Rows(0).Cells("refdate").Value)
        Assert.Equal("-75.00", S.Form.TotAmount.Text)
        Assert.True(S.Form.cmdEdt.Enabled)
        Assert.True(S.Form.cmdDel.Enabled)
    End Sub

    <Fact>
    Public Sub NewAndSaveWritesVoucherAndOneLinePerAmount()
        S.Open()
        S.Form.cmdNew.PerformClick()
        ' A new document shows **NEW** until it is saved and starts with V001 as its vendor.
        Assert.Equal("**NEW**", S.Form.vochno.Text)
        Assert.Equal("V001", S.Form.corrcode.Text)
        ' Four lines: a negative amount, a positive one, a zero that is not saved, and one with no
        ' date.
        S.AddLine("INV-1", "2025/11/30", -100.5)
        S.AddLine("INV-2", "2025/12/15", 250)
        S.AddLine("INV-3", "2025/12/16", 0)
        S.AddLine("INV\4", Nothing, 20)
        S.Form.cmdSav.PerformClick()

        ' The voucher date is 2026-01-01, so numbering counts within 2026 and, with no earlier
        ' numbers, starts at 2026000001.
        Assert.Equal("2026000001", S.Form.vochno.Text)
        Dim mast = Screen.Rows("select * from glmast")
        Assert.Equal(1, mast.Rows.Count)
        Assert.Equal(#1/1/2026#, mast.Rows(0)("vochdate"))
        Assert.Equal("V001", mast.Rows(0)("corrcode"))
        Assert.Equal("TESTER", mast.Rows(0)("entruser"))
        Dim lines = Screen.Rows("select * from gltran where vochno='2026000001' order by tranno")
        Assert.Equal(3, lines.Rows.Count)
        ' A negative entry is saved as a debit with drcrsign 1 and its size in dramount.
        Assert.Equal("D", lines.Rows(0)("drcrtype"))
        Assert.Equal(100.5D, CDec(lines.Rows(0)("dramount")))
        Assert.Equal(1, lines.Rows(0)("drcrsign"))
        Assert.Equal(#11/30/2025#, lines.Rows(0)("refdate"))
        ' A positive entry is saved as a credit with drcrsign -1 and its size in cramount.
        Assert.Equal("C", lines.Rows(1)("drcrtype"))
        Assert.Equal(250D, CDec(lines.Rows(1)("cramount")))
        Assert.Equal(-1, lines.Rows(1)("drcrsign"))
        Assert.Equal("INV-2", lines.Rows(1)("refno"))
        ' A line without a date is saved with today's date in both refdate and vochdate.
        Assert.Equal(Date.Today, lines.Rows(2)("refdate"))
        Assert.Equal(Date.Today, lines.Rows(2)("vochdate"))
        ' The backslash in INV\4 reaches the table unchanged.
        Assert.Equal("INV\4", lines.Rows(2)("refno"))
        ' The grid now holds only the three saved lines.
        Assert.Equal(3, S.Form.DataGridView1.Rows.Count)
        ' The total is -100.5 + 250 + 20 = 169.50.
        Assert.Equal("169.50", S.Form.TotAmount.Text)
        Assert.True(S.Form.cmdNew.Enabled)
    End Sub

    <Fact>
    Public Sub SaveWithoutVendorCodeOrLinesWarnsAndStops()
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.Form.corrcode.Text = ""
        S.AddLine("INV-1", "2025/11/30", 10)
        S.Form.cmdSav.PerformClick()
        ' The missing vendor code is checked first and stops the save before anything is written.
        Assert.Equal({"Enter proper corresponding Code, save will not process further"}, S.Messages)
        Assert.Equal(0, Screen.Rows("select * from glmast").Rows.Count)
        Assert.True(S.Form.cmdSav.Enabled)
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.Form.cmdSav.PerformClick()
        ' With a code but no lines, the second message follows. Messages belongs to Screen, so it
        ' keeps growing across reopens.
        Assert.Equal({"Enter proper corresponding Code, save will not process further", "No Child Transactions exist, save will not process further"}, S.Messages)
        Assert.Equal(0, Screen.Rows("select * from glmast").Rows.Count)
    End Sub

    <Fact>
    Public Sub SaveNumbersFollowOnWithinBranchTypeAndYear()
        ' Only VOP numbers of 2026 in branch 1 count, so 2026000007 is followed by 2026000008. The
        ' 2025, OTH and branch 2 numbers are ignored.
        Screen.Seed("2026000007", "2026-01-01")
        Screen.Seed("2025000050", "2025-01-01")
        Screen.Seed("2026000020", "2026-01-01", vochtype:="OTH")
        Screen.Seed("2026000099", "2026-01-01", brancode:=2)
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.AddLine("INV-1", "2025/11/30", 10)
        S.Form.cmdSav.PerformClick()
        Assert.Equal("2026000008", S.Form.vochno.Text)
    End Sub

    <Fact>
    Public Sub SaveShowsTheDatabaseErrorAndStaysInEdit()
        ' An 11-character voucher type makes the insert fail, and the server's message is shown.
        S.Open(vochType:="TOOLONGTYPE")
        S.Form.cmdNew.PerformClick()
        S.AddLine("INV-1", "2025/11/30", 10)
        S.Form.cmdSav.PerformClick()
        Assert.Contains("Data too long", Assert.Single(S.Messages))
        ' After the failed save, Save stays on, so the document is still being edited.
        Assert.True(S.Form.cmdSav.Enabled)
    End Sub

    <Fact>
    Public Sub EditThenSaveReplacesLinesAndUndoDropsChanges()
        S.Open()
        S.Form.cmdNew.PerformClick()
        S.AddLine("INV-1", "2025/11/30", 10)
        S.Form.cmdSav.PerformClick()

        S.Form.cmdEdt.PerformClick()
        ' Saving after edit replaces the stored lines: the first amount becomes 300, and the added
        ' -40 line is saved as a debit.
        S.Form.DataGridView1.Rows(0).Cells("amount").Value = 300
        S.AddLine("INV-2", "2025/12/01", -40)
        S.Form.cmdSav.PerformClick()
        Dim lines = Screen.Rows("select refno,amount,drcrtype from gltran order by tranno")
        Assert.Equal(2, lines.Rows.Count)
        Assert.Equal(300D, CDec(lines.Rows(0)("amount")))
        Assert.Equal("INV-2", lines.Rows(1)("refno"))
        Assert.Equal("D", lines.Rows(1)("drcrtype"))
        ' The total is 300 + (-40) = 260.00.
        Assert.Equal("260.00", S.Form.TotAmount.Text)

        S.Form.cmdEdt.PerformClick()
        S.Form.DataGridView1.Rows(0).Cells("amount").Value = 1
        ' Undo shows the stored document again, with the amount back at 300.00, and writes
        ' nothing.
        S.Form.cmdRev.PerformClick()
        Assert.Equal("300.00", S.Form.DataGridView1.Rows(0).Cells("amount").Value)
        Assert.Equal("260.00", S.Form.TotAmount.Text)
        Assert.Equal(2, Screen.Rows("select * from gltran").Rows.Count)
        Assert.True(S.Form.cmdEdt.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteAfterYesCancelsTheDocument()
        Screen.Seed("2026000001", "2026-01-01")
        Screen.Exec("insert into gltran(brancode,vochtype,vochno,tranno,amount,drcrtype,iscancel) values (1,'VOP','2026000001',1,5,'C',0);" &
                    "insert into gltranlink values (1,'VOP','2026000001',0)")
        S.Open(linkDoc:="2026000001")
        ' Answering No to the confirm leaves the document as it was.
        S.Answer(DialogResult.No)
        S.Form.cmdDel.PerformClick()
        Assert.Equal(0, Screen.Rows("select iscancel from glmast").Rows(0)(0))

        ' A 21-character user makes the cancel update fail. Messages(2) follows the No and Yes
        ' confirms, and glmast still shows 0.
        sUserId = New String("U"c, 21)
        S.Answer(DialogResult.Yes)
        S.Form.cmdDel.PerformClick()
        Assert.StartsWith("Cancellation Failed ...... Data too long", S.Messages(2))
        Assert.Equal(0, Screen.Rows("select iscancel from glmast").Rows(0)(0))

        sUserId = "TESTER"
        S.Answer(DialogResult.Yes)
        S.Form.cmdDel.PerformClick()
        Dim mast = Screen.Rows("select * from glmast").Rows(0)
        ' A successful cancel marks glmast, gltran and gltranlink with iscancel 1 and records the
        ' user and the time.
        Assert.Equal(1, mast("iscancel"))
        Assert.Equal("TESTER", mast("cancuser"))
        Assert.StartsWith(Format(Now, "yyyy-MM-dd"), mast("cancdate"))
        Assert.Equal(1, Screen.Rows("select iscancel from gltran").Rows(0)(0))
        Assert.Equal(1, Screen.Rows("select iscancel from gltranlink").Rows(0)(0))
        ' Messages(4) follows the third confirm at index 3.
        Assert.Equal("Document Cancelled Seccessfully!", S.Messages(4))

        S.Open(linkDoc:="2026000001")
        ' Reopened, a cancelled document shows its marker and can be neither edited nor deleted.
        Assert.True(S.Form.isCancel.Visible)
        Assert.False(S.Form.cmdEdt.Enabled)
        Assert.False(S.Form.cmdDel.Enabled)
    End Sub

    <Fact>
    Public Sub DocumentOnOrBeforeAPostingDateIsLocked()
        Screen.Seed("2026000001", "2026-01-01")
        ' A posting stamp of 2025-12-31 leaves the 2026-01-01 document editable.
        Screen.Exec("insert into adposting values ('20251231 10:00')")
        S.Open(linkDoc:="2026000001")
        Assert.False(S.Form.islocked.Visible)
        Assert.True(S.Form.cmdEdt.Enabled)

        ' A stamp of 2026-01-01 10:00 locks the document and turns off Edit and Delete.
        Screen.Exec("insert into adposting values ('20260101 10:00')")
        S.Open(linkDoc:="2026000001")
        Assert.True(S.Form.islocked.Visible)
        Assert.False(S.Form.cmdEdt.Enabled)
        Assert.False(S.Form.cmdDel.Enabled)
    End Sub

    <Fact>
    Public Sub PreviousAndNextStepInNumberOrderAndCloseCloses()
        ' Numbers are seeded out of order with gaps, and the OTH document between them is skipped.
        Screen.Seed("2026000010", "2026-01-01")
        Screen.Seed("2026000002", "2026-01-01")
        Screen.Seed("2026000001", "2026-01-01")
        Screen.Seed("2026000005", "2026-01-01", vochtype:="OTH")
        S.Open(linkDoc:="2026000002")
        S.Form.cmdNext.PerformClick()
        Assert.Equal("2026000010", S.Form.vochno.Text)
        ' Next at the last document stays on it.
        S.Form.cmdNext.PerformClick()
        Assert.Equal("2026000010", S.Form.vochno.Text)
        S.Form.cmdPrev.PerformClick()
        ' Two steps back from 2026000010 pass 2026000002 and reach 2026000001.
        S.Form.cmdPrev.PerformClick()
        Assert.Equal("2026000001", S.Form.vochno.Text)
        ' Close disposes the form.
        S.Form.cmdExt.PerformClick()
        Assert.True(S.Form.IsDisposed)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        S.Dispose()
    End Sub
End Class
