Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.VariantType
Imports MySql.Data.MySqlClient

''' <summary>
''' Form for entering and maintaining a voucher whose lines all post to one corresponding account.
''' The header lives in glmast and the lines in gltran, and every enable and refresh routine reads
''' the two mode fields AddMode and CurRec.
''' </summary>
Public Class POUpdtVOP
    ''' <summary>
    ''' Shared scratch buffer for SQL text. Most handlers overwrite it before each query, so its
    ''' content only means something right after it is built.
    ''' </summary>
    Dim mQuery As String
    Dim ActiInit As VariantType
    ''' <summary>
    ''' Set to VariantType.Null (1) once the shown voucher number has a glmast row, and to Empty (0)
    ''' otherwise. Button enabling relies on the test "CurRec &gt; 0".
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' Holds VariantType.Empty (0) while browsing and VariantType.Null (1) while adding or editing.
    ''' This is why other routines test it with "&lt; 1" and "&gt;= 1".
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Error counter for the save and cancel routines. It is reset to Empty (0) and incremented
    ''' once per failed check.
    ''' </summary>
    Dim misErrors As VariantType

    Dim MaxCode As VariantType
    Dim CurrCode As VariantType

    ''' <summary>
    ''' Line counter that numbers tranno in sequence. Both the grid load and the save restart it at
    ''' zero.
    ''' </summary>
    Dim mtranno As Integer
    Dim dtFindHelpData As DataTable

    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String

    Dim mCurrDate As Date


    ''' <summary>
    ''' Default corresponding account for new vouchers. It is first read from adsetup.bankcode and
    ''' then replaced by the last saved code after each successful save.
    ''' </summary>
    Dim mCorrCode As String
    '/- PENGATURAN AKSES --//
    Dim AlowAdd As Boolean
    ''' <summary>
    ''' Together with AlowAdd, these flags come from the sAccess string in Load and gate the command
    ''' buttons in ButtRefr.
    ''' </summary>
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean

    Dim sPCtrCode As String = ""

    ''' <summary>
    ''' Display date format, replaced in Load by the DATE-FORMAT-DISPLAY setting when that setting
    ''' is not blank.
    ''' </summary>
    Dim mdtfmtdisp As String = "dd/MMM/yyyy"

    ''' <summary>
    ''' Fixed en-US culture for the amount column, so amounts show with a comma thousands separator
    ''' and a period decimal point whatever the machine culture is.
    ''' </summary>
    Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

    ''' <summary>
    ''' Turns Enter into Tab for the listed control types, so Enter walks the form field by field.
    ''' Returning True tells WinForms the key has been handled, and keys outside the list go to the
    ''' base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Dim X As Long
        ' For a key message, WParam carries the virtual key code, which is compared directly with
        ' the Keys values.
        X = msg.WParam.ToInt32()
        Select Case X
            Case Keys.Enter
                Dim tName As String
                ' Matching is on the upper-cased runtime type name, so a subclass of one of these
                ' controls has a different name and falls to Case Else.
                tName = ActiveControl.GetType.Name.Trim.ToUpper()
                Select Case tName
                    Case "NumericUpDown".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "TextBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "RadioButton".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "Checkbox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "TabControl".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "Splitcontainer".ToUpper

                    Case Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    '/*** FORM RELATED ROUTINES ***/
    Private Sub POUpdtVOP_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the form centred in the working area of whichever screen it is on after every
        ' resize. Example: a working area 1920 wide starting at 0 and a form 900 wide give Left =
        ' 510.
        Dim scr As Rectangle = Screen.FromControl(Me).WorkingArea
        Top = scr.Top + CInt(scr.Height / 2 - Height / 2)
        Left = scr.Left + CInt(scr.Width / 2 - Width / 2)
    End Sub
    Private Sub POUpdtVOP_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim xVersion As String = ""
        ' The version in the caption is read from this assembly's own DLL in sComponentPath. If
        ' that file is absent, the caption ends with an empty release string.
        Dim myFile As String = Me.[GetType]().Assembly.GetName().Name
        myFile += ".dll"
        If System.IO.File.Exists(sComponentPath & "\" & myFile) Then
            Dim xInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & myFile)
            xVersion = xInfo.FileVersion.ToString
        End If

        Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Rel. " & xVersion

        ' sAccess is a string of flags read by position: 1 add, 2 edit, 3 delete, 4 print. For
        ' "1101", add, edit and print are allowed and delete is not; a shorter string gives False
        ' for the missing positions because Mid returns "".
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"

        ' A non-positive spovop_update_allow makes the form view-only whatever sAccess says, while
        ' print access is kept.
        If spovop_update_allow <= 0 Then
            AlowAdd = False : AlowEdt = False : AlowDel = False
        End If

        ' Starts in browse mode with no record loaded. The InitReco call below depends on AddMode
        ' being Empty to run its lookup.
        ActiInit = Empty
        CurRec = Empty
        AddMode = Empty

        brancode.Text = sBranCode
        ' The voucher type comes from sFormpara and feeds @vochtype in every query, so one form
        ' class serves whichever type it is opened for.
        vochtype.Text = sFormpara
        mCurrDate = VB.Now

        KeyPreview = True

        '/ get default ctr code 
        sPCtrCode = getitem(dsnCompType, dsnCompStr, "select pctrcode from adsetup")
        mdtfmtdisp = getitem(dsnCompType, dsnCompStr, "select propertyvalue from adconfig where propertyname='DATE-FORMAT-DISPLAY' ")
        ' A blank or missing setting falls back to the built-in display format.
        If Len(Trim(mdtfmtdisp)) <= 0 Then mdtfmtdisp = "dd/MMM/yyyy"
        mCorrCode = getitem(dsnCompType, dsnCompStr, "select bankcode from adsetup")
        sPCtrCode = getitem(dsnCompType, dsnCompStr, "select pctrcode from adsetup")

        ' Columns must exist before InitReco fills the grid. RefrRows clears vochno, so the first
        ' InitReco shows an empty form.
        SetupGridView()
        RefrRows()
        InitReco()

        TabControl1.SelectedTab = TabPage1

        ' When the form is opened with sLinkDoc set, that voucher number is loaded straight away
        ' in browse mode.
        linkvochno.Text = sLinkDoc

        If Not Len(Trim(linkvochno.Text)) = 0 Then

            TabControl1.SelectedTab = TabPage1
            vochno.Text = linkvochno.Text

            AddMode = Empty
            InitReco()


        End If

    End Sub
    ''' <summary>
    ''' Clears the voucher number so the next refresh shows no document.
    ''' </summary>
    Private Sub RefrRows()

        vochno.Text = ""

    End Sub
    ''' <summary>
    ''' Builds a new parameter set from the current text box values on every call, so a query sees
    ''' the voucher number as it is at that moment. This matters in the save, which may assign a new
    ''' number before its statements run. brancode is never a parameter; it is concatenated through
    ''' Val, which yields a number.
    ''' </summary>
    Private Function SqlParams() As MySqlParameter()
        Return {New MySqlParameter("@vochtype", vochtype.Text), New MySqlParameter("@vochno", vochno.Text), New MySqlParameter("@corrcode", corrcode.Text), New MySqlParameter("@userid", sUserId)}
    End Function
    ''' <summary>
    ''' Decides whether the shown voucher number exists, then redraws and re-enables the form. The
    ''' lookup only runs in browse mode; in add or edit mode CurRec is left as the caller set it.
    ''' </summary>
    Private Sub InitReco()
        If AddMode = Empty Then
            CurRec = Empty
            AddMode = Empty
            Dim MyChk As DataTable
            ' An empty voucher number skips the lookup and leaves CurRec Empty, so the form shows
            ' blank.
            If Len(Trim(vochno.Text)) > 0 Then
                mQuery = "Select vochtype,vochno,vochdate From glmast where brancode=" & Val(brancode.Text) & " and vochtype=@vochtype and vochno=@vochno "
                MyChk = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())
                ' Any matching glmast row, cancelled or not, counts as an existing record.
                If MyChk.Rows.Count >= 1 Then
                    CurRec = Null
                End If
            End If
        End If
        RefrForm()
        ActiForm()
    End Sub
    ''' <summary>
    ''' Fills the header and totals from the database. The header is reset only when browsing or
    ''' when starting a new voucher (AddMode Null with CurRec Empty) and is left alone in edit mode.
    ''' The account description, grid and total are reloaded in every mode.
    ''' </summary>
    Private Sub RefrForm()
        Dim myDs As DataTable
        Dim TmpStr, XDate As String
        Dim AcctDs As DataTable
        If AddMode = Empty Or (AddMode = Null And CurRec = Empty) Then
            isCancel.Visible = False
            islocked.Visible = False
            mErrMessage = ""
            TotAmount.Text = 0
            corrcode.Text = ""
            corrdesc.Text = ""
            ' CurRec <= 0 means no stored header. A new voucher gets the "**NEW**" placeholder
            ' number, which the save replaces, plus the default corresponding account.
            If CurRec <= 0 Then
                If AddMode = Null Then
                    vochno.Text = "**NEW**"
                    corrcode.Text = mCorrCode
                End If

            ElseIf Len(Trim(vochno.Text)) > 0 Then
                mQuery = "Select * from glmast where brancode=" & Val(brancode.Text) & " " _
                    & "and  vochtype=@vochtype and vochno=@vochno "
                myDs = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())
                If myDs.Rows.Count >= 1 Then
                    ' isCancel and islocked are shown only when the column holds a positive value;
                    ' NULL and zero both count as not set. ButtRefr later reads these label
                    ' visibilities as the record's state.
                    If IsDBNull(myDs.Rows(0)("isCancel")) Then
                        isCancel.Visible = False
                    Else
                        If myDs.Rows(0)("isCancel") <= 0 Then
                            isCancel.Visible = False
                        Else
                            isCancel.Visible = True
                        End If
                    End If
                    If IsDBNull(myDs.Rows(0)("islocked")) Then
                        islocked.Visible = False
                    Else
                        If myDs.Rows(0)("islocked") <= 0 Then
                            islocked.Visible = False
                        Else
                            islocked.Visible = True
                        End If
                    End If
                    ' The DBNull test picks "" so a NULL audit column shows empty.
                    entruser.Text = IIf(IsDBNull(myDs.Rows(0)("entruser")), "", myDs.Rows(0)("entruser"))
                    entrdate.Text = IIf(IsDBNull(myDs.Rows(0)("entrdate")), "", myDs.Rows(0)("entrdate"))
                    updtuser.Text = IIf(IsDBNull(myDs.Rows(0)("updtuser")), "", myDs.Rows(0)("updtuser"))
                    updtdate.Text = IIf(IsDBNull(myDs.Rows(0)("updtdate")), "", myDs.Rows(0)("updtdate"))
                    cancuser.Text = IIf(IsDBNull(myDs.Rows(0)("cancuser")), "", myDs.Rows(0)("cancuser"))
                    cancdate.Text = IIf(IsDBNull(myDs.Rows(0)("cancdate")), "", myDs.Rows(0)("cancdate"))
                    corrcode.Text = IIf(IsDBNull(myDs.Rows(0)("corrcode")), "", myDs.Rows(0)("corrcode"))

                    ' Dates become yyyyMMdd text so that comparing them as strings orders them the
                    ' same way as the dates themselves.
                    XDate = VB.Format(myDs.Rows(0)("vochdate"), "yyyyMMdd")
                    TmpStr = "0"

                    ' The voucher shows as locked when any posting record's postdate, by its first
                    ' eight characters, is on or after the voucher date. The result goes through
                    ' Val, so no row gives 0 and the label keeps the value set from glmast.
                    TmpStr = getitem(dsnCompType, dsnCompStr, "select '1' from adposting where left(postdate,8)>='" & XDate & "' ")
                    If Val(TmpStr) >= 1 Then islocked.Visible = True
                End If
            End If
        End If
        ' The description is looked up again in every mode, so it follows the code shown in the
        ' field.
        corrdesc.Text = ""
        If Not Len(Trim(corrcode.Text)) = 0 Then
            mQuery = "Select * from glaccts where brancode=" & Val(brancode.Text) & " and acctcode=@corrcode "
            AcctDs = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())
            If AcctDs.Rows.Count >= 1 Then
                corrdesc.Text = IIf(IsDBNull(AcctDs.Rows(0)("acctdesc")), "", AcctDs.Rows(0)("acctdesc"))
            End If
        End If

        PopDataGridView()
        RefrTotal()

    End Sub
    ''' <summary>
    ''' Applies AddMode to the controls: the account field, its help button, the grid and the row
    ''' buttons are editable only when AddMode is Null (1). The grid's placeholder new row appears
    ''' only in edit mode, and the save allows for it when counting rows.
    ''' </summary>
    Private Sub ActiForm()
        TabControl1.SelectedTab = TabPage1
        corrcode.ReadOnly = AddMode < 1
        h_corrcode.Enabled = AddMode >= 1

        DataGridView1.ReadOnly = (AddMode < 1)
        BAdd.Enabled = AddMode >= 1
        BDel.Enabled = AddMode >= 1
        If AddMode <= 0 Then
            DataGridView1.AllowUserToAddRows = False
        Else
            DataGridView1.AllowUserToAddRows = True
        End If
        ButtRefr()
        If AddMode = Empty Then
            ' A grey panel marks browse mode.
            Panel1.BackColor = Color.LightGray
        Else
            Panel1.BackColor = Color.Transparent
        End If
    End Sub
    ''' <summary>
    ''' Every command except Exit is first disabled, then re-enabled by mode, and only while the
    ''' first tab is showing.
    ''' </summary>
    Private Sub ButtRefr()
        cmdNew.Enabled = False : cmdEdt.Enabled = False : cmdDel.Enabled = False
        cmdSav.Enabled = False : cmdRev.Enabled = False
        cmdExt.Enabled = True
        cmdPrev.Enabled = False : cmdNext.Enabled = False
        If TabControl1.SelectedTab Is TabPage1 Then
            If AddMode = Empty Then
                cmdNew.Enabled = AlowAdd
                ' Edit and delete need the user right, a stored record, and neither the cancelled
                ' nor the locked label visible.
                cmdEdt.Enabled = AlowEdt And CurRec > 0 And Not isCancel.Visible And Not islocked.Visible
                cmdDel.Enabled = AlowDel And CurRec > 0 And Not isCancel.Visible And Not islocked.Visible
                cmdSav.Enabled = False : cmdRev.Enabled = False
                cmdExt.Enabled = True
                cmdPrev.Enabled = True : cmdNext.Enabled = True
            Else
                ' During add or edit only save and revert are offered, so the user leaves that
                ' mode through one of them.
                cmdSav.Enabled = True : cmdRev.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts a new voucher. AddMode Null with CurRec Empty makes InitReco skip its lookup and
    ''' RefrForm clear the header and show "**NEW**". A click while already editing does nothing.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        TabControl1.SelectedTab = TabPage1
        If AddMode = Empty Then
            AddMode = Null
            CurRec = Empty
            InitReco()
        Else

        End If

    End Sub
    ''' <summary>
    ''' Switches to edit mode without reloading, so the stored header and lines stay in the controls
    ''' and CurRec keeps its value. The save then reuses the current number.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        TabControl1.SelectedTab = TabPage1
        If AddMode = Empty Then AddMode = Null
        ActiForm()

    End Sub
    ''' <summary>
    ''' Cancels rather than deletes: the header, its lines and its link rows are flagged iscancel=1,
    ''' and the canceller and time are recorded on the header.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim msgresult As Object
        TabControl1.SelectedTab = TabPage1

        If AddMode = Empty Then
            msgresult = MsgBox("Are You Sure, Delete this document ?", MsgBoxStyle.YesNo, "Question")

            If msgresult = MsgBoxResult.Yes Then
                misErrors = Empty
                mErrMessage = ""

                mQuery = "Update glmast set "
                mQuery = mQuery & "iscancel=1,"
                mQuery = mQuery + "cancuser=@userid,"
                mQuery = mQuery + "cancdate='" & VB.Format(VB.Now, sDtFmtSaveTm) & "' "
                mQuery = mQuery & "Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                ' exec_sql returns error text, and empty text counts as success. Each later update
                ' runs only if the one before returned none, and the three updates are separate
                ' calls.
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "update gltran set iscancel=1 "
                    mQuery = mQuery & "Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                End If
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "update gltranlink set iscancel=1 "
                    mQuery = mQuery & "Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                End If
                ' On failure the message stays in txtMessage and the document remains shown.
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = mErrMessage
                    MsgBox("Cancellation Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                End If
                MsgBox("Document Cancelled Seccessfully!")
                ' After success the number is cleared, so the form returns to an empty browse
                ' state rather than showing the cancelled voucher.
                vochno.Text = ""
                AddMode = Empty
                CurRec = Empty
                InitReco()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves in stages: validate, choose the voucher date, number a new voucher, insert or update
    ''' the glmast header, then replace the gltran lines and clear the gltranlink rows. A stage that
    ''' returns error text shows it and stops, and the stages already written stay in place.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        Dim MyChk As DataTable
        Dim TmpStr As String
        Dim TmpStr2 As String
        Dim jvh_crr, jvh_drr As Double
        Dim mVochDate As Date
        Dim msgresult As VariantType
        Dim pMsgbox As VariantType
        Dim mrow As Integer
        Dim svochamount As Double
        Dim stransdate As Date
        Dim mParams As New List(Of MySqlParameter)

        ' The total is recalculated first so it matches the grid being saved.
        RefrTotal()

        misErrors = Empty
        If misErrors <= 0 And Len(Trim(corrcode.Text)) <= 0 Then
            msgresult = MsgBox("Enter proper corresponding Code, save will not process further", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        ' The row count leaves out the placeholder new row when it is shown. Example: three grid
        ' rows with adding allowed count as two entered lines.
        If misErrors <= 0 And DataGridView1.Rows.Count - IIf(DataGridView1.AllowUserToAddRows, 1, 0) <= 0 Then
            pMsgbox = MsgBox("No Child Transactions exist, save will not process further", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors > 0 Then
        Else
            If misErrors > 0 Then Exit Sub
            ' The voucher date is the yearfrom of the earliest adyears row. It falls back to today
            ' when the table is empty or that value is NULL.
            mVochDate = VB.Now
            mQuery = "Select * from adyears order by yearfrom "
            MyChk = getdata(dsnCompType, dsnCompStr, mQuery)
            If MyChk.Rows.Count > 0 Then
                If IsDBNull(MyChk.Rows(0)("yearfrom")) Then
                Else
                    mVochDate = VB.Format(MyChk.Rows(0)("yearfrom"), sDtQuery)
                End If
            End If
            txtMessage.Text = ""
            misErrors = Empty
            mErrMessage = ""

            ' A new or unnumbered voucher gets its number from ChckGLVno before any statement
            ' runs. Because SqlParams reads vochno afresh, every later statement in this save uses
            ' that number.
            If CurRec <= 0 Or Len(Trim(vochno.Text)) <= 0 Or vochno.Text = "**NEW**" Then
                vochno.Text = ChckGLVno(mVochDate, vochtype.Text, brancode.Text)
            End If
            mQuery = "brancode=" & Val(brancode.Text) & " and  vochtype=trim(@vochtype) "
            mQuery = mQuery & "and vochno=trim(@vochno) "

            ' The header is inserted only when no glmast row exists for this branch, type and
            ' number. An existing header goes straight to the update below.
            If check_tranexist(dsnCompType, dsnCompStr, "glmast", mQuery, SqlParams()) = True Then

            Else
                mQuery = "Insert Into glmast(brancode,vochtype,vochno," _
                    & "iscancel,cancuser,cancdate,entruser,entrdate) "
                mQuery = mQuery & "Values(" & Val(brancode.Text) & ",@vochtype," _
                    & "trim(@vochno),"
                ' New headers start uncancelled with the entering user and time; the update that
                ' follows sets the other header fields.
                mQuery = mQuery & "0,'','',@userid,'" & VB.Format(Now, "yyyyMMdd HH:mm") & "'"
                mQuery = mQuery & ")"
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                If Len(Trim(mErrMessage)) <= 0 Then
                    ' Marks the record as stored so the form reloads it after the save.
                    CurRec = Null
                Else
                    MsgBox(mQuery & " - " & mErrMessage)
                    Exit Sub
                End If
            End If
            If Len(Trim(mErrMessage)) <= 0 Then

                mQuery = "Update glmast Set "
                ' The update rewrites the date, account and audit fields and clears any
                ' cancellation, so saving a cancelled voucher reinstates it.
                mQuery = mQuery & "vochdate='" & VB.Format(mVochDate, sDtFmtSave) & "',"
                mQuery = mQuery & "corrcode=@corrcode,"
                mQuery = mQuery & "iscancel=0,cancuser='',cancdate=null,"
                mQuery = mQuery & "updtuser=@userid,"
                mQuery = mQuery + "updtdate='" & VB.Format(Now, "yyyyMMdd HH:mm") & "' "
                mQuery = mQuery & "where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                If Len(Trim(mErrMessage)) > 0 Then
                    MsgBox(mQuery & " - " & mErrMessage)
                    Exit Sub
                End If
            End If

            TmpStr = ""
            TmpStr2 = ""
            jvh_crr = 0
            jvh_drr = 0
            If Len(Trim(mErrMessage)) <= 0 Then

                mtranno = 0
                ' Builds one multi-statement batch of gltran inserts, one per grid row with a
                ' non-zero amount. Rows with a blank, NULL or zero amount are skipped and use no
                ' line number, so tranno runs 1, 2, 3 over the saved lines only.
                For mrow = 0 To DataGridView1.Rows.Count - 1
                    If IsDBNull(DataGridView1.Rows(mrow).Cells("amount").Value) Then
                    Else
                        If Val(DataGridView1.Rows(mrow).Cells("amount").Value) = 0 Then
                        Else
                            svochamount = 0
                            If IsDBNull(DataGridView1.Rows(mrow).Cells("amount").Value) Then
                            Else
                                ' Commas are stripped because Val stops at the first comma:
                                ' "1,250.00" would otherwise read as 1.
                                svochamount = Val(Replace(DataGridView1.Rows(mrow).Cells("amount").Value, ",", ""))
                            End If
                            ' A row with no reference date takes today's date, and that date is
                            ' written to both vochdate and refdate of the line.
                            stransdate = Now
                            If IsDBNull(DataGridView1.Rows(mrow).Cells("refdate").Value) Or IsNothing(DataGridView1.Rows(mrow).Cells("refdate").Value) Then
                            Else
                                stransdate = VB.Format(CDate(DataGridView1.Rows(mrow).Cells("refdate").Value), sDtQuery)
                            End If

                            mtranno = mtranno + 1
                            TmpStr = TmpStr & "Insert Into gltran(brancode,vochtype,vochno,tranno,"
                            TmpStr = TmpStr & "vochdate,acctcode,refno,refdate,remarks,amount,drcrtype,drcrsign,"
                            TmpStr = TmpStr & "dramount,cramount,acctcorr,"
                            TmpStr = TmpStr & "iscancel) "
                            TmpStr = TmpStr & "Values(" & Val(brancode.Text) & ",@vochtype,@vochno," & mtranno & ","
                            TmpStr = TmpStr & "'" & VB.Format(stransdate, sDtFmtSave) & "',"
                            ' Every line posts to the corresponding account; the grid supplies
                            ' only the reference, date and amount.
                            TmpStr = TmpStr & "trim(@corrcode),"
                            TmpStr = TmpStr & "@refno" & mtranno & ","
                            ' Each reference gets its own numbered parameter (@refno1, @refno2,
                            ' ...) so all of them travel in one batch. Apostrophes are removed
                            ' from the value.
                            mParams.Add(New MySqlParameter("@refno" & mtranno, Trim(Replace(DataGridView1.Rows(mrow).Cells("refno").Value, "'", ""))))
                            TmpStr = TmpStr & "'" & VB.Format(stransdate, sDtFmtSave) & "',"
                            TmpStr = TmpStr & "'TO RECORD OPENING BALANCE',"
                            TmpStr = TmpStr & "" & Math.Abs(svochamount) & ","
                            ' The grid sign decides the side: negative is a debit, positive a
                            ' credit. Example: -250 gives drcrtype D, drcrsign 1, amount 250,
                            ' dramount 250, cramount 0; 250 gives C, -1, amount 250, dramount 0,
                            ' cramount 250.
                            If svochamount <= 0 Then
                                TmpStr = TmpStr & "'D',1,"
                                TmpStr = TmpStr & "" & Math.Abs(svochamount) & ",0,"
                            Else
                                TmpStr = TmpStr & "'C',-1,"
                                TmpStr = TmpStr & "0," & Math.Abs(svochamount) & ","
                            End If
                            TmpStr = TmpStr & "'',"
                            TmpStr = TmpStr & "0);"
                            ' Zero amounts never reach here, so ">= 0" collects only credits.
                            If svochamount >= 0 Then
                                jvh_crr = jvh_crr + svochamount
                            Else
                                jvh_drr = jvh_drr + Math.Abs(svochamount)
                            End If
                        End If
                    End If
                Next
            End If

            ' When no line was built, the stored gltran lines are left as they are.
            If Len(Trim(TmpStr)) > 0 Then
                ' Old lines are flagged first, then the new lines are inserted uncancelled, and
                ' only then are flagged rows deleted. This order keeps the old lines until the new
                ' batch succeeds and makes sure the delete spares the fresh rows.
                mQuery = "update gltran set iscancel=1 "
                mQuery = mQuery & "Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                If Len(Trim(mErrMessage)) > 0 Then
                    MsgBox(mQuery & " - " & mErrMessage)
                    Exit Sub
                End If
                If Len(Trim(mErrMessage)) <= 0 Then
                    ' The batch needs both the numbered reference parameters and the common
                    ' voucher parameters, so the two lists are merged.
                    mParams.AddRange(SqlParams())
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, TmpStr, mParams.ToArray)
                    If Len(Trim(mErrMessage)) > 0 Then
                        MsgBox(TmpStr & " - " & mErrMessage)
                        Exit Sub
                    End If
                End If
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "Delete From gltran Where iscancel=1 "
                    mQuery = mQuery & "and brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                    If Len(Trim(mErrMessage)) > 0 Then
                        MsgBox(mQuery & " - " & mErrMessage)
                        Exit Sub
                    End If
                End If
            End If

            ' Link rows for the voucher are flagged and then deleted, so none remain for it after
            ' a save.
            If Len(Trim(mErrMessage)) <= 0 Then
                mQuery = "update gltranlink set iscancel=1 "
                mQuery = mQuery & "Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                If Len(Trim(mErrMessage)) > 0 Then
                    MsgBox(mQuery & " - " & mErrMessage)
                    Exit Sub
                End If
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "Delete From gltranlink Where iscancel=1 "
                    mQuery = mQuery & "and brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno=@vochno "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery, SqlParams())
                    If Len(Trim(mErrMessage)) > 0 Then
                        MsgBox(mQuery & " - " & mErrMessage)
                        Exit Sub
                    End If
                End If
            End If


            If Len(Trim(mErrMessage)) > 0 Then
                misErrors = misErrors + 1
                txtMessage.Text = mErrMessage
                MsgBox("Saving Failed ...... " & Trim(mErrMessage))
            Else
                ' The saved account becomes the default for the next new voucher, and the form
                ' returns to browse mode showing the stored record.
                mCorrCode = Trim(corrcode.Text)
                AddMode = Empty
                CurRec = Null
                RefrForm()
                ActiForm()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Discards unsaved changes by returning to browse mode and reloading whatever voucher number
    ''' is shown.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = Empty
        AddMode = Empty
        InitReco()

    End Sub
    ''' <summary>
    ''' Moves to the nearest lower voucher number of the same type and branch. MAX over no rows
    ''' still returns one row holding NULL, which becomes "" and leaves the form unchanged at the
    ''' first voucher.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        TabControl1.SelectedTab = TabPage1
        Dim myDs As DataTable
        Dim TmpStr As String
        TmpStr = ""
        mQuery = "select max(vochno) as vochno From glmast Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno<" & _
            "@vochno "
        myDs = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())
        If myDs.Rows.Count <= 0 Then
        Else
            TmpStr = IIf(IsDBNull(myDs.Rows(0)("vochno")), "", myDs.Rows(0)("vochno"))
        End If
        If Not Len(Trim(TmpStr)) = 0 Then
            vochno.Text = TmpStr
            AddMode = Empty
            InitReco()
        End If
    End Sub
    ''' <summary>
    ''' Works like cmdPrev_Click but takes the nearest higher number with MIN. At the last voucher
    ''' nothing changes.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        TabControl1.SelectedTab = TabPage1
        Dim myDs As DataTable
        Dim TmpStr As String
        TmpStr = ""
        mQuery = "select min(vochno) as vochno From glmast Where brancode=" & Val(brancode.Text) & " and  vochtype=@vochtype and vochno>" & _
            "@vochno "
        myDs = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())
        If myDs.Rows.Count <= 0 Then
        Else
            TmpStr = IIf(IsDBNull(myDs.Rows(0)("vochno")), "", myDs.Rows(0)("vochno"))
        End If
        If Not Len(Trim(TmpStr)) = 0 Then
            vochno.Text = TmpStr
            AddMode = Empty
            InitReco()
        End If
    End Sub
    ''' <summary>
    ''' In edit mode only, opens the "VENDCODE" lookup seeded with the current code and puts the
    ''' choice in the account field.
    ''' </summary>
    Private Sub h_corrcode_Click(sender As System.Object, e As System.EventArgs) Handles h_corrcode.Click
        If AddMode < 1 Then Exit Sub
        corrcode.Text = HelpShow("VENDCODE", Me.Name, corrcode.Text, "acctcode", "")
        corrcode.Focus()
    End Sub
    ''' <summary>
    ''' F2 gives keyboard access to the same lookup as the help button.
    ''' </summary>
    Private Sub corrcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles corrcode.KeyDown
        If AddMode < 1 Then Exit Sub
        If e.KeyCode = Keys.F2 Then
            corrcode.Text = HelpShow("VENDCODE", Me.Name, corrcode.Text, "acctcode", "")
            corrcode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Checks the account when leaving the field in edit mode. An unknown code, or one whose
    ''' ctrldetl is 1 or less, is rejected with a message and focus goes back to the field; the text
    ''' itself is not cleared.
    ''' </summary>
    Private Sub corrcode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles corrcode.LostFocus
        If AddMode >= 1 Then
            corrdesc.Text = ""
            If Not Len(Trim(corrcode.Text)) = 0 Then
                Dim myDs As DataTable
                mQuery = "Select * from glaccts where brancode=" & Val(brancode.Text) & " and acctcode=@corrcode "
                myDs = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())

                If myDs.Rows.Count >= 1 Then
                    corrdesc.Text = IIf(IsDBNull(myDs.Rows(0)("acctdesc")), "", myDs.Rows(0)("acctdesc"))

                    If Val(myDs.Rows(0)("ctrldetl")) <= 1 Then
                        MsgBox("It is a Control Account, cannot enter direct entry in this Account!")
                        corrcode.Focus() : Exit Sub
                    End If

                Else
                    MsgBox("Invalid Code, Please re-enter correct one!")
                    corrcode.Focus()
                    Exit Sub
                End If
            End If

        End If

    End Sub
    '/*** Styling And Populate The Grid ***/
    Private Sub BAdd_Click(sender As System.Object, e As System.EventArgs) Handles BAdd.Click
        ' Errors raised while adding the row are ignored, and focus returns to the grid
        ' afterwards.
        On Error Resume Next
        With DataGridView1
            .Rows.Add(Val(DataGridView1.Rows.Count.ToString))
        End With
        On Error GoTo 0
        DataGridView1.Focus()
    End Sub
    Private Sub BDel_Click(sender As System.Object, e As System.EventArgs) Handles BDel.Click
        ' Errors are ignored, which covers a click with no current row. The placeholder new row is
        ' never removed.
        On Error Resume Next
        If DataGridView1.CurrentRow.IsNewRow = False Then
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)

        End If
        On Error GoTo 0
        RefrTotal()
    End Sub
    ''' <summary>
    ''' Builds the five grid columns from scratch. Columns.Clear lets PopDataGridView call this on
    ''' every reload, and the amount column uses DataGridViewNumericTextBoxColumn with decimals and
    ''' a minus sign allowed.
    ''' </summary>
    Private Sub SetupGridView()
        Dim TColumn1 As New DataGridViewTextBoxColumn
        With TColumn1
            .HeaderText = "#."
            .Name = "tranno"
            .DataPropertyName = "tranno"
            .Width = 35
            .ValueType = GetType(Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        Dim TColumn2 As New DataGridViewTextBoxColumn
        With TColumn2
            .HeaderText = "Document No."
            .Name = "refno"
            .DataPropertyName = "refno"
            .Width = 150
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(String)
            .MaxInputLength = 50
        End With
        Dim TColumn22 As New DataGridViewTextBoxColumn
        With TColumn22
            .HeaderText = "Document Date"
            .Name = "refdate"
            .DataPropertyName = "refdate"
            .Width = 150
            ' Read-only, so the date can only be set through the ">" button column or F2 in the
            ' date column.
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(String)
            .MaxInputLength = 50
        End With
        Dim TColumn221 As New DataGridViewButtonColumn
        With TColumn221
            .HeaderText = ">"
            .Name = "h_refdate"
            .DataPropertyName = "h_refdate"
            .Text = ">"
            .Width = 20
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(String)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        Dim TColumn3 As New DataGridViewNumericTextBoxColumn
        With TColumn3
            .HeaderText = "Amount"
            .Name = "amount"
            .DataPropertyName = "amount"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 100
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            ' Format N2 with the en-US culture gives values such as 1,250.00.
            .DefaultCellStyle.FormatProvider = ci
            .DefaultCellStyle.Format = "N2"
        End With

        With DataGridView1
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            .Columns.Clear()
            .Columns.Add(TColumn1)
            .Columns.Add(TColumn2)
            .Columns.Add(TColumn22)
            .Columns.Add(TColumn221)
            .Columns.Add(TColumn3)
            .Refresh()

        End With

    End Sub
    ''' <summary>
    ''' Reloads the grid with the voucher's uncancelled gltran lines in tranno order, or leaves it
    ''' empty when no number is shown.
    ''' </summary>
    Private Sub PopDataGridView()
        DataGridView1.Rows.Clear()
        SetupGridView()
        Dim myDs As DataTable
        Dim mrow As Integer
        Dim svochamount As Double
        Dim stransdate As Date
        Dim strRow() As String
        If Len(Trim(vochno.Text)) > 0 Then
            mQuery = "Select b.tranno,b.acctcode,c.acctdesc,b.refno,b.refdate,b.remarks,"
            mQuery = mQuery & "b.drcrtype,b.drcrsign,b.amount,b.dramount,b.cramount "
            mQuery = mQuery & "From (gltran b "
            mQuery = mQuery & "left join glaccts c on c.brancode=b.brancode and c.acctcode=b.acctcode) "
            mQuery = mQuery & "where (b.iscancel is null or b.iscancel<=0) "
            mQuery = mQuery & "and b.brancode=" & Val(brancode.Text) & " and b.vochtype=@vochtype and b.vochno=@vochno "
            mQuery = mQuery & "order by b.tranno "
            myDs = getdata(dsnCompType, dsnCompStr, mQuery, SqlParams())
            mtranno = 0
            For mrow = 0 To myDs.Rows.Count - 1
                ' Lines with a NULL acctcode are skipped and not numbered.
                If Not IsDBNull(myDs.Rows(mrow)("acctcode")) Then
                    svochamount = 0
                    If IsDBNull(myDs.Rows(mrow)("amount")) Then
                    Else
                        svochamount = Val(myDs.Rows(mrow)("amount"))
                    End If
                    ' Debits show negative and credits positive, the same convention the save uses
                    ' to pick the side. A line saved as D 250 comes back as -250.00 and saves
                    ' again unchanged.
                    If myDs.Rows(mrow)("drcrtype") = "D" Then svochamount = svochamount * -1
                    stransdate = Now
                    If IsDBNull(myDs.Rows(mrow)("refdate")) Then
                    Else
                        stransdate = VB.Format(myDs.Rows(mrow)("refdate"), sDtQuery)
                    End If
                    ' Shown numbers restart from 1, independent of the stored tranno.
                    mtranno = mtranno + 1
                    ' Values go in column order: number, reference, date, an empty button cell and
                    ' the formatted amount.
                    strRow = New String() {mtranno, _
                        IIf(IsDBNull(myDs.Rows(mrow)("refno")), " ", myDs.Rows(mrow)("refno")), _
                        VB.Format(stransdate, sDtQuery), _
                        "", _
                        VB.Format(svochamount, "#,##0.00")}
                    DataGridView1.Rows.Add(strRow)
                End If
            Next
        End If

        ' Column formatting is applied again after the rows are added.
        Dim Tcol As DataGridViewColumn
        Tcol = DataGridView1.Columns("amount")
        Tcol.ValueType = GetType(Double)
        Tcol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Tcol.DefaultCellStyle.FormatProvider = ci
        Tcol.DefaultCellStyle.Format = "N2"
        Tcol = Nothing

    End Sub
    ''' <summary>
    ''' In edit mode, a click on the "&gt;" cell opens ADPickDate. SelectPickDate is cleared before
    ''' the dialog and read after it closes, and sPickDate is copied in yyyy/MM/dd form only when
    ''' SelectPickDate is True. The total refreshes on every click.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If AddMode >= 1 Then
            With DataGridView1
                If .Rows.Count >= 1 Then
                    If UCase(.Columns(.CurrentCell.ColumnIndex).Name) = "H_REFDATE" Then
                        SelectPickDate = False
                        Dim ADatePick As New ADPickDate
                        With ADatePick
                            .ShowDialog()
                        End With
                        If SelectPickDate = True Then
                            Dim pDate As Date
                            pDate = sPickDate
                            DataGridView1.CurrentRow.Cells("REFDATE").Value = VB.Format(pDate, "yyyy/MM/dd")
                        End If

                    End If
                End If
            End With
        End If
        RefrTotal()

    End Sub
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        RefrTotal()
    End Sub
    ''' <summary>
    ''' Handling the event suppresses the grid's default error dialog for values that fail to
    ''' convert.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' In edit mode, Enter moves right along the row and wraps to the first column of the next row;
    ''' on the last cell of the last row it stays put. SuppressKeyPress stops the grid's own Enter
    ''' move.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Dim ncol, nrow As Integer
        If AddMode >= 1 Then
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    ncol = Me.DataGridView1.CurrentCell.ColumnIndex
                    nrow = Me.DataGridView1.CurrentCell.RowIndex
                    If ncol = Me.DataGridView1.Columns.Count - 1 Then
                        If nrow < Me.DataGridView1.Rows.Count - 1 Then
                            Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(0, nrow + 1)
                        End If
                    Else
                        Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(ncol + 1, nrow)
                    End If
                ' F2 on the date column opens the same picker as the ">" button.
                Case Keys.F2
                    With DataGridView1
                        If .Rows.Count >= 1 Then
                            If UCase(.Columns(.CurrentCell.ColumnIndex).Name) = "REFDATE" Then
                                SelectPickDate = False
                                Dim ADatePick As New ADPickDate
                                With ADatePick
                                    .ShowDialog()
                                End With
                                If SelectPickDate = True Then
                                    Dim pDate As Date
                                    pDate = sPickDate
                                    DataGridView1.CurrentRow.Cells("REFDATE").Value = VB.Format(pDate, "yyyy/MM/dd")
                                End If
                            End If
                            .Focus()
                        End If
                    End With
            End Select
        End If
        RefrTotal()
    End Sub
    Private Sub DataGridView1_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        RefrTotal()
    End Sub
    ''' <summary>
    ''' Sums the amount column into TotAmount. The running value stays unformatted inside the loop
    ''' because Val would stop at a thousands comma; only the final value is formatted. Example:
    ''' "1,250.00" and "-250.00" give 1000, shown as "1,000.00".
    ''' </summary>
    Private Sub RefrTotal()
        On Error Resume Next
        TotAmount.Text = 0
        Dim nn As Integer
        For nn = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(nn).Cells("amount").Value) Then
            Else
                TotAmount.Text = Val(TotAmount.Text) + Val(Replace(DataGridView1.Rows(nn).Cells("amount").Value, ",", ""))
            End If
        Next

        TotAmount.Text = VB.Format(Val(TotAmount.Text), "#,##0.00")
        On Error GoTo 0
    End Sub
    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(2)
    End Sub
    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(1)
    End Sub
    ''' <summary>
    ''' Selects the voucher's uncancelled lines joined to the header, line account, corresponding
    ''' account and project, leaving out lines posted to the header's corresponding account. It
    ''' stops with a message when nothing matches, then maps the voucher type to a document title.
    ''' Callers pass 1 for preview and 2 for print.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)
        TabControl1.SelectedTab = TabPage1
        Me.Cursor = Cursors.AppStarting
        Dim myDs As DataTable
        Dim cDocName, TmpStr As String
        TmpStr = "select b.vochtype,b.vochno,b.vochdate,"
        TmpStr = TmpStr & "b.tranno,b.acctcode,c.acctdesc,b.refno,b.refdate,b.remarks,b.amount,b.drcrtype,b.drcrsign,b.dramount,b.cramount,"
        TmpStr = TmpStr & "b.cctrcode,b.pctrcode,a.corrcode,d.acctdesc as corrdesc,a.cheqno,a.cheqdate,a.cheqdrwn,"
        TmpStr = TmpStr & "b.projcode,e.projdesc "
        TmpStr = TmpStr & "from ((((gltran b "
        TmpStr = TmpStr & "left join glmast a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno ) "
        TmpStr = TmpStr & "left join glaccts c on c.brancode=b.brancode and c.acctcode=b.acctcode ) "
        TmpStr = TmpStr & "left join glaccts d on d.brancode=a.brancode and d.acctcode=a.corrcode ) "
        TmpStr = TmpStr & "left join glprojects e on e.projcode=b.projcode ) "
        TmpStr = TmpStr & "where (b.iscancel is null or b.iscancel<=0) and b.vochtype=@vochtype "
        TmpStr = TmpStr & "and b.brancode=" & Val(brancode.Text) & " and b.vochno=@vochno "
        TmpStr = TmpStr & "and b.acctcode<>a.corrcode "
        TmpStr = TmpStr & "order by b.tranno "
        myDs = getdata(dsnCompType, dsnCompStr, TmpStr, SqlParams())
        If myDs.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If
        cDocName = ""
        If vochtype.Text = "RV" Then
            cDocName = "Receipt Voucher"
        ElseIf vochtype.Text = "PV" Then
            cDocName = "Payment Voucher"
        ElseIf vochtype.Text = "CR" Then
            cDocName = "Cash Receipt Voucher"
        ElseIf vochtype.Text = "CP" Then
            cDocName = "Cash Payment Voucher"
        ElseIf vochtype.Text = "BR" Then
            cDocName = "Bank Receipt Voucher"
        ElseIf vochtype.Text = "BP" Then
            cDocName = "Bank Payment Voucher"
        ElseIf vochtype.Text = "PC" Then
            cDocName = "Petty Cash Voucher"
        End If

    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    Private Sub corrcode_TextChanged(sender As Object, e As System.EventArgs) Handles corrcode.TextChanged

    End Sub
    Private Sub TabControl1_Click(sender As Object, e As System.EventArgs) Handles TabControl1.Click
    End Sub
    ''' <summary>
    ''' Button state depends on the selected tab, so it is recomputed whenever the tab changes.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ButtRefr()
    End Sub
    Private Sub TabControl1_TabIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.TabIndexChanged
        ButtRefr()
    End Sub
    ''' <summary>
    ''' Lets the user pick a voucher number from the "vochno" lookup, filtered by the current type,
    ''' and loads it in browse mode.
    ''' </summary>
    Private Sub cmdFind_Click(sender As Object, e As System.EventArgs) Handles cmdFind.Click
        TabControl1.SelectedTab = TabPage1
        Dim mBrowse As String = ""

        mBrowse = HelpShow("vochno", Me.Name, vochtype.Text, "vochno", "")
        ' Nothing converts to 0 here, so the test means a non-blank selection; an empty lookup
        ' result leaves the form unchanged.
        If Len(Trim(mBrowse)) <> Nothing Then
            vochno.Text = mBrowse
            AddMode = Empty
            InitReco()
        End If

    End Sub
End Class
