'/- OPENS THE REAL SCREEN AS THE HOST MENU DOES, ON A FRESH TEST DATABASE, AND ANSWERS ITS MODAL DIALOGS --//
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real POUpdtVOP on a test database. It sets the session values as the host menu does,
''' pumps the message loop, and answers each modal dialog from a queue.
''' </summary>
Public Class Screen
    Implements IDisposable
    ''' <summary>
    ''' Local test server and database. The constructor wipes its tables.
    ''' </summary>
    Public Const ConnStr As String = "server=127.0.0.1;port=3306;database=erp_test;uid=erp;pwd=erp;SslMode=None"
    Public Form As POUpdtVOP
    ''' <summary>
    ''' Text of each modal dialog seen, in order. It uses the private msgbox_text field where the
    ''' dialog has one, and otherwise the form's Name.
    ''' </summary>
    Public Messages As New List(Of String)
    Private Answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Dialogs already handled, so a dialog that stays active over several ticks is answered only
    ''' once.
    ''' </summary>
    Private Answered As New List(Of Form)
    ''' <summary>
    ''' A Windows Forms timer ticks only while a message loop runs: during Pump, or inside a modal
    ''' dialog's own loop. That is how dialogs opened by a button click get answered.
    ''' </summary>
    Private WithEvents Watch As New Timer With {.Interval = 20}

    Public Sub New()
        ' Clears every table the screen uses, then seeds one setup row with V001, which a new
        ' document shows as its vendor, two year starts and four accounts. The last glaccts column
        ' is the value HelpShow compares with 1.
        Exec("delete from adsetup; delete from adconfig; delete from adyears; delete from adposting; delete from glaccts;" &
             "delete from glmast; delete from gltran; delete from gltranlink;" &
             "insert into adsetup values ('PC1','V001'); insert into adyears values ('2026-01-01'),('2027-01-01');" &
             "insert into glaccts values (1,'V001','Vendor One',2),(1,'V002','Vendor Two',2),(1,'C100','Vendors Control',1),(2,'V009','Other Branch Vendor',2)")
    End Sub

    Public Sub Open(Optional ByVal access As String = "1111", Optional ByVal updateAllow As Integer = 1, Optional ByVal linkDoc As String = "", Optional ByVal vochType As String = "VOP")
        ' Disposing the previous form first lets one test reopen the screen with other session
        ' values.
        If Form IsNot Nothing Then Form.Dispose()
        dsnCompType = "MYSQL" : dsnCompStr = ConnStr
        sUserId = "TESTER" : sCompName = "Test Company" : sMenudesc = "Vendor Opening Balance"
        ' Set before New POUpdtVOP, as the host menu does before it opens a screen.
        sBranCode = "1" : sFormpara = vochType : sAccess = access : spovop_update_allow = updateAllow : sLinkDoc = linkDoc
        sComponentPath = IO.Path.GetDirectoryName(GetType(POUpdtVOP).Assembly.Location)
        Form = New POUpdtVOP
        Form.Show()
        Watch.Start()
        ' Lets the form's load run and settle before the test goes on.
        Pump()
    End Sub

    '/ the next modal dialog gets this answer; a dialog with none left is closed with OK
    Public Sub Answer(ByVal action As Action(Of Form))
        Answers.Enqueue(action)
    End Sub
    Public Sub Answer(ByVal result As DialogResult)
        Answer(Sub(d) d.DialogResult = result)
    End Sub
    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        Dim open(Application.OpenForms.Count - 1) As Form
        ' Works on a copy of OpenForms, since answering a dialog closes it and changes the
        ' collection.
        CType(Application.OpenForms, ICollection).CopyTo(open, 0)
        For Each d As Form In open
            ' Only the active modal form not yet handled is answered.
            If d.Modal AndAlso System.Windows.Forms.Form.ActiveForm Is d AndAlso Not Answered.Contains(d) Then
                Answered.Add(d)
                Dim text = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(text Is Nothing, d.Name, CStr(text.GetValue(d))))
                If Answers.Count > 0 Then Answers.Dequeue()(d) Else d.DialogResult = DialogResult.OK
                ' One dialog per tick, so a dialog opened by this answer is caught on a later
                ' tick.
                Exit For
            End If
        Next
    End Sub

    '/ runs the message loop a moment, as the host's Application.Run does (DoEvents skips key preprocessing)
    Public Sub Pump()
        ' A fresh ApplicationContext gives a real nested message loop. The one-shot 60 ms timer
        ' stops itself and ends that loop with ExitThread.
        Dim loopContext As New ApplicationContext
        Dim stopper As New Timer With {.Interval = 60}
        AddHandler stopper.Tick, Sub()
                                     stopper.Stop()
                                     loopContext.ExitThread()
                                 End Sub
        stopper.Start()
        Application.Run(loopContext)
    End Sub
    '/ real key presses to the focused window, e.g. Keys("key", "F2") or Keys("type", "-12.5"); Pump() handles them
    Public Shared Sub Keys(ByVal command As String, ByVal keys As String)
        ' xdotool sends keys through the X display. WaitForExit returns once they are sent, and
        ' the form handles them on the next Pump.
        Process.Start("xdotool", command & " --delay 20 -- " & keys).WaitForExit()
    End Sub
    '/ what the grid raises when a cell is clicked with the mouse
    Public Sub ClickCell(ByVal column As String, ByVal row As Integer)
        Dim g = Form.DataGridView1
        g.CurrentCell = g.Rows(row).Cells(column)
        ' OnCellClick is protected, so it is called through reflection after the current cell is
        ' set.
        g.GetType().GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(g.Columns(column).Index, row)})
        Pump()
    End Sub
    '/ a line typed into the grid: document number, date and amount
    Public Sub AddLine(ByVal refno As String, ByVal refdate As String, ByVal amount As Double)
        Form.BAdd.PerformClick()
        ' Rows.Count - 2 is the row BAdd just added, the last one before the blank new row.
        Dim row = Form.DataGridView1.Rows(Form.DataGridView1.Rows.Count - 2)
        row.Cells("refno").Value = refno
        row.Cells("refdate").Value = refdate
        row.Cells("amount").Value = amount
    End Sub

    Public Shared Sub Exec(ByVal sql As String)
        Using conn As New MySqlConnection(ConnStr)
            conn.Open()
            Call New MySqlCommand(sql, conn).ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function Rows(ByVal sql As String) As DataTable
        Dim table As New DataTable
        Using conn As New MySqlConnection(ConnStr)
            Call New MySqlDataAdapter(sql, conn).Fill(table)
        End Using
        Return table
    End Function
    '/ a saved document's glmast row
    Public Shared Sub Seed(ByVal vochno As String, ByVal vochdate As String, Optional ByVal vochtype As String = "VOP", Optional ByVal brancode As Integer = 1)
        ' Values are pasted into the SQL text. The vendor is always V001 and the document is not
        ' cancelled.
        Exec("insert into glmast(brancode,vochtype,vochno,vochdate,corrcode,iscancel) values (" & brancode & ",'" & vochtype & "','" & vochno & "','" & vochdate & "','V001',0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        Watch.Stop()
    End Sub
End Class
