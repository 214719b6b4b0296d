Public Module ADModule
    ' Set by the menu program that opens the dialog.
    Public sUserId, sCompName As String
    ' Set by InitSetup.
    Public sUserTag, sSuperUserid, sSuperUserpwd As String
    ' The code escapes its SQL for MySQL, the one kind of database GetData and Exec_SQL serve.
    Public dsnCompType As String = "MySql"
    Public dsnCompStr As String = My.MySettings.Default.MyConnStr
    ' Release of the component, shown on the dialog's status label.
    Public sRelDTTM As DateTime

    Public Function GetData(ByVal sDsnType As String, ByVal sDsnStr As String, ByVal sQuery As String) As DataTable
        Return Global.MySql.Data.MySqlClient.MySqlHelper.ExecuteDataset(sDsnStr, sQuery).Tables(0)
    End Function

    ' Returns "" when the statement ran, else the database's message.
    Public Function Exec_SQL(ByVal sDsnType As String, ByVal sDsnStr As String, ByVal sQuery As String) As String
        Try
            Global.MySql.Data.MySqlClient.MySqlHelper.ExecuteNonQuery(sDsnStr, sQuery)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Sub InitComp()
        Dim sComponentFile As String = sComponentPath & "\" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".dll"
        If System.IO.File.Exists(sComponentFile) Then
            sRelDTTM = System.IO.File.GetLastWriteTime(sComponentFile)
        End If
    End Sub
End Module
