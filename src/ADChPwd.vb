''' <summary>
''' A password-change dialog for a row in the adusers table. On load it builds the title from shared
''' module values, reads four permission flags from sAccess and pre-fills the user ID. Pressing OK
''' checks the four fields in order, looks the user up, checks the old password, checks that the two
''' new entries match, then writes the new password with Exec_SQL and closes. Any failed step shows
''' a message and leaves the form open.
''' </summary>
Public Class ADChPwd
    Private mQuery As String
    Private misError As Integer
    Private mErrMessage As String
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' The key comes from WParam, which holds the virtual key code without modifiers. Enter on a
    ''' text box, combo box, check box, radio button or date picker becomes Tab and is consumed, so
    ''' moving between fields never triggers AcceptButton. Enter on any other control, such as a
    ''' button, falls through to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim keyPressed As Keys = CType(msg.WParam.ToInt32(), Keys)
        Select Case keyPressed
            Case Keys.Enter

                Select Case Me.ActiveControl.GetType.Name.ToUpper
                    Case "TextBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "Checkbox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "RadioButton".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    Private Sub ADChPwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sLoadedFileVersion As String = ""
        Dim sComponentName As String = Me.GetType().Assembly.GetName().Name
        sComponentName = sComponentName & ".dll"

        Dim verInfo As FileVersionInfo
        ' The version is read only when the assembly's dll exists under sComponentPath. Otherwise
        ' the title ends with "Ver. " and nothing after it.
        If System.IO.File.Exists(sComponentPath & "\" & sComponentName) Then
            verInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & sComponentName)
            sLoadedFileVersion = verInfo.FileVersion.ToString()
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Ver. " & sLoadedFileVersion
        Me.ToolStripLabel1.Text = "Release : " & sRelDTTM.ToString
        ' Mid is 1-based and returns an empty string past the end. With sAccess "1011", add,
        ' delete and print are True and edit is False. A shorter string leaves the missing flags
        ' False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"

        userid.Text = sUserId
        Me.KeyPreview = True
        ' Escape closes the form through BtnCancel, and Enter on a non-input control clicks btnOk.
        Me.CancelButton = Me.BtnCancel
        Me.AcceptButton = Me.btnOk
    End Sub
    Public Sub New()

        ' This call is required by Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        misError = 0
        Dim MyDT, MyDT1 As DataTable
        ' Each check runs only while misError is still 0, so only the first blank field is
        ' reported. Trim makes an all-space entry count as blank.
        If misError <= 0 And userid.Text.Trim.Length = 0 Then
            misError = misError + 1
            MsgBox("Must Enter Valid User ID", MsgBoxStyle.Exclamation, Me.Text)
        End If

        If misError <= 0 And userpwd.Text.Trim.Length = 0 Then
            misError = misError + 1
            MsgBox("Must Enter Valid Password", MsgBoxStyle.Exclamation, Me.Text)
        End If

        If misError <= 0 And newpwd.Text.Trim.Length = 0 Then
            misError = misError + 1
            MsgBox("Must Enter New Password", MsgBoxStyle.Exclamation, Me.Text)
        End If

        If misError <= 0 And verifypwd.Text.Trim.Length = 0 Then
            misError = misError + 1
            MsgBox("Please re-enter New Password", MsgBoxStyle.Exclamation, Me.Text)
        End If

        If misError > 0 Then
        Else
            If misError <= 0 Then
                ' The user must not be cancelled (iscancel null or not positive) and must have a
                ' non-null username.
                mQuery = "Select * from adusers where (iscancel is null or iscancel<=0) and userid='" + Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(userid.Text) + "' "
                MyDT = GetData(dsnCompType, dsnCompStr, mQuery)
                If MyDT.Rows.Count <= 0 Then
                    misError = misError + 1
                    MsgBox("Invalid User Id!")
                    Exit Sub
                End If
                If Not IsDBNull(MyDT.Rows(0).Item("username")) Then
                Else
                    misError = misError + 1
                    MsgBox("Invalid User Id!")
                    Exit Sub
                End If

            End If
            If misError <= 0 Then
                ' This second read has no iscancel filter and supplies the stored userpwd for the
                ' comparison below.
                mQuery = "Select * from adusers where userid='" + Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(userid.Text) + "' "
                MyDT1 = GetData(dsnCompType, dsnCompStr, mQuery)
                If MyDT1.Rows.Count <= 0 Then
                    misError = misError + 1
                    MsgBox("Invalid Old Password!")
                    Exit Sub
                End If
                If IsDBNull(MyDT1.Rows(0).Item("userpwd")) Then
                    misError = misError + 1
                    MsgBox("Invalid Old Password!")
                    Exit Sub
                End If
                If misError <= 0 Then
                    ' The untrimmed old-password text must equal the stored value or
                    ' sSuperUserpwd. The Len test stops an empty sSuperUserpwd from matching
                    ' anything.
                    If MyDT1.Rows(0).Item("userpwd") = Me.userpwd.Text Or (Len(ADModule.sSuperUserpwd) > 0 AndAlso Me.userpwd.Text = ADModule.sSuperUserpwd) Then

                    Else
                        misError = misError + 1
                        MsgBox("Invalid Old Password!")
                        Exit Sub
                    End If
                End If
            End If
            If misError <= 0 Then
                ' The two new entries are compared untrimmed, but the update stores the trimmed
                ' value. For example, " abc" typed twice passes here and is saved as "abc".
                If (Len(Trim(newpwd.Text)) <= 0 Or Len(Trim(verifypwd.Text)) <= 0 Or newpwd.Text <> verifypwd.Text) Then
                    misError = misError + 1
                    MsgBox("Invalid New Password!")
                    Exit Sub
                End If
            End If
            If misError <= 0 Then
                mQuery = "Update ADUsers "
                mQuery = mQuery & "set userpwd='" & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(newpwd.Text)) & "' "
                mQuery = mQuery & "where userid='" & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(userid.Text)) & "' "
                ' Any non-blank text returned by Exec_SQL is treated as an error: it is shown and
                ' the form stays open.
                sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(sErrMessage)) > 0 Then
                    MsgBox(sErrMessage)
                    Exit Sub
                End If
                If misError <= 0 Then
                    MsgBox("Password Changed ........ Successfully!")
                End If

            End If
            ' This close is reached only when every check and the update succeeded, because each
            ' failure exits earlier.
            Me.Close()
        End If
    End Sub

    Private Sub ToolStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked

    End Sub
End Class
