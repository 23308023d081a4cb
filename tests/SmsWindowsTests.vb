Imports 会议管理系统

''' <summary>
''' The SMS windows: birthday greetings (hydjsmsbirthday), the received-message monitor (dxjsjk) and
''' register (dxjsbb) with their message views (dxxs, dxxscxbb), and the sent-message register
''' (dxfsbb). A received message is a row put into dj_sms, as the SMS service writes it.
''' </summary>
Public Class SmsWindowsTests
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>Staff of 办公室; 王五 has no birth date.</summary>
    Private Sub AddStaff(Optional ByVal db As String = "sysdb")
        Sql("insert into bm_czy (czybm, czy, czydlm, rid, bmid, csrq, sjhm, px, qybj) values " &
            "(2, '张三', 'zs', 1, 1, '1980-03-10', '13900000002', 1, 1), " &
            "(3, '李四', 'ls', 1, 1, '1990-08-20', '13900000003', 2, 1), " &
            "(4, '王五', 'ww', 1, 1, null, '13900000004', 3, 1), " &
            "(5, '赵六', 'zl', 1, 1, '1992-02-29', '13900000005', 4, 1), " &
            "(6, '孙七', 'sq', 1, 1, '1985-06-15', '13900000006', 5, 1)", db)
    End Sub

    ' Job 36: the picker fills the recipients; each one with a birth date gets a yearly task from
    ' the first birthday on or after the send time, at its hour and minute (the day itself counts,
    ' 29 February falls on 28 February), to the validity end.
    <Fact>
    Public Sub BirthdayGreetingQueuesAYearlyTaskFromEachNextBirthday()
        AddStaff()
        Login().生日短信发送ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As hydjsmsbirthday = Forms.hydjsmsbirthday
        Click(f.Button1)
        Assert.True(f.ryxzGroupBox.Visible)
        For Each n As String In {"张三", "李四", "王五", "赵六", "孙七"}
            f.ryxzdgv.SetItemChecked(f.ryxzdgv.FindStringExact("      " & n), True)
        Next
        Click(f.PictureBox10)
        Assert.Equal("张三,李四,王五,赵六,孙七", f.jsrbox.Text)
        f.dxnrbox.Text = "祝你生日快乐！"
        f.qssjbox.Value = #6/15/2030 9:30:00 AM#
        f.zzsjbox.Value = #12/31/2040#
        Click(f.PictureBox2)
        Assert.Contains("短信发送成功！", Messages)
        Dim t As DataTable = Rows("select rwdx, rwdx_sj, rwmc, to_char(qsrq, 'YYYY-MM-DD HH24:MI'), to_char(zzrq, 'YYYY-MM-DD'), jgfs, jgz, xsbj, czybm, to_char(zfrq, 'YYYY-MM-DD') from dj_task order by rwdx_sj")
        Assert.Equal(4, t.Rows.Count)
        Assert.Equal({"张三", "13900000002", "祝你生日快乐！", "2031-03-10 09:30", "2040-12-31", "yyyy", 1, 1, 1, "9999-12-31"}, t.Rows(0).ItemArray)
        Assert.Equal("2030-08-20 09:30", t.Rows(1)(3))
        Assert.Equal({"赵六", "2031-02-28 09:30"}, {t.Rows(2)(0), t.Rows(2)(3)})
        Assert.Equal({"孙七", "2030-06-15 09:30"}, {t.Rows(3)(0), t.Rows(3)(3)})
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员发送生日短信给张三,李四,赵六,孙七'"))
    End Sub

    ' The validity end is checked as hydjsms checks a repeated send; in SQL Server mode the 屏蔽
    ' flag stores xsbj 0.
    <Fact>
    Public Sub BirthdayGreetingChecksTheValidityEndAndKeepsThePrivacyFlag()
        SqlServerMode()
        AddStaff("hyinfo")
        Login().生日短信发送ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As hydjsmsbirthday = Forms.hydjsmsbirthday
        f.jsrbox.Text = "张三"
        f.dxnrbox.Text = "生日快乐"
        f.qssjbox.Value = Now.AddDays(2)
        f.zzsjbox.Value = Now.AddDays(1)
        Click(f.PictureBox2)
        Assert.Contains("发送终止时间必需大于起始时间，请重新设置！", Messages)
        f.qssjbox.Value = Now.AddDays(-3)
        f.zzsjbox.Value = Now.AddDays(-2)
        Click(f.PictureBox2)
        Assert.Contains("发送终止时间必需大于当前时间，请重新设置！", Messages)
        Assert.Equal(0L, Sql("select count(*) from dj_task", "hyinfo"))
        f.zzsjbox.Value = Now.AddYears(5)
        f.CheckBox1.Checked = True
        Click(f.PictureBox2)
        Assert.Equal({"张三", 0, "yyyy"}, Rows("select rwdx, xsbj, jgfs from dj_task", "hyinfo").Rows(0).ItemArray)
    End Sub

    ' Job 37: a message received today shows in the monitor with the sender's contact name, opens
    ' in dxxs, and its 会议登记 button gives a meeting with the number, sender and text.
    <Fact>
    Public Sub MonitorShowsAReceivedMessageWhichBecomesAMeeting()
        Dim main As hydjmain = Login()
        Sql("insert into bm_lxdw (dwmc, dwlxr, lxrsj) values ('市政府办', '李主任', '13800000001')")
        Sql("insert into dj_sms (fsh, fsrq, dxnr) values ('13800000001', localtimestamp, '明天九点在三楼开会')")
        Assert.True(main.PictureBox13.Enabled)
        Click(main.PictureBox13)
        Pump()
        Dim jk As dxjsjk = Forms.dxjsjk
        Dim g As DataGridView = jk.DataGridView1
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal({"13800000001", "李主任", "明天九点在三楼开会"}, {g(1, 0).Value, g(2, 0).Value, g(4, 0).Value})
        Assert.Equal("1", jk.Label1.Text)
        DoubleClickCell(g, 0)
        Dim xs As dxxs = Forms.dxxs
        Assert.True(xs.Visible)
        Assert.Equal({"李主任", "13800000001", "明天九点在三楼开会"}, {xs.Label1.Text, xs.Label3.Text, xs.TextBox1.Text})
        Click(xs.Button1)
        Pump()
        Dim hy As hydjnew = Forms.hydjnew
        Assert.True(hy.Visible)
        Assert.Equal({"13800000001", "李主任", "明天九点在三楼开会"}, {hy.ldhmbox.Text, hy.tzdwbox.Text, hy.hynrbox.Text})
        Assert.Equal(0, Module1.dxjszhydjbj)
        hy.hydzbox.Text = "三楼会议室"
        Click(hy.PictureBox8)
        Pump()
        Assert.Equal({"李主任", "13800000001", "明天九点在三楼开会"}, Rows("select tzdw, ldhm, hynr from dj_hydjb").Rows(0).ItemArray)
    End Sub

    ' The monitor lists today's messages only, newest first; its timer picks up a new one, and the
    ' count newsmsts grows. A sender without a contact shows as the number in dxxs, whose 事务登记
    ' button names the task after the number.
    <Fact>
    Public Sub MonitorListsTodayNewestFirstAndItsTimerPicksUpNewMessages()
        Dim main As hydjmain = Login()
        Sql("insert into dj_sms (fsh, fsrq, dxnr) values ('13700000001', localtimestamp - interval '1 day', '昨天的短信'), " &
            "('13700000002', date_trunc('day', localtimestamp), '今天早上的短信')")
        Click(main.PictureBox13)
        Pump()
        Dim jk As dxjsjk = Forms.dxjsjk
        Assert.Equal(1, jk.DataGridView1.Rows.Count)
        Assert.Equal(1, Module1.newsmsts)
        Sql("insert into dj_sms (fsh, fsrq, dxnr) values ('13700000003', localtimestamp, '刚收到的短信')")
        jk.Timer2.Interval = 100
        Pump(500)
        Assert.Equal(2, Module1.newsmsts)
        Assert.Equal("2", jk.Label1.Text)
        Assert.Equal({"刚收到的短信", "今天早上的短信"}, {jk.DataGridView1(4, 0).Value, jk.DataGridView1(4, 1).Value})
        DoubleClickCell(jk.DataGridView1, 1)
        Dim xs As dxxs = Forms.dxxs
        Assert.Equal({"13700000002", "13700000002"}, {xs.Label1.Text, xs.Label3.Text})
        Click(xs.Button2)
        Pump()
        Dim sw As shiwuchuli = Forms.shiwuchuli
        Assert.True(sw.Visible)
        Assert.Equal({"13700000002短信事务", "13700000002", "今天早上的短信"}, {sw.swmcbox.Text, sw.swlybox.Text, sw.swnrbox.Text})
        Assert.Equal(0, Module1.dxjszswdjbj)
    End Sub

    ' Job 39: the register searches dj_sms between two dates by number or text, opens a message in
    ' dxxscxbb, and its buttons (flag 2) give a task and a meeting with the message.
    <Fact>
    Public Sub ReceiveRegisterSearchesAndOpensAMessageThatBecomesATask()
        Dim main As hydjmain = Login()
        Sql("insert into bm_lxdw (dwmc, dwlxr, lxrsj) values ('市政府办', '', '13800000001')")
        Sql("insert into dj_sms (fsh, fsrq, dxnr) values ('13800000001', localtimestamp - interval '3 day', '请报送月度报表'), " &
            "('13600000009', localtimestamp - interval '2 day', '周五检查卫生'), ('13500000000', localtimestamp, '今天的短信')")
        main.短信接收清册ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As dxjsbb = Forms.dxjsbb
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.DateTimePicker1.Value = Today.AddDays(-5)
        Click(f.PictureBox2)
        Assert.Equal({"今天的短信", "周五检查卫生", "请报送月度报表"}, (From r As DataGridViewRow In f.DataGridView1.Rows Select r.Cells(4).Value).ToArray())
        f.TextBox1.Text = "月度"
        Click(f.PictureBox2)
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.TextBox1.Text = "138000"
        Click(f.PictureBox2)
        Assert.Equal({"1", "13800000001", "市政府办"}, {f.DataGridView1(0, 0).Value.ToString, f.DataGridView1(1, 0).Value, f.DataGridView1(2, 0).Value})
        Assert.Equal(4L, Sql("select count(*) from dj_log where nr = '管理员查询短信接收情况'"))
        DoubleClickCell(f.DataGridView1, 0)
        Dim xs As dxxscxbb = Forms.dxxscxbb
        Assert.True(xs.Visible)
        Assert.Equal({"市政府办", "13800000001", "请报送月度报表"}, {xs.Label1.Text, xs.Label3.Text, xs.TextBox1.Text})
        Click(xs.Button2)
        Pump()
        Dim sw As shiwuchuli = Forms.shiwuchuli
        Assert.Equal({"13800000001短信事务", "市政府办", "请报送月度报表"}, {sw.swmcbox.Text, sw.swlybox.Text, sw.swnrbox.Text})
        Click(sw.PictureBox8)
        Pump()
        Assert.Equal({"13800000001短信事务", "市政府办", "请报送月度报表"}, Rows("select swmc, swly, swnr from dj_swdjb").Rows(0).ItemArray)
        Click(xs.Button1)
        Pump()
        Assert.Equal({"13800000001", "市政府办"}, {Forms.hydjnew.ldhmbox.Text, Forms.hydjnew.tzdwbox.Text})
        Assert.Equal(0, Module1.dxjszhydjbj)
    End Sub

    ' Job 38: a message queued by hydjsms is listed in the send register with its status, and the
    ' register exports to Excel.
    <Fact>
    Public Sub SendRegisterListsMessagesQueuedByHydjsmsAndExportsThem()
        AddStaff()
        Dim main As hydjmain = Login()
        main.发送短信ToolStripMenuItem.PerformClick()
        Pump()
        Forms.hydjsms.jsrbox.Text = "张三"
        Forms.hydjsms.dxnrbox.Text = "下午三点开会"
        Click(Forms.hydjsms.PictureBox2)
        main.短信发送清册ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As dxfsbb = Forms.dxfsbb
        Dim g As DataGridView = f.DataGridView1
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal({"管理员", "张三", "13900000002", "下午三点开会", "未发送"}, {g(3, 0).Value, g(5, 0).Value, g(6, 0).Value, g(7, 0).Value, g(8, 0).Value})
        Click(f.PictureBox9)
        Dim x As Form = Application.OpenForms.Cast(Of Form).First(Function(w) w.Text = "Excel")
        Dim cells As DataGridView = x.Controls.OfType(Of DataGridView).First()
        Assert.Equal({"短信发送清册", "发送状态", "未发送"}, {cells(0, 0).Value, cells(8, 1).Value, cells(8, 2).Value})
        Assert.Equal(9, cells.ColumnCount)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员导出短信发送情况表'"))
    End Sub

    ' Every status is listed with mangersms's labels, another operator's text is masked unless
    ' xsbj allows it, and the keyword types filter; in both database modes.
    <Theory>
    <InlineData("sysdb")>
    <InlineData("hyinfo")>
    Public Sub SendRegisterLabelsEveryStatusAndMasksOtherOperatorsText(ByVal db As String)
        If db = "hyinfo" Then SqlServerMode()
        AddStaff(db)
        Sql("insert into dj_dxtz (rwid, hybh, czybm, czrq, jsr, jsrsj, dxnr, fszt, xsbj) values " &
            "(0, 'BH_1', 1, localtimestamp - interval '4 minute', '张三', '13900000002', '自己的短信', 1, 0), " &
            "(0, '', 2, localtimestamp - interval '3 minute', '李四', '13900000003', '公开的短信', -2, 1), " &
            "(0, '', 2, localtimestamp - interval '2 minute', '王五', '13900000004', '保密的短信', -3, 0), " &
            "(0, '', 2, localtimestamp - interval '1 minute', '赵六', '13900000005', '未设置的短信', 0, null)", db)
        Login().短信发送清册ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As dxfsbb = Forms.dxfsbb
        Dim g As DataGridView = f.DataGridView1
        Assert.Equal({"未发送", "已作废", "发送失败", "已发送"}, (From r As DataGridViewRow In g.Rows Select r.Cells(8).Value).ToArray())
        Assert.Equal({"***内容已屏蔽***", "***内容已屏蔽***", "公开的短信", "自己的短信"}, (From r As DataGridViewRow In g.Rows Select r.Cells(7).Value).ToArray())
        Assert.Equal({"4", "管理员", "张三"}, {g(0, 3).Value.ToString, g(3, 3).Value, g(3, 0).Value})
        f.ComboBox2.Text = "接收人"
        f.hybhbox.Text = "李四"
        Click(f.PictureBox2)
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal("发送失败", g(8, 0).Value)
        f.ComboBox2.SelectedIndex = 0
        f.hybhbox.Text = "BH_"
        Click(f.PictureBox2)
        Assert.Equal("自己的短信", g(7, 0).Value)
    End Sub
End Class
