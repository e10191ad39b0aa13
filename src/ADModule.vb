Imports MySql.Data.MySqlClient

''' <summary>
''' Each database helper opens its own MySQL connection inside Using, so no connection stays open
''' after a call returns, even when the call throws.
''' </summary>
Public Module ADModule
    '/- SESSION VALUES, SET BY THE HOST MENU BEFORE IT OPENS A SCREEN --//
    Public sUserId As String = ""
    Public sCompName As String = ""
    Public sMenudesc As String = ""
    Public sAccess As String = ""
    Public sBranCode As String = ""
    Public sFormpara As String = ""
    Public sLinkDoc As String = ""
    Public sComponentPath As String = ""
    Public spovop_update_allow As Integer = 0
    Public dsnCompType As String = "MYSQL"
    Public dsnCompStr As String = ""

    '/- DATE FORMATS --//
    Public sDtFmtSave As String = "yyyy-MM-dd"
    Public sDtFmtSaveTm As String = "yyyy-MM-dd HH:mm:ss"
    Public sDtQuery As String = "yyyy/MM/dd"

    '/- DATE PICKED IN ADPickDate --//
    Public sPickDate As Date
    Public SelectPickDate As Boolean

    '/ pParams: the values that the query names as @parameters
    Public Function getdata(ByVal pType As String, ByVal pConnStr As String, ByVal pQuery As String, ByVal ParamArray pParams() As MySqlParameter) As DataTable
        Dim mTable As New DataTable
        ' Fill opens and closes the connection itself. Any exception reaches the caller, unlike in
        ' exec_sql.
        Using mConn As New MySqlConnection(pConnStr)
            Dim mCmd As New MySqlCommand(pQuery, mConn)
            ' An empty ParamArray adds nothing, so plain queries without parameters work through
            ' the same path.
            mCmd.Parameters.AddRange(pParams)
            Dim mAdapter As New MySqlDataAdapter(mCmd)
            mAdapter.Fill(mTable)
        End Using
        Return mTable
    End Function
    Public Function getitem(ByVal pType As String, ByVal pConnStr As String, ByVal pQuery As String) As String
        Dim mTable As DataTable = getdata(pType, pConnStr, pQuery)
        ' No row and a NULL first value both give "", so callers cannot tell a missing record from
        ' an empty column.
        If mTable.Rows.Count <= 0 OrElse IsDBNull(mTable.Rows(0)(0)) Then Return ""
        Return mTable.Rows(0)(0).ToString
    End Function
    Public Function exec_sql(ByVal pType As String, ByVal pConnStr As String, ByVal pQuery As String, ByVal ParamArray pParams() As MySqlParameter) As String
        ' Errors come back as a returned message, not a thrown exception: "" means success, and
        ' anything else is the exception text, such as the "Data too long" text the tests look
        ' for.
        Try
            Using mConn As New MySqlConnection(pConnStr)
                mConn.Open()
                Dim mCmd As New MySqlCommand(pQuery, mConn)
                mCmd.Parameters.AddRange(pParams)
                mCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function
    Public Function check_tranexist(ByVal pType As String, ByVal pConnStr As String, ByVal pTable As String, ByVal pCondition As String, ByVal ParamArray pParams() As MySqlParameter) As Boolean
        ' pTable and pCondition are pasted into the SQL text, and only values in pParams are sent
        ' as parameters. limit 1 stops at the first match.
        Return getdata(pType, pConnStr, "select 1 from " & pTable & " where " & pCondition & " limit 1", pParams).Rows.Count > 0
    End Function

    '/- NEXT FREE DOCUMENT NUMBER: YEAR AND A ZERO-PADDED SERIAL, e.g. 2026000001 --//
    Public Function ChckGLVno(ByVal pDate As Date, ByVal pVochType As String, ByVal pBranCode As String) As String
        Dim mYear As String = Format(pDate, "yyyy")
        ' The like pattern keeps the search to numbers of the same year, and branch and type must
        ' match too, so each branch, type and year counts on its own.
        Dim mTable As DataTable = getdata(dsnCompType, dsnCompStr, "select max(vochno) from glmast where brancode=@brancode and vochtype=@vochtype and vochno like @vochno",
            New MySqlParameter("@brancode", Val(pBranCode)), New MySqlParameter("@vochtype", pVochType), New MySqlParameter("@vochno", mYear & "%"))
        Dim mLast As String = ""
        ' max() always returns one row, NULL when nothing matches, so Rows(0) exists. With no
        ' match mLast stays "" and the serial starts at 1.
        If Not IsDBNull(mTable.Rows(0)(0)) Then mLast = mTable.Rows(0)(0)
        ' Mid from position 5 drops the four year digits: for 2026000007, Val("000007") + 1 = 8,
        ' giving 2026000008. For "" it gives 2026000001.
        Return mYear & Format(Val(Mid(mLast, 5)) + 1, "000000")
    End Function

    '/- BROWSE LIST: RETURNS THE CHOSEN ROW'S pField, OR "" --//
    Public Function HelpShow(ByVal pHelpCode As String, ByVal pFormName As String, ByVal pFilter As String, ByVal pField As String, ByVal pExtra As String) As String
        Dim mQuery As String
        Select Case UCase(pHelpCode)
            Case "VENDCODE"
                mQuery = "select acctcode,acctdesc from glaccts where brancode=@brancode and ctrldetl>1 order by acctcode"
            Case "VOCHNO"
                mQuery = "select vochno,vochdate,corrcode from glmast where brancode=@brancode and vochtype=@vochtype order by vochno"
            Case Else
                ' An unknown help code returns "" without showing any dialog.
                Return ""
        End Select
        Dim mHelp As New ADHelpShow
        mHelp.mField = pField
        ' Both parameters go to either query. The branch comes from the session's sBranCode, and
        ' pFilter fills @vochtype.
        mHelp.DataGridView1.DataSource = getdata(dsnCompType, dsnCompStr, mQuery, New MySqlParameter("@brancode", Val(sBranCode)), New MySqlParameter("@vochtype", pFilter))
        ' Any close other than OK, including Cancel or the window's close box, gives "".
        If mHelp.ShowDialog() <> DialogResult.OK Then Return ""
        Return mHelp.mResult
    End Function
End Module
