Imports 会议管理系统

''' <summary>Start and login (LoginForm1).</summary>
Public Class LoginTests
    ''' <summary>
    ''' Each test gets a new instance, so Fresh here gives every test closed windows, the shipped
    ''' sms.ini, reset settings and freshly made databases.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub StartReadsIniAndTestsTheConnection()
        ' This is the default form instance; showing it runs its start-up, and Pump lets that
        ' start-up's events and timers finish before the checks.
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        ' Fresh writes an ini whose database type is access, so the start is expected to read that
        ' value.
        Assert.Equal("access", Module1.sjklx)
        Assert.True(f.Visible)
        Assert.DoesNotContain("数据库连接失败，系统无法登录！", Messages)
    End Sub

    <Fact>
    Public Sub StartWithAFailingDatabaseSaysSoAndCloses()
        ' Switches the ini to SQL Server mode with a user the server is expected to refuse; no
        ' password key is written.
        Module1.WriteINI("基本配置", "数据库类型", "sql", Folder & "\sms.ini")
        Module1.WriteINI("基本配置", "SQL地址", "localhost", Folder & "\sms.ini")
        Module1.WriteINI("基本配置", "SQL用户", "nobody", Folder & "\sms.ini")
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        Assert.Contains("数据库连接失败，系统无法登录！", Messages)
        ' Once the harness answers the failure box with OK, the login window is expected to have
        ' closed itself.
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub RightPasswordOpensTheMainWindowWithTheRolesMenu()
        Dim main As hydjmain = Login("admin", "admin")
        Assert.True(main.Visible)
        Assert.True(main.会议登记ToolStripMenuItem.Enabled)
        Assert.True(main.系统日志ToolStripMenuItem.Enabled)
        Assert.Equal("管理员", Module1.czy_qj)
        ' PostgreSQL returns count(*) as a 64-bit value, hence 1L; exactly one row shows the login
        ' was logged once.
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr like '%登录系统'"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndLogged()
        Dim main As hydjmain = Login("admin", "wrong")
        Assert.Contains("你输入的登录名或密码错误，请重新输入！", Messages)
        ' Login returns the default hydjmain instance even when the login fails, so the check is
        ' that it was never shown.
        Assert.False(main.Visible)
        Assert.True(Global.会议管理系统.My.MyProject.Forms.LoginForm1.Visible)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = 'admin登录失败'"))
    End Sub

    <Fact>
    Public Sub EnterInThePasswordBoxLogsAnOperatorInWithHisDepartment()
        ' This enabled operator has the plain password 123 and department 1, which the test
        ' expects the program to name 办公室.
        Sql("insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values (2, '张三', 'zhangsan', '123', 1, 1, '13900000001', 1, 1)")
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        f.UsernameTextBox.Text = "zhangsan"
        f.PasswordTextBox.Text = "123"
        ' ChrW(13) is Enter; raising OnKeyPress on the password box replaces the PictureBox1 click
        ' that Login uses.
        PressKey(f.PasswordTextBox, ChrW(13))
        Pump()
        Assert.True(Global.会议管理系统.My.MyProject.Forms.hydjmain.Visible)
        Assert.False(f.Visible)
        Assert.Equal("办公室", Module1.czybmmc_qj)
        Assert.Equal(1L, Sql("select count(*) from dj_log where czybm = 2 and nr = '张三登录系统'"))
    End Sub

    <Fact>
    Public Sub SqlServerModeLogsInToHyinfo()
        ' With the ini pointed at the local server, this session is expected to log to hyinfo and
        ' leave sysdb's log empty.
        SqlServerMode()
        Dim main As hydjmain = Login()
        Assert.True(main.Visible)
        Assert.Empty(Messages)
        Assert.Equal("sql", Module1.sjklx)
        Assert.True(main.发送短信ToolStripMenuItem.Enabled)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '登录系统'", "hyinfo"))
        Assert.Equal(0L, Sql("select count(*) from dj_log"))
    End Sub

    <Fact>
    Public Sub SavedPasswordLogsInByItselfAtTheNextStart()
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        f.UsernameTextBox.Text = "admin"
        f.PasswordTextBox.Text = "admin"
        ' Checking zddlBox asks for the login to be kept, and the password is expected in the
        ' settings as Module1.ascg of it.
        f.zddlBox.Checked = True
        Click(f.PictureBox1)
        Pump()
        Dim main As hydjmain = Global.会议管理系统.My.MyProject.Forms.hydjmain
        Assert.True(main.Visible)
        Assert.Equal(Module1.ascg("admin"), Global.会议管理系统.My.MySettings.Default("zddlmm"))
        main.Close()
        Pump()

        ' After the main window closes, the default instance is a new LoginForm1, so it is fetched
        ' again without Fresh.
        f = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        ' The automatic login runs on the program's own timers, so the loop pumps until a visible
        ' hydjmain appears or five seconds pass.
        Dim till As Date = Now.AddSeconds(5)
        Do
            Pump(100)
        Loop Until Application.OpenForms.OfType(Of hydjmain).Any(Function(m) m.Visible) OrElse Now > till
        Assert.Equal("admin", f.UsernameTextBox.Text)
        Assert.True(f.zddlBox.Checked)
        Assert.True(Global.会议管理系统.My.MyProject.Forms.hydjmain.Visible)
        ' Two rows are expected: one from the typed login and one from the automatic one.
        Assert.Equal(2L, Sql("select count(*) from dj_log where nr = '登录系统'"))
    End Sub

    <Fact>
    Public Sub CancelClosesTheLoginWindowAndKeepsItsPlace()
        ' A first start: no saved settings yet.
        For Each saved As String In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
            IO.File.Delete(saved)
        Next
        ' Reload drops the in-memory values, so the settings read as they do on a first start.
        Global.会议管理系统.My.MySettings.Default.Reload()
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        ' The location is set after Show so the close saves it; the expected settings hold it as
        ' the strings 250 and 180.
        f.Location = New Point(250, 180)
        Click(f.PictureBox2)
        Pump()
        Assert.True(f.IsDisposed)
        Assert.Equal("250", Global.会议管理系统.My.MySettings.Default("lpleft"))
        Assert.Equal("180", Global.会议管理系统.My.MySettings.Default("lptop"))
        Assert.False(Application.OpenForms.OfType(Of hydjmain).Any())
        Assert.Equal(0L, Sql("select count(*) from dj_log"))
        ' The settings saved at the end of this start are read by the next, whose login opens the main window.
        Global.会议管理系统.My.MySettings.Default.Save()
        ' Save and then Reload mimic a restart, and a login from the settings read back must still
        ' open the main window.
        Global.会议管理系统.My.MySettings.Default.Reload()
        Assert.True(Login().Visible)
    End Sub
End Class
