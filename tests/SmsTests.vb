Imports 会议管理系统

''' <summary>SMS: 发送短信 (hydjsms), 批量导入发送 (dxdr), 余额查询 (chaxunyuee), 短信发送管理 (mangersms), 定时任务管理 (mangertask).</summary>
Public Class SmsTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Fresh runs before every test and
    ''' no test sees rows that another one wrote.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    ' Two departments and three staff with mobile numbers, as 部门设置 and 人员设置 leave them.
    Private Sub staff(Optional ByVal db As String = "sysdb")
        ' Only department 2 is inserted here. The staff rows with bmid 1 depend on the department
        ' that the fresh database already holds. Operator 1 is never inserted; the tests expect it
        ' as the logged-in 管理员.
        Sql("insert into bm_bm (bmid, bmmc, bmdm, px, qybj) values (2, '财务科', 'CWK', 2, 1);" &
            "insert into bm_czy (czybm, czy, bmid, sjhm, px, qybj) values (2, '张三', 1, '13800000001', 1, 1), " &
            "(3, '李四', 1, '13800000002', 2, 1), (4, '王五', 2, '13800000003', 1, 1)", db)
    End Sub

    Private Function sms() As hydjsms
        ' The default instance from My.Forms is the same object that the main window's button
        ' opens. Tests that call Show themselves and tests that click the menu therefore drive one
        ' form, until it is closed.
        Return Global.会议管理系统.My.MyProject.Forms.hydjsms
    End Function

    ' Ticks the named people in the picker of hydjsms and confirms it.
    Private Sub pick(ByVal f As hydjsms, ByVal ParamArray names() As String)
        ' Button1 opens the people picker. Its list holds department headings as well as people.
        Click(f.Button1)
        For i As Integer = 0 To f.ryxzdgv.Items.Count - 1
            ' List entries carry padding, so each one is trimmed before it is compared with the
            ' wanted names.
            If names.Contains(Trim(f.ryxzdgv.Items(i).ToString)) Then f.ryxzdgv.SetItemChecked(i, True)
        Next
        ' PictureBox10 confirms the picker. It writes the ticked names into jsrbox, joined by
        ' commas in list order; 张三 then 王五 gives "张三,王五".
        Click(f.PictureBox10)
    End Sub

    ''' <summary>
    ''' The send now path writes one dj_dxtz row per recipient, with fszt 0 and the logged-in
    ''' operator's czybm, plus one log line.
    ''' </summary>
    <Fact>
    Public Sub Job31SendNowToPeoplePickedByDepartment()
        staff()
        Sql("insert into bm_czy (czybm, czy, bmid, sjhm, px, qybj) select 10 + i, '科员' || i, 2, '139000000' || (10 + i), 2 + i, 1 from generate_series(1, 20) i")
        Dim main As hydjmain = Login()
        Click(main.PictureBox9)
        Dim f As hydjsms = sms()
        Assert.True(f.Visible)
        Click(f.Button1)
        f.bmbmbox.SelectedItem = "财务科"
        Assert.Equal("财务科", Trim(f.ryxzdgv.Items(f.ryxzdgv.TopIndex).ToString))
        Click(f.PictureBox9)
        pick(f, "张三", "王五")
        Assert.Equal("张三,王五", f.jsrbox.Text)
        f.dxnrbox.Text = "明天上午九点开会"
        Click(f.PictureBox2)
        Assert.Contains("短信发送成功！", Messages)
        ' Ordering by jsrsj puts 13800000001 before 13800000003, which matches the order of the
        ' two asserts below.
        Dim t As DataTable = Rows("select jsr, jsrsj, dxnr, fszt, xsbj, czybm from dj_dxtz order by jsrsj")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal({"张三", "13800000001", "明天上午九点开会", 0, 1, 1}, t.Rows(0).ItemArray)
        Assert.Equal({"王五", "13800000003", "明天上午九点开会", 0, 1, 1}, t.Rows(1).ItemArray)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员发送短信给张三,王五'"))
    End Sub

    ''' <summary>
    ''' A group's members fill the recipients, and a repeating schedule writes dj_task rows instead
    ''' of queued messages.
    ''' </summary>
    <Fact>
    Public Sub Job31RepeatAtSetTimesToAGroupMasked()
        staff()
        Sql("insert into bm_qz (qzmc, gybj, qybj, czybm, qz) values ('值班组', 1, 1, 1, '李四,王五')")
        Login()
        Dim f As hydjsms = sms()
        f.Show()
        Pump()
        Click(f.Button1)
        ' CheckBox2 switches the picker from people to groups. Confirming a group gives its stored
        ' member list as the recipient text.
        f.CheckBox2.Checked = True
        f.qzbox.SelectedItem = "值班组"
        Click(f.PictureBox10)
        Assert.Equal("李四,王五", f.jsrbox.Text)
        f.dxnrbox.Text = "值班提醒"
        ' Unticking immediate sending is what shows Panel2, which holds the schedule controls.
        f.ljfsCheckBox.Checked = False
        Assert.True(f.Panel2.Visible)
        f.xhfsRadio.Checked = True
        Dim start As Date = Today.AddDays(1).AddHours(8)
        f.qssjbox.Value = start
        f.zzsjbox.Value = start.AddDays(30)
        ' The interval 周 with value 2 is stored as jgfs "w" and jgz 2. Ticking CheckBox1 stores
        ' xsbj 0, the masked flag.
        f.jgmsbox.Text = "周"
        f.jgzbox.Text = "2"
        f.CheckBox1.Checked = True
        Click(f.PictureBox2)
        Assert.Contains("短信发送成功！", Messages)
        Dim t As DataTable = Rows("select rwdx, rwdx_sj, rwmc, qsrq, zzrq, jgfs, jgz, zfrq, xsbj from dj_task order by rwdx_sj")
        Assert.Equal(2, t.Rows.Count)
        ' zfrq 9999-12-31 marks a task as not voided; voiding sets it to the current time, as the
        ' task tests below show.
        Assert.Equal({"李四", "13800000002", "值班提醒", start, start.AddDays(30), "w", 2, #12/31/9999#, 0}, t.Rows(0).ItemArray)
        Assert.Equal("王五", t.Rows(1)("rwdx"))
        Assert.Equal(0L, Sql("select count(*) from dj_dxtz"))
    End Sub

    ''' <summary>
    ''' The send button refuses empty recipients or text, a past start, an end before the start and
    ''' a zero interval. Once the input is valid, it asks for confirmation before writing.
    ''' </summary>
    <Fact>
    Public Sub Job31ChecksBeforeSendingThenSendsOnce()
        staff()
        Login()
        Dim f As hydjsms = sms()
        f.Show()
        Pump()
        f.dxnrbox.Text = "会议改期"
        Click(f.PictureBox2)
        Assert.Contains("接收人和短信内容不能空，请设置！", Messages)
        f.jsrbox.Text = "张三"
        f.ljfsCheckBox.Checked = False
        f.qssjbox.Value = Now.AddHours(-1)
        ' The start is an hour in the past, so the start time check fires before any task is
        ' written.
        Click(f.PictureBox2)
        Assert.Contains("发送起始时间必需大于当前时间，请重新设置！", Messages)
        f.xhfsRadio.Checked = True
        f.qssjbox.Value = Today.AddDays(2)
        f.zzsjbox.Value = Today.AddDays(1)
        f.jgzbox.Text = "0"
        ' Both messages come from this one click, because the repeat mode and its zero interval
        ' are only set just above.
        Click(f.PictureBox2)
        Assert.Contains("发送终止时间必需大于起始时间，请重新设置！", Messages)
        Assert.Contains("循环发送模式间隔值应大于零，请重新设置！", Messages)
        Assert.Equal(0L, Sql("select count(*) from dj_task"))
        f.dcfsRadio.Checked = True
        ' In single-send mode, setting the start moves the end to one hour later: 9:30 tomorrow
        ' gives 10:30, as the next line checks.
        f.qssjbox.Value = Today.AddDays(1).AddHours(9).AddMinutes(30)
        Assert.Equal(Today.AddDays(1).AddHours(10).AddMinutes(30), f.zzsjbox.Value)
        ' Messages is cleared so that the next assert sees exactly the confirmation prompt
        ' followed by the success message.
        Messages.Clear()
        Click(f.PictureBox2)
        Assert.Equal({"请确认是否发送？", "短信发送成功！"}, Messages)
        Dim t As DataTable = Rows("select rwdx, qsrq, zzrq, jgfs, jgz, xsbj from dj_task")
        ' A single timed send is stored as jgfs "d" with jgz 1. xsbj is 1 because CheckBox1 was
        ' left unticked.
        Assert.Equal({"张三", Today.AddDays(1).AddHours(9).AddMinutes(30), Today.AddDays(1).AddHours(10).AddMinutes(30), "d", 1, 1}, t.Rows(0).ItemArray)
    End Sub

    ''' <summary>
    ''' In SQL Server mode the staff and both writes go to hyinfo, and nothing reaches the default
    ''' database.
    ''' </summary>
    <Fact>
    Public Sub Job31SendInSqlServerMode()
        staff("hyinfo")
        SqlServerMode()
        Dim main As hydjmain = Login()
        Assert.Equal("sql", Module1.sjklx)
        Click(main.PictureBox9)
        Dim f As hydjsms = sms()
        f.jsrbox.Text = "李四"
        f.dxnrbox.Text = "请回电"
        ' The first click sends at once, since immediate sending is ticked by default. The second
        ' click, after unticking it, queues a task, which is why two success messages are counted.
        Click(f.PictureBox2)
        f.ljfsCheckBox.Checked = False
        f.qssjbox.Value = Today.AddDays(1).AddHours(15)
        Click(f.PictureBox2)
        Assert.Equal(2, Messages.Where(Function(m) m = "短信发送成功！").Count)
        Assert.Equal({"李四", "13800000002", "请回电", 0, 1}, Rows("select jsr, jsrsj, dxnr, fszt, xsbj from dj_dxtz", "hyinfo").Rows(0).ItemArray)
        Assert.Equal({"李四", Today.AddDays(1).AddHours(15), #12/31/9999#}, Rows("select rwdx, qsrq, zfrq from dj_task", "hyinfo").Rows(0).ItemArray)
        Assert.Equal(0L, Sql("select count(*) from dj_dxtz"))
    End Sub

    ' In Access mode a row's missing number is found by name and a missing name by number
    ' (getczytel); a 10-digit number is skipped. The grid has no new-row line for the loop to reach.
    <Fact>
    Public Sub Job32ImportAnXlsxMoveTheHeaderUpAndSendNow()
        staff()
        Login().批量导入发送ToolStripMenuItem.PerformClick()
        Dim f As dxdr = Global.会议管理系统.My.MyProject.Forms.dxdr
        Pump()
        Dim book As String = IO.Path.Combine(Folder, "dxdr.xlsx")
        ' AnswerDialog presets the file dialog's reply, so PictureBox1 loads the workbook without
        ' user input.
        AnswerDialog(f.OpenFileDialog1, book)
        Click(f.PictureBox1)
        Assert.Equal(book, f.TextBox1.Text)
        ' The sheet list starts with 无选择, and each sheet name keeps its trailing $.
        Assert.Equal({"无选择", "短信$"}, f.ComboBox1.Items.Cast(Of String).ToArray())
        Assert.Equal("F1", f.DataGridView1.Columns(0).HeaderText)
        Assert.Equal(5, f.DataGridView1.Rows.Count)
        ' PictureBox7 turns the first data row into column headers. The grid goes from 5 rows
        ' headed F1… to 4 rows headed 姓名, 手机号码 and 短信内容.
        Click(f.PictureBox7)
        Assert.Equal({"姓名", "手机号码", "短信内容"}, f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
        Assert.Equal("张三", f.DataGridView1.Rows(0).Cells(0).Value)
        Assert.Equal("赵六", f.DataGridView1.Rows(3).Cells(0).Value)
        Assert.Equal(4, f.DataGridView1.Rows.Count)
        Click(f.PictureBox2)
        Assert.Equal({"是否确认发送？", "短信发送成功。"}, Messages.Skip(Messages.Count - 2).ToArray())
        Dim t As DataTable = Rows("select jsr, jsrsj, dxnr, fszt, xsbj from dj_dxtz order by id")
        ' Only three of the four grid rows are queued. The fourth, 赵六, is not written.
        Assert.Equal({"张三 13800000001 下午三点开会 0 1", "李四 13800000002 请交报表 0 1", "王五 13800000003 明早出差 0 1"},
                     t.Rows.Cast(Of DataRow).Select(Function(d) String.Join(" ", d.ItemArray)).ToArray())
        ' Rows that were sent are recoloured SkyBlue, and the row that was not sent keeps its
        ' colour.
        Assert.Equal(Color.SkyBlue, f.DataGridView1.Rows(2).DefaultCellStyle.ForeColor)
        Assert.NotEqual(Color.SkyBlue, f.DataGridView1.Rows(3).DefaultCellStyle.ForeColor)
    End Sub

    ''' <summary>
    ''' A sheet without the three required headers is refused. Picking another sheet reloads the
    ''' grid, and a timed send queues one-hour tasks.
    ''' </summary>
    <Fact>
    Public Sub Job32ImportAnXlsPickTheSheetAndSendAtATime()
        staff()
        Login()
        Dim f As dxdr = Global.会议管理系统.My.MyProject.Forms.dxdr
        f.Show()
        Pump()
        AnswerDialog(f.OpenFileDialog1, IO.Path.Combine(Folder, "dxdr.xls"))
        Click(f.PictureBox1)
        Assert.Equal({"部门", "人数"}, f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
        Click(f.PictureBox2)
        Assert.Contains("请确认标题行有 姓名、手机号码、短信内容 三个字段！", Messages)
        ' The 定时$ sheet already has proper headers, so no header promotion is needed before
        ' sending.
        f.ComboBox1.SelectedItem = "定时$"
        Assert.Equal("姓名", f.DataGridView1.Columns(0).HeaderText)
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        f.RadioButton2.Checked = True
        Assert.True(f.zzsjbox.Enabled)
        Dim at As Date = Today.AddDays(1).AddHours(9).AddMinutes(30)
        f.zzsjbox.Value = at
        Click(f.PictureBox2)
        Assert.Contains("短信发送成功。", Messages)
        Dim t As DataTable = Rows("select rwdx, rwdx_sj, rwmc, qsrq, zzrq, jgfs, jgz, zfrq, xsbj from dj_task order by rwid")
        Assert.Equal(2, t.Rows.Count)
        ' The chosen time becomes qsrq, with zzrq one hour later, jgfs "d", jgz 1 and xsbj 1, the
        ' same shape as a single timed send from hydjsms.
        Assert.Equal({"张三", "13800000001", "周五交材料", at, at.AddHours(1), "d", 1, #12/31/9999#, 1}, t.Rows(0).ItemArray)
        Assert.Equal("王五", t.Rows(1)("rwdx"))
        Assert.Equal(0L, Sql("select count(*) from dj_dxtz"))
    End Sub

    ' The window's clock runs fast here: one tick of its second-by-second countdown every 10 ms.
    Private Sub countdown(ByVal f As chaxunyuee)
        f.Timer1.Interval = 10
        ' Pumping stops once the window disables Timer1. The ten-second limit keeps a timer that
        ' never stops from hanging the test.
        Dim till As Date = Now.AddSeconds(10)
        While f.Timer1.Enabled AndAlso Now < till
            Pump(50)
        End While
    End Sub

    <Fact>
    Public Sub Job33StoredBalanceQuerySmsAndTheReply()
        Sql("update dj_hfye set ye = 36.5")
        Login().余额查询ToolStripMenuItem.PerformClick()
        Dim f As chaxunyuee = Global.会议管理系统.My.MyProject.Forms.chaxunyuee
        Pump()
        Assert.Equal("当前余额为：36.5元，" & vbNewLine & "查询最新余额请发送查询短信。", f.Label1.Text)
        Click(f.PictureBox1)
        ' The query is a queued dj_dxtz row to 10086 with the text 101 and fszt 0; the window
        ' sends nothing directly.
        Assert.Equal({"10086", "10086", "101", 0}, Rows("select jsr, jsrsj, dxnr, fszt from dj_dxtz").Rows(0).ItemArray)
        Assert.Equal("最新话费余额正在查询中，请稍等( 80秒)", f.Label1.Text)
        ' The reply from 10086 at the current time holds 12.50. It is read as 12.5, shown, and
        ' written to dj_hfye.
        Sql("insert into dj_sms (fsh, fsrq, dxnr) values ('10086', localtimestamp, '尊敬的客户，您本机当前可用余额12.50元，感谢使用。')")
        countdown(f)
        Assert.Equal("查询成功，最新话费余额  12.5 元。", f.Label1.Text)
        Assert.Equal(12.5, Sql("select ye from dj_hfye"))
        Click(f.PictureBox2)
        Assert.Equal("移动10086短信返回最新话费余额  12.5 元。", f.Label1.Text)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员发送查询余额短信'"))
        ' A second query restarts the countdown at 80 seconds.
        Click(f.PictureBox1)
        Assert.Equal("最新话费余额正在查询中，请稍等( 80秒)", f.Label1.Text)
    End Sub

    <Fact>
    Public Sub Job33NoReplyIsNoBalance()
        Login()
        Dim f As chaxunyuee = Global.会议管理系统.My.MyProject.Forms.chaxunyuee
        f.Show()
        Pump()
        Sql("insert into dj_sms (fsh, fsrq, dxnr) values ('10086', localtimestamp - interval '1 day', '本机当前可用余额99.00元'), ('10010', localtimestamp, '可用余额5元'), ('10086', localtimestamp, '本机当前可用余额为12.50元')")
        Click(f.PictureBox1)
        countdown(f)
        Assert.False(f.Timer1.Enabled)
        Assert.Equal("最新话费余额正在查询中，请稍等( 0秒)", f.Label1.Text)
        Assert.Equal(0.0, Sql("select ye from dj_hfye"))
        Click(f.PictureBox2)
        Assert.Equal("移动10086短信返回最新话费余额  0 元。", f.Label1.Text)
    End Sub

    ' Sends a message now from 发送短信, as the logged-in operator.
    Private Sub sendnow(ByVal people As String, ByVal text As String)
        ' Closing the form at the end disposes it, so the next call to sms() gets a new window
        ' with empty fields.
        Dim f As hydjsms = sms()
        f.Show()
        f.jsrbox.Text = people
        f.dxnrbox.Text = text
        Click(f.PictureBox2)
        f.Close()
    End Sub

    Private Function column(ByVal grid As DataGridView, ByVal index As Integer) As String()
        ' Returns one column's cell values as strings, in grid order.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(index).Value.ToString).ToArray()
    End Function

    Private Sub selectrow(ByVal grid As DataGridView, ByVal index As Integer)
        ' The selection is cleared first so that the void, reset and send buttons act on this row
        ' alone.
        grid.ClearSelection()
        grid.Rows(index).Selected = True
    End Sub

    <Fact>
    Public Sub Job34ListQueuedMessagesByDateAndKeywordVoidAndResend()
        staff()
        Dim main As hydjmain = Login()
        sendnow("张三,李四", "下午开会")
        Sql("insert into dj_dxtz (rwid, hybh, czybm, czrq, jsr, jsrsj, dxnr, fszt, xsbj) values " &
            "(0, '', 1, localtimestamp - interval '3 days', '王五', '13800000003', '旧通知', 0, 1), " &
            "(0, '', 1, localtimestamp, '王五', '13800000003', '已发出', 1, 1), " &
            "(0, '', 1, localtimestamp, '王五', '13800000003', '没发出去', -2, 1)")
        main.短信发送管理ToolStripMenuItem.PerformClick()
        Dim f As mangersms = Global.会议管理系统.My.MyProject.Forms.mangersms
        Pump()
        Dim g As DataGridView = f.DataGridView1
        ' The sorts make the asserts independent of grid order. fszt 0 is labelled 未发送 and -2 is
        ' labelled 发送失败.
        Assert.Equal({"下午开会", "下午开会", "没发出去"}, column(g, 7).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
        Assert.Equal({"发送失败", "未发送", "未发送"}, column(g, 8).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
        f.ComboBox2.SelectedItem = "接收人"
        f.hybhbox.Text = "李四"
        Click(f.PictureBox2)
        Assert.Equal({"李四"}, column(g, 5))
        f.ComboBox2.SelectedIndex = 0
        f.hybhbox.Text = ""
        ' Moving the start date back five days brings in the old row, which sits last. The sent
        ' row stays hidden, so there are 4 rows.
        f.DateTimePicker1.Value = Today.AddDays(-5)
        Click(f.PictureBox2)
        Assert.Equal(4, g.Rows.Count)
        Assert.Equal("旧通知", g.Rows(3).Cells(7).Value)

        Dim id As Integer = Sql("select id from dj_dxtz where jsr = '李四'")
        selectrow(g, Array.IndexOf(column(g, 0), id.ToString))
        ' Voiding sets fszt to -3 and drops the row from the list.
        Click(f.PictureBox8)
        Assert.Contains("成功作废了  1 条短信！", Messages)
        Assert.Equal(-3, Sql("select fszt from dj_dxtz where id = " & id))
        Assert.DoesNotContain("李四", column(g, 5))

        selectrow(g, Array.IndexOf(column(g, 7), "没发出去"))
        ' Resetting a failed message puts fszt back to 0, and the grid relabels the row 未发送
        ' without being reopened.
        Click(f.PictureBox9)
        Assert.Contains("成功重置了  1 条短信！", Messages)
        Assert.Equal(0, Sql("select fszt from dj_dxtz where dxnr = '没发出去'"))
        Assert.Equal("未发送", g.Rows(Array.IndexOf(column(g, 7), "没发出去")).Cells(8).Value)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员作废了  1 条短信'"))
    End Sub

    <Fact>
    Public Sub Job35ListLiveTasksVoidThemOrSendThemNow()
        staff()
        Dim main As hydjmain = Login()
        Dim f As hydjsms = sms()
        f.Show()
        f.jsrbox.Text = "张三,李四"
        f.dxnrbox.Text = "每周例会"
        f.ljfsCheckBox.Checked = False
        f.xhfsRadio.Checked = True
        f.qssjbox.Value = Today.AddDays(1).AddHours(9)
        f.zzsjbox.Value = Today.AddDays(60)
        f.jgmsbox.Text = "周"
        Click(f.PictureBox2)
        f.Close()
        ' One task has already ended and one was voided an hour ago, so neither appears in the
        ' default list.
        Sql("insert into dj_task (czrq, czybm, hybh, rwdx, rwdx_sj, rwmc, qsrq, zzrq, jgfs, jgz, zfrq, xsbj) values " &
            "(localtimestamp, 1, '', '王五', '13800000003', '已过期', localtimestamp - interval '2 days', localtimestamp - interval '1 day', 'd', 1, '9999-12-31', 1), " &
            "(localtimestamp, 1, '', '王五', '13800000003', '已作废', localtimestamp, localtimestamp + interval '1 day', 'd', 1, localtimestamp - interval '1 hour', 1)")
        main.定时任务管理ToolStripMenuItem.PerformClick()
        Dim m As mangertask = Global.会议管理系统.My.MyProject.Forms.mangertask
        Pump()
        Dim g As DataGridView = m.DataGridView2
        Assert.Equal({"张三", "李四"}, column(g, 4).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
        ' Column 9 shows the interval as 周 rather than the stored code.
        Assert.Equal({"周", "周"}, column(g, 9))
        m.ComboBox2.SelectedItem = "任务对象"
        m.hybhbox.Text = "李四"
        Click(m.PictureBox2)
        Assert.Equal({"李四"}, column(g, 4))
        m.ComboBox2.SelectedIndex = 0
        m.hybhbox.Text = ""
        ' CheckBox1 adds tasks that have ended. The voided one stays hidden, giving 3 rows.
        m.CheckBox1.Checked = True
        Click(m.PictureBox2)
        Assert.Equal({"已过期", "每周例会", "每周例会"}, column(g, 6).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())

        Dim rwid As Integer = Sql("select rwid from dj_task where rwdx = '张三'")
        selectrow(g, Array.IndexOf(column(g, 4), "张三"))
        Click(m.PictureBox9)
        Assert.Contains("成功发送了  1 条任务短信！", Messages)
        ' The queued message carries the task's rwid and its text. The task itself stays listed.
        Assert.Equal({rwid, "张三", "13800000001", "每周例会", 0, 1}, Rows("select rwid, jsr, jsrsj, dxnr, fszt, xsbj from dj_dxtz").Rows(0).ItemArray)
        Assert.Contains("张三", column(g, 4))

        selectrow(g, Array.IndexOf(column(g, 4), "李四"))
        Click(m.PictureBox8)
        Assert.Contains("成功作废了  1 条未结束任务！", Messages)
        ' Voiding records zfrq at or before now and czybm_zfr 1, the logged-in operator.
        Assert.Equal({True, 1}, Rows("select zfrq <= localtimestamp, czybm_zfr from dj_task where rwdx = '李四'").Rows(0).ItemArray)
        Assert.DoesNotContain("李四", column(g, 4))
    End Sub

    ' Another operator's message or task is masked unless he left it unmasked; one's own never is.
    <Theory>
    <InlineData("access")>
    <InlineData("sql")>
    Public Sub Job34And35OtherOperatorsMaskedMessagesAndTasks(ByVal type As String)
        Dim db As String = If(type = "sql", "hyinfo", "sysdb")
        staff(db)
        If type = "sql" Then SqlServerMode()
        Dim main As hydjmain = Login()
        Assert.Equal(type, Module1.sjklx)
        ' Three messages are written: the operator's own masked one, another operator's masked one
        ' and another operator's open one. The tasks are copied from them with the same xsbj.
        Sql("insert into dj_dxtz (rwid, hybh, czybm, czrq, jsr, jsrsj, dxnr, fszt, xsbj) select 0, '', czybm, localtimestamp, '王五', '13800000003', nr, 0, xsbj " &
            "from (values (1, '我的私信', 0), (2, '张三的私信', 0), (2, '张三的通知', 1)) v (czybm, nr, xsbj);" &
            "insert into dj_task (czrq, czybm, hybh, rwdx, rwdx_sj, rwmc, qsrq, zzrq, jgfs, jgz, zfrq, xsbj) select localtimestamp, czybm, '', '王五', '13800000003', dxnr, " &
            "localtimestamp, localtimestamp + interval '1 day', 'd', 1, '9999-12-31', xsbj from dj_dxtz", db)
        ' Ordinal sorting puts the asterisk mask before the Chinese texts. The same three strings
        ' are expected in both windows.
        Dim shown As String() = {"***内容已屏蔽***", "张三的通知", "我的私信"}
        main.短信发送管理ToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal(shown, column(Global.会议管理系统.My.MyProject.Forms.mangersms.DataGridView1, 7).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
        main.定时任务管理ToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal(shown, column(Global.会议管理系统.My.MyProject.Forms.mangertask.DataGridView2, 6).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
    End Sub
End Class
