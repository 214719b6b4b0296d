' Drives the Change Password dialog as the menu program opens it, against the MariaDB of the README.
Public Class DialogTests
    Implements IDisposable
    ''' <summary>
    ''' Texts of the message boxes that closer has closed, in the order they appeared; tests compare
    ''' this list with the one message they expect.
    ''' </summary>
    Private ReadOnly shown As New List(Of String)
    ''' <summary>
    ''' Enabled from construction, so it ticks whenever a message loop runs, including the modal
    ''' loop of a message box that the dialog opens inside a button handler; without it PerformClick
    ''' would block on the box.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 100, .Enabled = True}

    ''' <summary>
    ''' Each test gets a fresh instance, so every test starts from exactly one user, ANNA with
    ''' password "secret", and one setup row.
    ''' </summary>
    Public Sub New()
        ' The menu's .exe.config sets MyConnStr; Mono reads no such file for a test runner's domain.
        dsnCompStr = "Server=localhost;Database=erpdb;User ID=erp;Password=erp;SslMode=None"
        Sql("DELETE FROM adusers")
        Sql("DELETE FROM adsetup")
        Sql("INSERT INTO adusers (userid, username, userpwd, iscancel) VALUES (@p0, @p1, @p2, 0)", "ANNA", "Anna", "secret")
        ' Pointing componentpath at the test assembly's folder is what makes sComponentPath equal
        ' ComponentDir after InitSetup.
        Sql("INSERT INTO adsetup (componentpath) VALUES (@p0)", ComponentDir)
        sUserId = "ANNA"
        sCompName = "Acme"
        sMenudesc = "Change Password"
        sAccess = "1111"
        ' Must come after dsnCompStr is set and the rows are inserted, since the session it builds
        ' follows adsetup, as SetsUpTheSession shows.
        InitSetup()
    End Sub

    ''' <summary>
    ''' Stops the message-box closer so it does not keep ticking into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
    End Sub

    Private Shared ReadOnly Property ComponentDir As String
        Get
            Return System.IO.Path.GetDirectoryName(GetType(ADChPwd).Assembly.Location)
        End Get
    End Property

    Private Shared Sub Sql(ByVal statement As String, ByVal ParamArray values() As Object)
        ' Values bind by position as @p0, @p1, …, so each statement must number its placeholders
        ' from 0 in argument order.
        MySqlHelper.ExecuteNonQuery(dsnCompStr, statement, values.Select(Function(v, i) New MySqlParameter("@p" & i, v)).ToArray())
    End Sub

    Private Shared Function StoredPwd() As Object
        ' Yields DBNull.Value when userpwd is NULL, which the refusal cases compare against
        ' unchanged.
        Return MySqlHelper.ExecuteScalar(dsnCompStr, "SELECT userpwd FROM adusers WHERE userid = @p0", New MySqlParameter("@p0", "ANNA"))
    End Function

    ' Closes each message box the dialog shows, keeping its text.
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        ' ToArray takes a snapshot first, because Close removes the box from Application.OpenForms
        ' while it is being enumerated; the type and field names match Mono's message box form.
        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToArray()
            shown.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            box.Close()
        Next
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        ' Searches nested controls too; an unknown name throws instead of returning Nothing.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ' Fills the password boxes with what would change the password.
    Private Shared Function Filled(ByVal f As ADChPwd, Optional ByVal present As String = "secret", Optional ByVal newPwd As String = "fresh", Optional ByVal retype As String = "fresh") As ADChPwd
        Find(Of TextBox)(f, "userpwd").Text = present
        Find(Of TextBox)(f, "newpwd").Text = newPwd
        Find(Of TextBox)(f, "verifypwd").Text = retype
        Return f
    End Function

    ''' <summary>
    ''' Shows the form modelessly so the click runs synchronously here; the returned form lets tests
    ''' check Visible, false after a change and true after a refusal.
    ''' </summary>
    Private Function PressOk(ByVal present As String, ByVal newPwd As String, ByVal retype As String) As ADChPwd
        Dim f As New ADChPwd()
        f.Show()
        Filled(f, present, newPwd, retype)
        Find(Of Button)(f, "btnOk").PerformClick()
        Return f
    End Function

    ' Runs the dialog, gives its window the focus and presses a real key there, as a user does;
    ' returns the name of the focused control afterwards and closes the dialog if still open,
    ' or Nothing when the key closed it.
    Private Function PressKey(ByVal f As Form, ByVal key As String) As String
        Dim focused As String = Nothing
        Dim ticks As Integer = 0
        ' Tick 1 sends the key, tick 2 only leaves the dialog time to handle it, and tick 3 reads
        ' the focus and closes the form; if the key closed the dialog, ShowDialog has already
        ' returned and focused stays Nothing.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ticks += 1
                               If ticks = 1 Then
                                   Process.Start("xdotool", "windowfocus --sync " & f.Handle.ToString() & " key " & key).WaitForExit()
                               ElseIf ticks = 3 Then
                                   focused = f.ActiveControl.Name
                                   f.Close()
                               End If
                           End Sub
        ' Started on Shown so the window exists and is visible before xdotool is told to focus its
        ' Handle.
        AddHandler f.Shown, Sub() t.Start()
        f.ShowDialog()
        t.Dispose()
        Return focused
    End Function

    <Fact>
    Public Sub ChangesThePassword()
        ' Padded entries: " Newpass " is stored as "Newpass", so both new entries are trimmed
        ' before use.
        Dim f = PressOk("secret", " Newpass ", " Newpass ")
        Assert.Equal("Newpass", StoredPwd())
        Assert.Equal({"Password Changed ........ Successfully!"}, shown)
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub ShowsTheSessionOnOpening()
        Dim f As New ADChPwd()
        f.Show()
        Dim dll As String = System.IO.Path.Combine(ComponentDir, "ADCHPWDIXDEFEN.dll")
        Assert.Equal("Change Password @ Acme (ANNA) Ver. 1.0.0.0", f.Text)
        ' The label shows the dll's last write time, which InitComp reads from sComponentPath.
        Assert.Equal("Release : " & System.IO.File.GetLastWriteTime(dll).ToString(), Find(Of ToolStrip)(f, "ToolStrip2").Items("ToolStripLabel1").Text)
        Assert.Equal("ANNA", Find(Of TextBox)(f, "userid").Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SetsUpTheSession()
        ' Machine name with spaces, dots, commas and hyphens removed, e.g. "build-01.lan" gives
        ' "tmprepbuild01lan".
        Assert.Equal("tmprep" & System.Text.RegularExpressions.Regex.Replace(Environment.MachineName, "[ .,-]", ""), sUserTag)
        Assert.Equal(ComponentDir, sComponentPath)
        ' Both a NULL and a whitespace-only componentpath fall back to the current directory plus
        ' "\components".
        For Each blank In {DBNull.Value, CObj("  ")}
            Sql("UPDATE adsetup SET componentpath = @p0", blank)
            InitSetup()
            Assert.Equal(Environment.CurrentDirectory & "\components", sComponentPath)
        Next
    End Sub

    <Fact>
    Public Sub RefusesWithAMessageAndNoChange()
        ' Each case is setup SQL, present, new and retyped password, and the one expected message;
        ' "SECRET" and "x"/"X" show that both comparisons are case-sensitive.
        For Each c In {("", "", "x", "x", "Must Enter Valid Password"),
                       ("", "secret", "", "x", "Must Enter New Password"),
                       ("", "secret", "x", "", "Please re-enter New Password"),
                       ("UPDATE adusers SET iscancel = 1", "secret", "x", "x", "Invalid User Id!"),
                       ("UPDATE adusers SET username = NULL", "secret", "x", "x", "Invalid User Id!"),
                       ("UPDATE adusers SET userpwd = NULL", "secret", "x", "x", "Invalid Old Password!"),
                       ("", "SECRET", "x", "x", "Invalid Old Password!"),
                       ("", LCase(sSuperUserpwd), "x", "x", "Invalid Old Password!"),
                       ("", "secret", "x", "X", "Invalid New Password!")}
            ' Restores the row, since the previous case's setup SQL may have cancelled the user or
            ' nulled a column.
            Sql("UPDATE adusers SET username = @p0, userpwd = @p1, iscancel = 0", "Anna", "secret")
            If c.Item1 <> "" Then Sql(c.Item1)
            Dim before = StoredPwd()
            shown.Clear()
            Dim f = PressOk(c.Item2, c.Item3, c.Item4)
            Assert.Equal({c.Item5}, shown)
            Assert.Equal(before, StoredPwd())
            Assert.True(f.Visible)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub TakesTheSuperUserPasswordAsThePresentOne()
        PressOk(sSuperUserpwd, "fresh", "fresh")
        Assert.Equal("fresh", StoredPwd())
    End Sub

    <Fact>
    Public Sub ShowsTheMessageOfAFailedUpdate()
        ' 101 characters are rejected by the database, and the dialog shows that error text and
        ' stays open.
        Dim tooLong As New String("x"c, 101)
        Dim f = PressOk("secret", tooLong, tooLong)
        Assert.StartsWith("Data too long for column 'userpwd'", Assert.Single(shown))
        Assert.Equal("secret", StoredPwd())
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub EscapeCancelsWithoutChange()
        Dim f = Filled(New ADChPwd())
        Assert.Null(PressKey(f, "Escape"))
        Assert.Empty(shown)
        Assert.Equal("secret", StoredPwd())
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextField()
        Dim f = Filled(New ADChPwd())
        ' Focus starts on userpwd, so Enter should move it to newpwd without submitting.
        AddHandler f.Shown, Sub() Find(Of TextBox)(f, "userpwd").Focus()
        Assert.Equal("newpwd", PressKey(f, "Return"))
        Assert.Empty(shown)
        Assert.Equal("secret", StoredPwd())
    End Sub
End Class
