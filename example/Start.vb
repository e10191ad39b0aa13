'/- STANDS IN FOR THE SUITE'S HOST MENU, WHICH IS NOT PART OF THIS PROJECT: IT SETS THE SESSION VALUES AND OPENS THE SCREEN --//
'/- usage: POUpdtVOPStart.exe [user] [branch] [access flags] [voucher type] [update allow] [linked document] --//
Module Start
    Function Arg(ByVal args() As String, ByVal n As Integer, ByVal pDefault As String) As String
        If args.Length > n Then Return args(n)
        Return pDefault
    End Function
    Sub Main(ByVal args() As String)
        dsnCompType = "MYSQL"
        dsnCompStr = ConfigurationManager.ConnectionStrings("erp").ConnectionString
        sCompName = "Demo Company"
        sMenudesc = "Vendor Opening Balance"
        sUserId = Arg(args, 0, "ADMIN")
        sBranCode = Arg(args, 1, "1")
        sAccess = Arg(args, 2, "1111")
        sFormpara = Arg(args, 3, "VOP")
        spovop_update_allow = Val(Arg(args, 4, "1"))
        sLinkDoc = Arg(args, 5, "")
        sComponentPath = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        Application.Run(New POUpdtVOP)
    End Sub
End Module
