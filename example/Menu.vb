' Stands in for the ERP's menu program, which is not here: it has signed the user in, sets the
' session as the menu does, then opens the Change Password dialog.
' Usage: Example.exe <user id> <company name>
Module Menu
    Sub Main(ByVal args() As String)
        sUserId = args(0)
        sCompName = args(1)
        sMenudesc = "Change Password"
        sAccess = "1111"
        InitSetup()
        Application.Run(New ADChPwd())
    End Sub
End Module
