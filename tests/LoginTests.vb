Imports 会议管理系统

''' <summary>Start and login (LoginForm1).</summary>
Public Class LoginTests
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub StartReadsIniAndTestsTheConnection()
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        Assert.Equal("access", Module1.sjklx)
        Assert.True(f.Visible)
        Assert.DoesNotContain("数据库连接失败，系统无法登录！", Messages)
    End Sub

    <Fact>
    Public Sub StartWithAFailingDatabaseSaysSoAndCloses()
        Module1.WriteINI("基本配置", "数据库类型", "sql", Folder & "\sms.ini")
        Module1.WriteINI("基本配置", "SQL地址", "localhost", Folder & "\sms.ini")
        Module1.WriteINI("基本配置", "SQL用户", "nobody", Folder & "\sms.ini")
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        Assert.Contains("数据库连接失败，系统无法登录！", Messages)
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub RightPasswordOpensTheMainWindowWithTheRolesMenu()
        Dim main As hydjmain = Login("admin", "admin")
        Assert.True(main.Visible)
        Assert.True(main.会议登记ToolStripMenuItem.Enabled)
        Assert.True(main.系统日志ToolStripMenuItem.Enabled)
        Assert.Equal("管理员", Module1.czy_qj)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr like '%登录系统'"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndLogged()
        Dim main As hydjmain = Login("admin", "wrong")
        Assert.Contains("你输入的登录名或密码错误，请重新输入！", Messages)
        Assert.False(main.Visible)
        Assert.True(Global.会议管理系统.My.MyProject.Forms.LoginForm1.Visible)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = 'admin登录失败'"))
    End Sub
End Class
