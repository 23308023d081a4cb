Imports 会议管理系统

''' <summary>The windows hydjmain opens for today's registrations, departments, the log and About.</summary>
Public Class WindowsTests
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>Registers a meeting through hydjnew as the user does; returns its number.</summary>
    Private Function register(ByVal main As hydjmain, ByVal name As String) As String
        ' PictureBox7 opens the registration form and PictureBox8 saves it. The number is then
        ' read back by meeting name, so each name must be unique within a test.
        Click(main.PictureBox7)
        Pump()
        Dim f As hydjnew = Forms.hydjnew
        f.hymcbox.Text = name
        f.tzdwbox.Text = "市政府办公室"
        f.hydzbox.Text = "第一会议室"
        Click(f.PictureBox8)
        Pump()
        Dim hybh As String = CStr(Sql("select hybh from dj_hydjb where hymc = '" & name & "'"))
        f.Close()
        Return hybh
    End Function

    ''' <summary>Whether the screen shows the control's own colour at its centre, not a control under it.</summary>
    Private Function onscreen(ByVal c As Control) As Boolean
        ' One screen pixel is copied from the control's centre. The check holds only if that pixel
        ' has the control's BackColor, so a window or control lying over it, or text drawn at the
        ' centre, makes it false.
        Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
            g.CopyFromScreen(c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2)), Point.Empty, New Size(1, 1))
            Return b.GetPixel(0, 0).ToArgb() = c.BackColor.ToArgb()
        End Using
    End Function

    ' Jobs 13 and 24: the empty number label of a new record leaves the designer's stacking as it is.
    <Fact>
    Public Sub ANewMeetingAndANewTaskShowTheirBoxesAboveTheBackground()
        Dim main As hydjmain = Login()
        Click(main.PictureBox7)
        ' The longer pump gives the new form time to be painted before the screen is read.
        Pump(1000)
        Assert.True(onscreen(Forms.hydjnew.cjrbox))
        main.事务录入ToolStripMenuItem.PerformClick()
        Pump(1000)
        Assert.True(onscreen(Forms.shiwuchuli.blrybox))
    End Sub

    ' Job 12
    <Fact>
    Public Sub AboutShowsTheProgramsInformationAndOkClosesIt()
        Dim main As hydjmain = Login()
        main.关于ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As AboutBox1 = Forms.AboutBox1
        Assert.True(f.Visible)
        ' My.Application.Info describes the process's exe, which here is the test runner.
        Dim info As New ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly())
        Assert.Equal("关于 " & info.Title, f.Text)
        Assert.Equal(info.ProductName, f.LabelProductName.Text)
        Assert.Equal("版本 " & info.Version.ToString, f.LabelVersion.Text)
        Assert.Equal(info.Copyright, f.LabelCopyright.Text)
        Assert.Equal(info.Description, f.TextBoxDescription.Text)
        Click(f.OKButton)
        Pump()
        Assert.False(f.Visible)
    End Sub

    ' Job 19
    <Fact>
    Public Sub TodaysRegistrationsListTheMeetingsRegisteredTodayDockedUnderTheMainWindow()
        Dim main As hydjmain = Login()
        Dim hybh As String = register(main, "今日登记的会议")
        ' Registered yesterday for a meeting today: a meeting of today, not a registration.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, pssj, cjr, zfrq) values ('OLD1', 1, now() - interval '1 day', '昨日登记', now(), '9999-12-31', '', '9999-12-31')")
        ' The meeting registered yesterday is left out; only the meeting registered today through
        ' the form must be listed.
        Click(main.PictureBox10)
        Pump()
        Dim f As hydjlist = Forms.hydjlist
        Assert.True(f.Visible)
        Assert.True(Module1.dragwithhydjlist)
        ' The list is docked: same left edge as the main window, with its top at the main window's
        ' bottom edge.
        Assert.Equal(main.Left, f.Left)
        Assert.Equal(main.Top + main.Height, f.Top)
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal(hybh, f.DataGridView1.Rows(0).Cells(0).Value)
        Assert.Equal("今日登记的会议", f.DataGridView1.Rows(0).Cells(1).Value)
        ' Label1 and newhydjts both carry the count of today's registrations.
        Assert.Equal("1", f.Label1.Text)
        Assert.Equal(1, Module1.newhydjts)
    End Sub

    <Fact>
    Public Sub TodaysRegistrationsRefreshColourAndOpenTheMeeting()
        Dim main As hydjmain = Login()
        Click(main.PictureBox10)
        Pump()
        Dim f As hydjlist = Forms.hydjlist
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        ' A meeting whose zfrq is now counts as voided and must show IndianRed.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, pssj, cjr, zfrq) values ('BH_7', 1, now(), '作废的会议', now(), '9999-12-31', '', now())")
        Click(f.PictureBox2)
        Assert.Equal(1, Module1.newhydjts)
        Assert.Equal("1", f.Label1.Text)
        Assert.Equal(Color.IndianRed, f.DataGridView1.Rows(0).DefaultCellStyle.BackColor)
        ' A meeting that stands keeps its own colour beside the voided one.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, pssj, cjr, zfrq) values ('BH_8', 1, now() - interval '1 minute', '会议', now(), '9999-12-31', '', '9999-12-31')")
        Click(f.PictureBox2)
        Assert.Equal(Color.IndianRed, f.DataGridView1.Rows(0).DefaultCellStyle.BackColor)
        Assert.NotEqual(Color.IndianRed, f.DataGridView1.Rows(1).DefaultCellStyle.BackColor)
        ' Double-clicking the voided row selects BH_7 and opens the meeting form.
        DoubleClickCell(f.DataGridView1, 0, 0)
        Pump()
        Assert.Equal("BH_7", Module1.curselecthybh)
        Assert.True(Forms.hydjnew.Visible)
        ' Folding leaves the title strip alone; unfolding brings the list back.
        Click(f.PictureBox6)
        Assert.False(f.Panel1.Visible)
        ' When folded, the window shrinks to the height of Panel2.
        Assert.Equal(f.Panel2.Height, f.Height)
        Click(f.PictureBox6)
        Assert.True(f.Panel1.Visible)
    End Sub

    ' Jobs 19, 20 and 37: each click on an arrow moves the rows by one from the row shown at the top,
    ' also after a refresh has moved the view, down while rows are hidden below and up back to the
    ' first, and leaves no row selected.
    <Fact>
    Public Sub TheArrowsOfTodaysListsMoveTheRowsByOne()
        ' Eleven meetings are more than the list shows at once, so some rows are hidden below.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, pssj, cjr, zfrq) select 'BH_' || g, 1, now(), '会议', now(), '9999-12-31', '', '9999-12-31' from generate_series(1, 11) g")
        Dim main As hydjmain = Login()
        Click(main.PictureBox11)
        Click(main.PictureBox10)
        ' Timestamps one second apart give the eleven SMS rows a fixed order.
        Sql("insert into dj_sms (fsh, fsrq, dxnr) select '13700000000', localtimestamp - g * interval '1 second', '短信' from generate_series(1, 11) g")
        Click(main.PictureBox13)
        Pump()
        For Each w As Form In New Form() {Forms.hydjlist, Forms.hydjlist2, Forms.dxjsjk}
            Dim grid As DataGridView = w.Controls.Find("DataGridView1", True)(0)
            ' The top row is the first row with a non-zero display height.
            Dim top = Function() Enumerable.Range(0, grid.Rows.Count).First(Function(i) grid.GetRowDisplayRectangle(i, False).Height > 0)
            ' hidden is the number of rows that are not fully shown: with, say, 11 rows and 8
            ' shown it is 3.
            Dim hidden As Integer = grid.Rows.Count - grid.DisplayedRowCount(False)
            Assert.True(hidden > 0)
            ' One step down followed by a refresh moves the view before the counted clicks start.
            Click(w.Controls.Find("PictureBox4", True)(0))
            Click(w.Controls.Find("PictureBox2", True)(0))
            ' There is one click more than rows are hidden, and Math.Min expects the last click to
            ' stay put: with 3 hidden, the top goes to 1, 2, 3, 3.
            For i As Integer = 1 To hidden + 1
                Click(w.Controls.Find("PictureBox4", True)(0))
                Assert.Equal(Math.Min(i, hidden), top())
                Assert.Equal(0, grid.SelectedCells.Count)
            Next
            ' Stepping up from the bottom must bring the top back to 2, 1 and 0.
            For i As Integer = hidden - 1 To 0 Step -1
                Click(w.Controls.Find("PictureBox5", True)(0))
                Assert.Equal(i, top())
            Next
        Next
    End Sub

    <Fact>
    Public Sub TodaysRegistrationsDockUnderTodaysMeetingsWhenThatIsDocked()
        Dim main As hydjmain = Login()
        Click(main.PictureBox11)
        Pump()
        Click(main.PictureBox10)
        Pump()
        ' With the list of today's meetings open first, today's registrations must dock directly
        ' under it.
        Assert.Equal(Forms.hydjlist2.Top + Forms.hydjlist2.Height, Forms.hydjlist.Top)
    End Sub

    <Fact>
    Public Sub WithTheDepartmentFilterOnlyTheOperatorsDepartmentIsListed()
        ' This turns the department filter on for every row of bm_dw before the login.
        Sql("update bm_dw set xsbbmhydj = 1")
        Sql("insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values (2, '张三', 'zhang', 'pw', 1, 1, '13800000000', 1, 1)")
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, pssj, cjr, zfrq) values ('BH_1', 2, now(), '本部门', now(), '9999-12-31', '', '9999-12-31'), ('BH_2', 1, now(), '别的部门', now(), '9999-12-31', '', '9999-12-31')")
        ' Logged in as operator 2, the user must see only BH_1, which operator 2 registered.
        Dim main As hydjmain = Login("zhang", "pw")
        Click(main.PictureBox10)
        Pump()
        Dim f As hydjlist = Forms.hydjlist
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal("BH_1", f.DataGridView1.Rows(0).Cells(0).Value)
    End Sub

    ' Job 43
    <Fact>
    Public Sub AddADepartmentThatTheDepartmentListsOffer()
        Dim main As hydjmain = Login()
        main.部门设置ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As bmset = Forms.bmset
        Assert.True(f.Visible)
        Assert.Equal("办公室", f.TreeView1.Nodes(0).Text)
        Click(f.PictureBox1)
        ' A new department is proposed code 2. After the save it must have sort order 2, be
        ' enabled, and be logged.
        Assert.Equal("2", f.bmbmbox.Text)
        f.bmmcbox.Text = "财务科"
        f.bmdmbox.Text = "CWK"
        Click(f.PictureBox3)
        Pump()
        Assert.Contains("保存成功！", Messages)
        Dim r As DataRow = Rows("select * from bm_bm where bmid = 2").Rows(0)
        Assert.Equal("财务科", r("bmmc"))
        Assert.Equal("CWK", r("bmdm"))
        Assert.Equal(2, r("px"))
        Assert.Equal(1, r("qybj"))
        Assert.Equal(2, f.TreeView1.Nodes.Count)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员操作部门登记2财务科'"))
        ' Opening these three forms after the save checks that each one's department list already
        ' offers the new department.
        main.人员设置ToolStripMenuItem.PerformClick()
        main.会议登记ToolStripMenuItem.PerformClick()
        main.发送短信ToolStripMenuItem.PerformClick()
        Pump()
        Assert.Contains("2-财务科", Forms.userset.bmbmbox.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        Assert.Contains("财务科", Forms.hydjnew.bmbmbox.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        Assert.Contains("财务科", Forms.hydjsms.bmbmbox.Items.Cast(Of Object).Select(Function(o) o.ToString()))
    End Sub

    <Fact>
    Public Sub AUsedDepartmentNameIsRefused()
        Login()
        Dim f As bmset = Forms.bmset
        f.Show()
        Pump()
        Click(f.PictureBox1)
        f.bmmcbox.Text = "办公室"
        Click(f.PictureBox3)
        Pump()
        Assert.Contains("部门名称 办公室 已存在，请重新输入！", Messages)
        ' The refused name must not add a row.
        Assert.Equal(1L, Sql("select count(*) from bm_bm"))
    End Sub

    <Fact>
    Public Sub ChangeADepartmentKeepingItsNameThenDeleteIt()
        Login()
        Dim f As bmset = Forms.bmset
        f.Show()
        Pump()
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        Assert.Equal("1", f.bmbmbox.Text)
        Assert.Equal("BGS", f.bmdmbox.Text)
        Assert.Equal("1", f.pxbox.Text)
        Assert.True(f.CheckBox1.Checked)
        f.pxbox.Text = "5"
        f.CheckBox1.Checked = False
        ' Saving a department under its own unchanged name must not trigger the duplicate-name
        ' refusal.
        Click(f.PictureBox3)
        Pump()
        Assert.DoesNotContain("部门名称 办公室 已存在，请重新输入！", Messages)
        Dim r As DataRow = Rows("select * from bm_bm where bmid = 1").Rows(0)
        Assert.Equal(5, r("px"))
        Assert.Equal(0, r("qybj"))
        ' Deleting the only department empties both the table and the tree, and the deletion is
        ' logged.
        Click(f.PictureBox2)
        Pump()
        Assert.Contains("删除成功！", Messages)
        Assert.Equal(0L, Sql("select count(*) from bm_bm"))
        Assert.Equal(0, f.TreeView1.Nodes.Count)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员删除部门登记1办公室'"))
    End Sub

    ' Job 48
    <Fact>
    Public Sub SystemLogShowsTheLoginNewestFirst()
        ' The failed login with a wrong password is logged before the successful one.
        Login("admin", "wrong")
        Dim main As hydjmain = Login()
        main.系统日志ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As syslog = Forms.syslog
        Assert.True(f.Visible)
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        ' Newest first: the successful login is row 0 and the failed one is row 1.
        Assert.Equal("管理员", f.DataGridView1.Rows(0).Cells(1).Value)
        Assert.Equal("登录系统", f.DataGridView1.Rows(0).Cells(2).Value)
        ' A failed login has no operator, and is listed all the same.
        Assert.Equal("admin登录失败", f.DataGridView1.Rows(1).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub SystemLogFiltersByKeywordAndDates()
        Sql("insert into dj_log (czybm, czrq, nr) values (1, now() - interval '3 days', '旧的操作')")
        Dim main As hydjmain = Login()
        Dim f As syslog = Forms.syslog
        f.Show()
        Pump()
        ' Without a changed start date, only the current login is listed; the entry from three
        ' days ago is not.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.DateTimePicker1.Value = Today.AddDays(-3)
        Click(f.PictureBox2)
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        f.TextBox1.Text = "旧的"
        Click(f.PictureBox2)
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal("旧的操作", f.DataGridView1.Rows(0).Cells(2).Value)
        ' The keyword also matches the operator's name, so 管理员 finds both entries.
        f.TextBox1.Text = "管理员"
        Click(f.PictureBox2)
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        f.TextBox1.Text = ""
        ' With the end date set to yesterday, only the entry from three days ago is left.
        f.DateTimePicker2.Value = Today.AddDays(-1)
        Click(f.PictureBox2)
        Assert.Equal(1, f.DataGridView1.Rows.Count)
    End Sub
    <Fact>
    Public Sub InSqlServerModeTodaysRegistrationsAndTheLogReadTheServer()
        SqlServerMode()
        ' The meeting is written straight to hyinfo with pssj set to now(), and its row must show
        ' LightYellow.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, hysj, pssj, cjr, zfrq) values ('BH_3', 1, now(), '服务器上的会议', now(), now(), '', '9999-12-31')", "hyinfo")
        Dim main As hydjmain = Login()
        Assert.Equal("sql", Module1.sjklx)
        Click(main.PictureBox10)
        Pump()
        Dim f As hydjlist = Forms.hydjlist
        Assert.Equal("BH_3", f.DataGridView1.Rows(0).Cells(0).Value)
        Assert.Equal(Color.LightYellow, f.DataGridView1.Rows(0).DefaultCellStyle.BackColor)
        main.系统日志ToolStripMenuItem.PerformClick()
        Pump()
        ' The log window must show the login recorded in this mode.
        Assert.Equal("登录系统", Forms.syslog.DataGridView1.Rows(0).Cells(2).Value)
    End Sub
End Class
