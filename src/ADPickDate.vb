''' <summary>
''' Date dialog: OK stores the calendar's first selected date and sets SelectPickDate; Cancel only
''' closes.
''' </summary>
Public Class ADPickDate
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        sPickDate = MonthCalendar1.SelectionStart
        SelectPickDate = True
        Me.Close()
    End Sub
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
