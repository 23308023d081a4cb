Imports System.IO
Imports System.Reflection
Imports 会议管理系统

''' <summary>The main window (hydjmain) and 参数设置 (hydjset).</summary>
Public Class MainTests
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>
    ''' Reads a value from the program's default settings by name, so the assertions see what the
    ''' program saved.
    ''' </summary>
    Private Shared Function Setting(ByVal name As String) As Object
        Return Global.会议管理系统.My.MySettings.Default(name)
    End Function

    ''' <summary>
    ''' Reads a key of the 基本配置 section from sms.ini beside the program unless another file is
    ''' named; a missing key gives an empty string.
    ''' </summary>
    Private Shared Function Ini(ByVal key As String, Optional ByVal file As String = Nothing) As String
        Return Module1.GetINI("基本配置", key, "", If(file, Path.Combine(Folder, "sms.ini")))
    End Function

    ' An operator in 办公室 whose role 2 holds only the given modules (xt_mk.mkxh).
    Private Shared Sub AddOperator(ByVal ParamArray modules() As Integer)
        Sql("insert into xt_role (rid, rname, qybj) values (2, '查询员', 1)")
        For Each m As Integer In modules
            ' Each module number becomes one xt_mkroledy row; with no numbers passed, role 2 holds
            ' no modules.
            Sql("insert into xt_mkroledy (rid, mkxh) values (2, " & m & ")")
        Next
        Sql("insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values (2, '张三', 'zhangsan', '123', 2, 1, '13900000001', 1, 1)")
    End Sub

    Private Shared Sub AddMeetings(ByVal count As Integer)
        ' generate_series(1, count) makes count rows, e.g. count 3 gives BH_1 to BH_3 and 会议1 to
        ' 会议3; a second call starts again at 1, so hybh values repeat.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, zfrq) select 'BH_' || i, 1, now(), '会议' || i, now(), '9999-12-31' from generate_series(1, " & count & ") i")
    End Sub

    <Fact>
    Public Sub MenusAndTilesFollowTheOperatorsRole()
        ' The role holds module 12 alone; the test expects the query menu and PictureBox8 enabled,
        ' 参数设置 enabled regardless, and the rest disabled.
        AddOperator(12)
        Dim main As hydjmain = Login("zhangsan", "123")
        Assert.True(main.Visible)
        Assert.Empty(Messages)
        Assert.True(main.登记查询ToolStripMenuItem.Enabled)
        Assert.True(main.PictureBox8.Enabled)
        Assert.True(main.参数设置ToolStripMenuItem.Enabled)
        Assert.False(main.会议登记ToolStripMenuItem.Enabled)
        Assert.False(main.发送短信ToolStripMenuItem.Enabled)
        Assert.False(main.系统日志ToolStripMenuItem.Enabled)
        ' Passing the tile's name as the message makes a failure say which tile it was.
        For Each tile As PictureBox In {main.PictureBox7, main.PictureBox9, main.PictureBox10, main.PictureBox11, main.PictureBox13}
            Assert.False(tile.Enabled, tile.Name)
        Next
    End Sub

    <Fact>
    Public Sub WithoutRegistrationMoreThanThirtyMeetingsTurnSmsOff()
        ' Thirty meetings is expected to leave SMS on; the later AddMeetings(1) makes 31, which
        ' turns it off.
        AddMeetings(30)
        Dim main As hydjmain = Login()
        Assert.Empty(Messages)
        Assert.True(main.发送短信ToolStripMenuItem.Enabled)
        Assert.True(main.PictureBox9.Enabled)
        Assert.Equal("示例单位会议室", Module1.dwmc)
        ' No Fresh runs before the second login, so the 30 rows stay and the next call raises the
        ' total to 31.
        main.Close()

        AddMeetings(1)
        main = Login()
        ' Assert.Single fails unless exactly one box was shown, and it returns that box's text for
        ' the prefix check.
        Assert.StartsWith("你好，你正在使用的会议通知管理系统属于付费软件，", Assert.Single(Messages))
        Assert.False(main.发送短信ToolStripMenuItem.Enabled)
        Assert.False(main.PictureBox9.Enabled)
        Assert.False(main.PictureBox13.Enabled)
        Assert.True(main.会议登记ToolStripMenuItem.Enabled)
        Assert.Equal("【未注册】示例单位会议室", Module1.dwmc)
    End Sub

    <Fact>
    Public Sub FoldingTheMenuShrinksTheWindowAndIsKeptForTheNextStart()
        Dim main As hydjmain = Login()
        Dim full As Integer = main.Height
        ' PictureBox10 opens hydjlist, whose Top is checked below to sit right under the main
        ' window; PictureBox4 folds the menu panel.
        Click(main.PictureBox10)
        Click(main.PictureBox4)
        Assert.False(main.Panel1.Visible)
        ' Folding removes exactly Panel1's height; for example, a height of 400 with a 150 panel
        ' leaves 250.
        Assert.Equal(full - main.Panel1.Height, main.Height)
        Assert.Equal(main.Top + main.Height, Global.会议管理系统.My.MyProject.Forms.hydjlist.Top)
        Assert.Equal(main.Panel3.Height, main.Panel2.Top)
        Assert.False(CBool(Setting("showmenubj")))
        main.Close()

        ' The second login in the same process reads showmenubj as False and starts folded.
        main = Login()
        Assert.False(main.Panel1.Visible)
        Assert.Equal(full - main.Panel1.Height, main.Height)
        Click(main.PictureBox4)
        Assert.True(main.Panel1.Visible)
        Assert.Equal(full, main.Height)
        Assert.True(CBool(Setting("showmenubj")))
    End Sub

    <Fact>
    Public Sub HidingToTheTrayAndDoubleClickingTheIconBringsItBack()
        Dim main As hydjmain = Login()
        Click(main.PictureBox2)
        Assert.False(main.Visible)
        ' NotifyIcon is a component, not a Control, so raise reaches its protected OnDoubleClick
        ' by reflection.
        Raise(main.NotifyIcon1, "OnDoubleClick", EventArgs.Empty)
        Assert.True(main.Visible)
        Assert.Equal(FormWindowState.Normal, main.WindowState)
    End Sub

    <Fact>
    Public Sub EachWayOfClosingLogsTheExitAndKeepsThePlace()
        ' There are three ways to close; each must dispose both windows, save the position and add
        ' one exit row to the log.
        Dim closers As New List(Of Action(Of hydjmain)) From {
            Sub(m) Click(m.PictureBox3),
            Sub(m) m.退出ToolStripMenuItem.PerformClick(),
            Sub(m) m.quitme.PerformClick()}
        For i As Integer = 0 To closers.Count - 1
            Dim main As hydjmain = Login()
            Dim loginform As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
            ' Each pass moves the window to (300+i, 200+i) before closing, so pass i expects the
            ' previous pass's saved place; pass 2 expects (301, 201).
            If i > 0 Then Assert.Equal(New Point(300 + i - 1, 200 + i - 1), main.Location)
            main.Location = New Point(300 + i, 200 + i)
            closers(i)(main)
            Pump()
            Assert.True(main.IsDisposed)
            Assert.True(loginform.IsDisposed)
            Assert.Equal(CStr(300 + i), Setting("pleft"))
            Assert.Equal(CStr(200 + i), Setting("ptop"))
            ' No Fresh runs between passes, so the log rows add up and pass i expects i+1.
            Assert.Equal(CLng(i + 1), Sql("select count(*) from dj_log where nr = '管理员退出系统'"))
        Next
    End Sub

    <Fact>
    Public Sub SlideshowPlaysPausesPicksItsFolderAndChangesPace()
        ' A unique temp folder holding two 8×8 JPEGs gives the slideshow something to load.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "slides" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each name As String In {"a.jpg", "b.jpg"}
            Using b As New Bitmap(8, 8)
                b.Save(Path.Combine(dir, name), Imaging.ImageFormat.Jpeg)
            End Using
        Next
        Dim main As hydjmain = Login()
        ' The answer is set up before the double-click because ShowDialog blocks; the harness
        ' timer fills in the folder and presses OK once the dialog is visible.
        AnswerDialog(main.FolderBrowserDialog1, dir)
        DoubleClick(main.PictureBox6)
        Assert.Equal(dir, Setting("tpxswjj"))

        ' A hundred wheel-down notches are expected to bottom out at a 100 ms interval, and one
        ' notch up gives 200.
        For n As Integer = 1 To 100
            Raise(main.PictureBox6, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Next
        Assert.Equal(100, main.Timer1.Interval)
        Raise(main.PictureBox6, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.Equal(200, main.Timer1.Interval)

        ' The first click starts the timer and hides PictureBox12; the second click stops it and
        ' shows PictureBox12 again.
        Click(main.PictureBox6)
        Assert.True(main.Timer1.Enabled)
        Assert.False(main.PictureBox12.Visible)
        ' Pumping 700 ms at a 200 ms interval leaves room for several ticks to load a slide.
        Pump(700)
        Assert.NotNull(main.PictureBox6.Image)
        Click(main.PictureBox6)
        Assert.False(main.Timer1.Enabled)
        Assert.True(main.PictureBox12.Visible)
        main.PictureBox6.Image = Nothing
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub TodaysMeetingsDockUnderTheMainWindowAndFollowItsDrag()
        Dim main As hydjmain = Login()
        Click(main.PictureBox11)
        ' PictureBox11 shows today's list, which is expected at the main window's bottom-left
        ' corner.
        Dim list As hydjlist2 = Global.会议管理系统.My.MyProject.Forms.hydjlist2
        Assert.True(list.Visible)
        Assert.Equal(New Point(main.Left, main.Top + main.Height), list.Location)

        Dim start As Point = main.Location
        ' The cursor is moved along with each event, so a drag that reads either the cursor or the
        ' event coordinates sees the same move of 40 by 30.
        Cursor.Position = New Point(main.Left + 60, main.Top + 10)
        Raise(main.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 60, 10, 0))
        Cursor.Position = New Point(main.Left + 100, main.Top + 40)
        Raise(main.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 100, 40, 0))
        Raise(main.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 100, 40, 0))
        ' A drag from (60,10) to (100,40) moves the window 40 right and 30 down, and the list must
        ' follow it.
        Assert.Equal(New Point(start.X + 40, start.Y + 30), main.Location)
        Assert.Equal(New Point(main.Left, main.Top + main.Height), list.Location)
    End Sub

    <Fact>
    Public Sub ServiceControlRunsAndPausesTheSendingService()
        Sql("update xt_stop set stopme = 1")
        Dim main As hydjmain = Login()
        Assert.True(main.运行服务ToolStripMenuItem.Enabled)
        Assert.False(main.暂停服务ToolStripMenuItem.Enabled)
        main.运行服务ToolStripMenuItem.PerformClick()
        ' Each menu item sets xt_stop.stopme and swaps which of the two items is enabled.
        Assert.Equal(0, Sql("select stopme from xt_stop"))
        Assert.False(main.运行服务ToolStripMenuItem.Enabled)
        Assert.True(main.暂停服务ToolStripMenuItem.Enabled)
        main.暂停服务ToolStripMenuItem.PerformClick()
        Assert.Equal(1, Sql("select stopme from xt_stop"))
        Assert.True(main.运行服务ToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub HelpOpensTheChmBesideTheProgramInTheViewer()
        ' A shell script takes the viewer's place and writes its first argument to a file, so the
        ' test can read which file was opened.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "viewer" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim viewer As String = Path.Combine(dir, "viewer")
        Dim record As String = Path.Combine(dir, "argument")
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > '" & record & "'" & vbLf)
        Process.Start("chmod", "+x """ & viewer & """").WaitForExit()
        Dim main As hydjmain = Login()
        ' The variable is set after login and cleared in Finally, so later tests in the process do
        ' not inherit it.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Try
            main.操作说明ToolStripMenuItem.PerformClick()
            Dim till As Date = Now.AddSeconds(10)
            ' The viewer runs as a separate process, so the test waits up to ten seconds for its
            ' record to appear.
            While Not File.Exists(record) AndAlso Now < till
                Pump(100)
            End While
        Finally
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
        Dim chm As String = File.ReadAllText(record)
        Assert.Equal(Path.Combine(Folder, "会议登记管理系统帮助.chm"), chm)
        Assert.True(File.Exists(chm))
        Assert.Empty(Messages)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub SettingsAreTestedSavedToTheIniAndShownAgainWithoutSwitchingTheSession()
        Dim main As hydjmain = Login()
        main.参数设置ToolStripMenuItem.PerformClick()
        Dim f As hydjset = Global.会议管理系统.My.MyProject.Forms.hydjset
        ' With Fresh's ini in access mode, RadioButton2 is expected checked and the server box
        ' disabled.
        Assert.True(f.RadioButton2.Checked)
        Assert.False(f.sqlip.Enabled)
        f.RadioButton1.Checked = True
        f.sqlip.Text = "localhost"
        f.sqluser.Text = "nobody"
        f.sqlpwd.Text = "x"
        Click(f.PictureBox1)
        ' Comparing the whole list proves exactly one box was shown, and the ini must be unchanged
        ' after the failed save.
        Assert.Equal({"保存失败！数据库无法连接，请核对！"}, Messages)
        Assert.Equal("access", Ini("数据库类型"))
        Assert.Equal("", Ini("SQL地址"))

        Messages.Clear()
        f.sqluser.Text = "hy"
        f.sqlpwd.Text = "hy"
        ' These two choices are expected to be saved as 2 in hyddygs and djblckdafs.
        f.RadioButton4.Checked = True
        f.RadioButton7.Checked = True
        Click(f.PictureBox1)
        Assert.Equal({"数据库连接成功！", "配置保存成功，请退出重新登录！"}, Messages)
        Assert.Equal("sql", Ini("数据库类型"))
        Assert.Equal("localhost", Ini("SQL地址"))
        Assert.Equal("hy", Ini("SQL用户"))
        ' The password is expected in the ini as Module1.ascg of it, not as typed.
        Assert.Equal(Module1.ascg("hy"), Ini("SQL密码"))
        Assert.Equal(2, Setting("hyddygs"))
        Assert.Equal(2, Setting("djblckdafs"))
        ' PictureBox2 closes the window, so the next menu click shows a new default instance.
        Click(f.PictureBox2)

        ' Opening the window again shows what was saved; the running session stays on its database.
        main.参数设置ToolStripMenuItem.PerformClick()
        f = Global.会议管理系统.My.MyProject.Forms.hydjset
        Assert.True(f.RadioButton1.Checked)
        Assert.True(f.sqlip.Enabled)
        Assert.Equal("localhost", f.sqlip.Text)
        Assert.Equal("hy", f.sqlpwd.Text)
        Assert.True(f.RadioButton4.Checked)
        Assert.True(f.RadioButton7.Checked)
        ' Saving changes only the ini; the running session keeps access until a new login.
        Assert.Equal("access", Module1.sjklx)
        Module1.oleDbConnection1.Close()
        ' With the shared connection closed, pausing is still expected to update sysdb, the
        ' session's database.
        main.暂停服务ToolStripMenuItem.PerformClick()
        Assert.Equal(1, Sql("select stopme from xt_stop"))
    End Sub

    <Fact>
    Public Sub SettingsAreExportedAndImportedWithoutSwitchingTheSession()
        ' A unique temp path keeps runs from sharing an export file.
        Dim exported As String = Path.Combine(Path.GetTempPath(), "export" & Guid.NewGuid().ToString("N") & ".ini")
        Dim main As hydjmain = Login()
        main.参数设置ToolStripMenuItem.PerformClick()
        Dim f As hydjset = Global.会议管理系统.My.MyProject.Forms.hydjset
        f.RadioButton1.Checked = True
        f.sqlip.Text = "localhost"
        f.sqluser.Text = "hy"
        f.sqlpwd.Text = "hy"
        ' This is set up before the click that opens the save dialog, since ShowDialog blocks
        ' until the harness timer answers it.
        AnswerDialog(f.SaveFileDialog1, exported)
        Click(f.PictureBox6)
        Assert.Equal({"配置文件导出成功！"}, Messages)
        ' The export writes the form's unsaved values, SQL mode included, to the chosen file.
        Assert.Equal("sql", Ini("数据库类型", exported))
        Assert.Equal("localhost", Ini("SQL地址", exported))
        Assert.Equal("hy", Ini("SQL用户", exported))
        Assert.Equal(Module1.ascg("hy"), Ini("SQL密码", exported))
        ' PictureBox3 leaves without saving, as the reopened form still shows access mode.
        Click(f.PictureBox3)

        Messages.Clear()
        main.参数设置ToolStripMenuItem.PerformClick()
        f = Global.会议管理系统.My.MyProject.Forms.hydjset
        Assert.True(f.RadioButton2.Checked)
        AnswerDialog(f.OpenFileDialog1, exported)
        Click(f.PictureBox5)
        ' Importing fills only the form; sms.ini and the session stay in access mode until a save.
        Assert.Equal({"配置文件导入成功，请及时保存！"}, Messages)
        Assert.True(f.RadioButton1.Checked)
        Assert.Equal("localhost", f.sqlip.Text)
        Assert.Equal("hy", f.sqluser.Text)
        Assert.Equal("hy", f.sqlpwd.Text)
        Assert.Equal("access", Module1.sjklx)
        Assert.Equal("access", Ini("数据库类型"))
        File.Delete(exported)
    End Sub

    <Fact>
    Public Sub RestoringLocalSqlDefaultsFillsInThisMachine()
        Dim main As hydjmain = Login()
        main.参数设置ToolStripMenuItem.PerformClick()
        Dim f As hydjset = Global.会议管理系统.My.MyProject.Forms.hydjset
        ' The expected restore gives user sa and the first IPv4 address of this host, and leaves
        ' the ini unchanged.
        Click(f.PictureBox20)
        Assert.Equal({"数据库配置信息已恢复为本机SQL默认连接！" & vbCrLf & "请核对修改后保存！"}, Messages)
        Assert.True(f.RadioButton1.Checked)
        Assert.True(f.sqlip.Enabled)
        ' The DNS lookup of this host's name is filtered to IPv4; First throws if the host has no
        ' IPv4 address.
        Dim own = Net.Dns.GetHostEntry(Net.Dns.GetHostName()).AddressList.Where(Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork)
        Assert.Equal(own.First().ToString(), f.sqlip.Text)
        Assert.Equal("sa", f.sqluser.Text)
        Assert.Equal("YOUR_SA_PASSWORD", f.sqlpwd.Text)
        Assert.Equal("access", Ini("数据库类型"))
    End Sub
End Class
