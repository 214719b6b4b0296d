' Holds application-wide state in public module fields and fills it at startup. InitSetup builds a
' temp-table tag from the machine name, reads the component folder from adsetup, falls back to a
' folder under the current directory, and stamps the date fields with the current time. InitComp
' runs last, so it sees the resolved path and dates.
Imports MySql.Data.MySqlClient
Public Module SysModule
#Region "Global Data struct"
    Public sAccess, sLinkDoc As String
    Public sLoginOk As Boolean = False
    Public sLoginswitch As Boolean = False
    Public sisDemo, sisValidity As Boolean
    Public sValidDate As Date
    Public sMenuid, sMenudesc, sModuleId, sFormname, sFormpara, sMenuTag As String
    Public sDLLName, sProjectName, sVochType, sVochDesc As String
    Public slastupDt As DateTime
    Public sErrMessage, sCommParameters As String
    Public sSkipLogin As Integer
    Public sDeveMode As Integer
    Public sTrackId, sReleaseDt As String
    Public sTodayDate As DateTime
    Public mdatefm, mdateto, mcalcdate, sLoginDate As DateTime
    Public sSystChck As String
    Public mlinkvochno As String
    Public sExpTempFile As String
    Public sExpTempPwd As String
    Public sAuthPwd As Boolean
    Public sIsErrors As Double
    Public sErrMsg As String
    Public sStartupPath, sDocPath As String
    Public mstrPass As String
    Public mUserTag As String = "##"
    Public sComponentPath As String = ""
    Public sisCallObj As Boolean = False
    Private mQuery As String

#End Region

    Sub InitSetup()

        ' Stripping spaces, hyphens, dots and commas turns machine name "MY-PC.01" into
        ' tmprepMYPC01.
        sUserTag = "tmprep" & My.Computer.Name
        sUserTag = Replace(sUserTag, " ", "")
        sUserTag = Replace(sUserTag, "-", "")
        sUserTag = Replace(sUserTag, ".", "")
        sUserTag = Replace(sUserTag, ",", "")
        sUserTag = Trim(sUserTag)
        sSuperUserid = "JDOE"
        sSuperUserpwd = "YOUR_SUPERUSER_PASSWORD"


        sStartupPath = Trim(My.Computer.FileSystem.CurrentDirectory)
        sComponentPath = ""
        Dim dt As DataTable
        dt = GetData(dsnCompType, dsnCompStr, "select * from adsetup")
        ' Only the first adsetup row is read; an empty table or a null componentpath leaves the
        ' path empty.
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("componentpath")) Then
                sComponentPath = Trim(dt.Rows(0).Item("componentpath"))
            End If
        End If
        ' A blank or whitespace-only value also falls back, giving for example C:\App\components.
        If Len(Trim(sComponentPath)) <= 0 Then
            sComponentPath = sStartupPath & "\components"
        End If

        mdatefm = Now
        mdateto = Now
        mcalcdate = Now
        sTodayDate = Now
        InitComp()

    End Sub

End Module
