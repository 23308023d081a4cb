Imports 会议管理系统

''' <summary>Meetings: registration (hydjnew), its lists and the meeting-sheet layout.</summary>
Public Class MeetingTests
    Public Sub New()
        Fresh()
    End Sub

    Private ReadOnly Property Forms As Global.会议管理系统.My.MyProject.MyForms
        Get
            Return Global.会议管理系统.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Two people in 办公室 and one in a second department, with mobile numbers.</summary>
    Private Sub Staff(Optional ByVal db As String = "sysdb")
        Sql("insert into bm_bm (bmid, bmmc, bmdm, px, qybj) values (2, '财务科', 'CWK', 2, 1);" &
            "insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values " &
            "(2, '张三', 'zs', '1', 1, 1, '13800000001', 1, 1), (3, '李四', 'ls', '1', 1, 1, '13800000002', 2, 1), " &
            "(4, '王五', 'ww', '1', 1, 2, '13800000003', 1, 1)", db)
    End Sub

    ''' <summary>Opens 会议登记 from the main window's tile and fills the meeting's fields.</summary>
    Private Function NewMeeting(ByVal main As hydjmain, ByVal hysj As Date) As hydjnew
        Click(main.PictureBox7)
        Pump()
        Dim f As hydjnew = Forms.hydjnew
        f.hymcbox.Text = "防汛工作会议"
        f.tzdwbox.Text = "县政府办"
        f.zclgbox.Text = "刘县长"
        f.ldhmbox.Text = "0551-1234567"
        f.hydzbox.Text = "三楼会议室"
        f.hynrbox.Text = "布置防汛工作。"
        f.hysjbox.Value = hysj
        Return f
    End Function

    Private Shared Function Names(ByVal ParamArray items() As String) As HashSet(Of String)
        Return New HashSet(Of String)(items)
    End Function

    ''' <summary>The first column of the rows, as a set.</summary>
    Private Shared Function Names(ByVal t As DataTable) As HashSet(Of String)
        Return New HashSet(Of String)(t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    ''' <summary>Checks the named entries in the participant picker and takes them (确定).</summary>
    Private Sub Pick(ByVal f As hydjnew, ByVal ParamArray names() As String)
        Click(f.PictureBox5)
        For i As Integer = 0 To f.ryxzdgv.Items.Count - 1
            If names.Contains(Trim(f.ryxzdgv.Items(i).ToString)) Then f.ryxzdgv.SetItemChecked(i, True)
        Next
        Click(f.PictureBox10)
    End Sub

    <Fact>
    Public Sub RegisterAMeetingGivesTheNextNumberAndRemindsTheParticipants()
        Staff()
        Sql("insert into bm_qz (qzmc, gybj, qybj, czybm, qz) values ('防汛组', 1, 1, 1, '张三,王五')")
        Dim main As hydjmain = Login()
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(2).AddHours(9))
        Assert.Equal("管理员", f.czyLabel.Text)
        Assert.Equal({"办公室", "张三", "李四", "财务科", "王五"}, f.ryxzdgv.Items.Cast(Of String).Select(Function(s) Trim(s)).ToArray())
        Click(f.PictureBox5)
        f.CheckBox1.Checked = True
        Assert.True(f.qzbox.Visible)
        f.qzbox.SelectedItem = "防汛组"
        Click(f.PictureBox10)
        Assert.Equal("张三,王五", f.cjrbox.Text)
        Click(f.PictureBox8)
        Pump()
        Assert.Equal("BH_1", f.hybhLabel.Text)
        Assert.Contains("登记保存成功，会议单号（BH_1），是否接着打印？", Messages)
        Dim m As DataRow = Rows("select * from dj_hydjb").Rows(0)
        Assert.Equal("防汛工作会议", m("hymc"))
        Assert.Equal("三楼会议室", m("hydz"))
        Assert.Equal(Today.AddDays(2).AddHours(9), m("hysj"))
        Assert.Equal(2L, Sql("select blz from bm_dw where bmid = -100"))
        Dim t As DataTable = Rows("select rwdx, rwdx_sj, rwmc, qsrq, zzrq from dj_task where hybh = 'BH_1' order by rwdx")
        Assert.Equal(Names("张三", "王五"), Names(t))
        Assert.Equal(Today.AddDays(2).AddHours(8), t.Rows(0)("qsrq"))
        Assert.Equal(Today.AddDays(2).AddHours(9), t.Rows(0)("zzrq"))
        Assert.Equal("县政府办通知：" & Format(Today.AddDays(2).AddHours(9), "yyyy-MM-dd HH:mm") & "在三楼会议室开会,内容布置防汛工作，请你参加该会议。", t.Rows(0)("rwmc"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员新建会议登记表BH_1'"))
    End Sub

    ''' <summary>Points sms.ini at the local server in SQL Server mode, as 参数设置 writes it.</summary>
    Private Sub SqlServerMode()
        Dim ini As String = Folder & "\sms.ini"
        Module1.WriteINI("基本配置", "数据库类型", "sql", ini)
        Module1.WriteINI("基本配置", "SQL地址", "localhost", ini)
        Module1.WriteINI("基本配置", "SQL用户", "hy", ini)
        Module1.WriteINI("基本配置", "SQL密码", Module1.ascg("hy"), ini)
    End Sub

    <Fact>
    Public Sub RegisterAMeetingInSqlServerModeByDepartment()
        SqlServerMode()
        Staff("hyinfo")
        Dim main As hydjmain = Login()
        Assert.Equal("sql", Module1.sjklx)
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(1).AddHours(15))
        f.bmbmbox.SelectedItem = "办公室"
        Pick(f, "办公室")
        Click(f.PictureBox8)
        Pump()
        Assert.Equal("BH_1", f.hybhLabel.Text)
        Assert.Equal(1L, Sql("select count(*) from dj_hydjb where hybh = 'BH_1' and cjr = '办公室'", "hyinfo"))
        Assert.Equal(0L, Sql("select count(*) from dj_hydjb"))
        Dim t As DataTable = Rows("select rwdx, qsrq, zfrq from dj_task order by rwdx", "hyinfo")
        Assert.Equal(Names("张三", "李四"), Names(t))
        Assert.Equal(Today.AddDays(1).AddHours(14), t.Rows(0)("qsrq"))
        Assert.Equal(New Date(9999, 12, 31), t.Rows(0)("zfrq"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员新建会议登记表BH_1'", "hyinfo"))
    End Sub

    ''' <summary>Registers a meeting through the program and closes the window; returns its number.</summary>
    Private Function Registered(ByVal main As hydjmain, ByVal hysj As Date, ByVal ParamArray names() As String) As String
        Dim f As hydjnew = NewMeeting(main, hysj)
        Pick(f, names)
        Click(f.PictureBox8)
        Pump()
        Dim hybh As String = f.hybhLabel.Text
        Click(f.PictureBox3)
        Pump()
        Return hybh
    End Function

    ''' <summary>Opens a saved meeting in 会议登记 as the list windows do.</summary>
    Private Function Open(ByVal hybh As String) As hydjnew
        Module1.curselecthybh = hybh
        Forms.hydjnew.Show()
        Pump()
        Return Forms.hydjnew
    End Function

    <Fact>
    Public Sub ChangingTimePlaceOrPeopleIssuesTheTasksAgain()
        Staff()
        Dim main As hydjmain = Login()
        Dim t0 As Date = Today.AddDays(3).AddHours(10)
        Dim hybh As String = Registered(main, t0, "张三")
        Dim f As hydjnew = Open(hybh)
        Assert.Equal("防汛工作会议", f.hymcbox.Text)
        Assert.Equal("张三", f.cjrbox.Text)
        Assert.Equal(t0, f.hysjbox.Value)
        f.hymcbox.Text = "防汛抗旱工作会议"
        Click(f.PictureBox8)
        Pump()
        Assert.Contains("保存成功！", Messages)
        Assert.Equal("防汛抗旱工作会议", Sql("select hymc from dj_hydjb"))
        Assert.Equal(1L, Sql("select count(*) from dj_task"))
        f.hysjbox.Value = t0.AddHours(4)
        Pick(f, "李四")
        Click(f.PictureBox8)
        Pump()
        Dim t As DataTable = Rows("select rwdx, qsrq, zfrq, czybm_zfr from dj_task order by rwid")
        Assert.Equal(3, t.Rows.Count)
        Assert.True(CDate(t.Rows(0)("zfrq")) < Now.AddMinutes(1))
        Assert.Equal(1, t.Rows(0)("czybm_zfr"))
        Assert.Equal(Names("张三", "李四"), Names(Rows("select rwdx from dj_task where zfrq = '9999-12-31'")))
        Assert.Equal(t0.AddHours(3), t.Rows(1)("qsrq"))
        Assert.Equal(New Date(9999, 12, 31), t.Rows(2)("zfrq"))
        Assert.Equal(2L, Sql("select count(*) from dj_log where nr = '管理员修改会议登记表" & hybh & "'"))
    End Sub

    <Fact>
    Public Sub VoidCancelsPendingSmsAndTasksAndRestoreIssuesThemAgain()
        Staff()
        Dim main As hydjmain = Login()
        Dim hybh As String = Registered(main, Today.AddDays(2).AddHours(9), "张三", "李四")
        ' A reminder the sending service has queued for the meeting, and one it has sent.
        Sql("insert into dj_dxtz (rwid, hybh, czybm, czrq, jsr, jsrsj, dxnr, fszt) values " &
            "(1, '" & hybh & "', 1, now(), '张三', '13800000001', '提醒', 0), (2, '" & hybh & "', 1, now(), '李四', '13800000002', '提醒', 1)")
        Dim f As hydjnew = Open(hybh)
        Assert.True(f.PictureBox7.Visible)
        Click(f.PictureBox7)
        Pump()
        Assert.Contains("是否作废编号（" & hybh & "）会议登记？", Messages)
        Assert.Contains("会议登记编号" & hybh & "作废成功。", Messages)
        Assert.True(f.PictureBox17.Visible)
        Assert.False(f.PictureBox7.Visible)
        Assert.Equal("1", Sql("select czybm_zf from dj_hydjb"))
        Assert.True(CDate(Sql("select zfrq from dj_hydjb")) < Now.AddMinutes(1))
        Assert.Equal({-3, 1}, Rows("select fszt from dj_dxtz order by id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Assert.Equal(0L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'"))
        Click(f.PictureBox8)
        Assert.Contains("已作废不能保存，请恢复状态后再保存！", Messages)
        Click(f.PictureBox17)
        Pump()
        Assert.Contains("会议登记编号" & hybh & "已恢复正常，请及时保存！", Messages)
        Assert.True(f.PictureBox7.Visible)
        Assert.Equal(New Date(9999, 12, 31), Sql("select zfrq from dj_hydjb"))
        Assert.Equal(DBNull.Value, Sql("select czybm_zf from dj_hydjb"))
        Click(f.PictureBox8)
        Pump()
        Assert.Equal(2L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员作废会议登记表" & hybh & "'"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员恢复会议登记表状态为正常" & hybh & "'"))
    End Sub

    ''' <summary>
    ''' Runs the action on the window of type T once it shows: a modal window's message loop runs
    ''' the timers, so the test acts inside it.
    ''' </summary>
    Private Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim w As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If w Is Nothing Then Return
                                   timer.Stop()
                                   Pump()
                                   action(w)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>The first page a print preview window shows.</summary>
    Private Shared Function PreviewPage(ByVal d As PrintPreviewDialog) As Bitmap
        Dim c As PrintPreviewControl = d.PrintPreviewControl
        Dim pages = CType(c.GetType().GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), Drawing.Printing.PreviewPageInfo())
        Return CType(pages(0).Image, Bitmap)
    End Function

    ''' <summary>Whether anything dark is drawn in the box at (x, y) mm, 20 mm wide and 4 mm high.</summary>
    Private Shared Function Ink(ByVal page As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        For px As Integer = CInt(x * 3.93701) To CInt((x + 20) * 3.93701)
            For py As Integer = CInt(y * 3.93701) To CInt((y + 4) * 3.93701)
                If page.GetPixel(px, py).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub PrintAndPreviewTheMeetingSheetInItsLayout()
        Staff()
        Dim main As hydjmain = Login()
        Dim hybh As String = Registered(main, Today.AddDays(2).AddHours(9), "张三")
        ' The shared layout of template 1 puts the meeting number (c4) low on the page.
        Sql("update bm_dygs set c4x = 35, c4y = 260 where dygsbm = 1")
        Dim f As hydjnew = Open(hybh)
        Dim pages As Integer = 0
        AddHandler f.PrintDoc.PrintPage, Sub() pages += 1
        Click(f.PictureBox6)
        Pump()
        Assert.Contains("是否打印单号（" & hybh & "）会议登记？", Messages)
        Assert.Equal(1, pages)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员打印会议登记表" & hybh & "'"))
        Dim page As Bitmap = Nothing
        WhenShown(Of PrintPreviewDialog)(Sub(d)
                                             page = New Bitmap(PreviewPage(d))
                                             d.Close()
                                         End Sub)
        Click(f.PictureBox14)
        Assert.NotNull(page)

        Assert.True(Ink(page, 35, 260))
        Assert.False(Ink(page, 155, 30))
        Assert.True(Ink(page, 35, 50))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("出错"))
    End Sub

    <Fact>
    Public Sub SendTheMeetingSmsNowAndTheCancellationOnceVoided()
        Staff()
        Dim main As hydjmain = Login()
        Dim hybh As String = Registered(main, Today.AddDays(2).AddHours(9), "张三", "李四")
        Dim f As hydjnew = Open(hybh)
        Click(f.PictureBox18)
        Assert.Contains("请确认立即发送短信给会议参加人？", Messages)
        Assert.Contains("已发送短信给参加人。", Messages)
        Dim notice As String = "县政府办通知：" & Format(Today.AddDays(2).AddHours(9), "yyyy-MM-dd HH:mm") & "在三楼会议室开会,内容布置防汛工作，请你参加该会议。"
        Dim t As DataTable = Rows("select jsr, jsrsj, dxnr, fszt, czybm from dj_dxtz order by id")
        Assert.Equal(Names("张三", "李四"), Names(t))
        Assert.Equal(Names("13800000001", "13800000002"), New HashSet(Of String)(t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("jsrsj")))))
        Assert.All(t.Rows.Cast(Of DataRow), Sub(r)
                                                Assert.Equal(notice, r("dxnr"))
                                                Assert.Equal(0, r("fszt"))
                                            End Sub)
        Click(f.PictureBox7)
        Pump()
        Answer = DialogResult.No
        Click(f.PictureBox18)
        Assert.Contains(Messages, Function(m) m.StartsWith("该会议已作废，请确认短信提示类型："))
        Dim cancel As String = "原县政府办定于" & Format(Today.AddDays(2).AddHours(9), "yyyy-MM-dd HH:mm") & "在三楼会议室召开的会议已因故取消，请知照。"
        Assert.Equal(Names("张三", "李四"), Names(Rows("select jsr from dj_dxtz where dxnr = '" & cancel & "'")))
        Answer = DialogResult.Cancel
        Click(f.PictureBox18)
        Assert.Equal(4L, Sql("select count(*) from dj_dxtz"))
    End Sub

    <Fact>
    Public Sub SaveAContactUnitAndLookItUpInTheDialog()
        Dim main As hydjmain = Login()
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(1))
        Click(f.PictureBox23)
        Assert.Contains("联系单位增加成功！", Messages)
        f.ldhmbox.Text = "0551-7654321"
        Click(f.PictureBox23)
        Assert.Contains("联系单位修改成功！", Messages)
        f.tzdwbox.Text = "县教育局"
        f.zclgbox.Text = "赵局长"
        f.hydzbox.Text = "教育局二楼"
        Click(f.PictureBox23)
        Assert.Equal(2L, Sql("select count(*) from bm_lxdw"))
        Assert.Equal("0551-7654321", Sql("select lxrsj from bm_lxdw where dwmc = '县政府办'"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员修改联系单位县政府办'"))
        f.tzdwbox.Text = "县"
        f.zclgbox.Text = ""
        f.hydzbox.Text = ""
        WhenShown(Of Dialog1)(Sub(d)
                                  Assert.DoesNotContain(Messages, Function(m) m.Contains("Width"))
                                  Assert.Equal("县", d.TextBox1.Text)
                                  Assert.Equal(2, d.DataGridView1.Rows.Count)
                                  d.TextBox1.Text = "政府"
                                  Click(d.PictureBox2)
                                  Assert.Equal(1, d.DataGridView1.Rows.Count)
                                  d.DataGridView1.CurrentCell = d.DataGridView1.Rows(0).Cells(1)
                                  MouseDoubleClick(d.DataGridView1)
                              End Sub)
        Click(f.PictureBox2)
        Assert.Equal("县政府办", f.tzdwbox.Text)
        Assert.Equal("刘县长", f.zclgbox.Text)
        Assert.Equal("0551-7654321", f.ldhmbox.Text)
        Assert.Equal("三楼会议室", f.hydzbox.Text)
        f.tzdwbox.Text = "教育"
        WhenShown(Of Dialog1)(Sub(d)
                                  d.DataGridView1.Rows(0).Selected = True
                                  Click(d.PictureBox1)
                                  Assert.Equal(0, d.DataGridView1.Rows.Count)
                                  Click(d.PictureBox8)
                              End Sub)
        Click(f.PictureBox2)

        Assert.Contains("成功作废了  1 条联系单位信息！", Messages)
        Assert.Equal(0L, Sql("select count(*) from bm_lxdw where dwmc = '县教育局'"))
    End Sub

    ''' <summary>A further registration of the given time, copied from BH_1 under a new number.</summary>
    Private Sub Copy(ByVal hybh As String, ByVal hysj As Date, Optional ByVal db As String = "sysdb")
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, tzdw, tzfs, hynr, jhr, ldhm, hysj, hydz, zcld, ldps, pssj, cjr, zfrq, xgrq) " &
            "select '" & hybh & "', czybm, czrq, hymc, tzdw, tzfs, hynr, jhr, ldhm, '" & Format(hysj, "yyyy-MM-dd HH:mm") & "', hydz, zcld, ldps, pssj, '', zfrq, xgrq from dj_hydjb where hybh = 'BH_1'", db)
    End Sub

    <Fact>
    Public Sub TodaysMeetingsListRefreshFoldScrollAndOpen()
        Staff()
        Dim main As hydjmain = Login()
        Registered(main, Today.AddHours(14), "张三")
        Copy("BH_2", Today.AddDays(1).AddHours(9))
        Copy("BH_3", Today.AddHours(16))
        Sql("update dj_hydjb set zfrq = now() where hybh = 'BH_3'")
        Dim shown As Integer = Messages.Count
        Click(main.PictureBox11)
        Pump()
        Assert.Equal(shown, Messages.Count)
        Dim l As hydjlist2 = Forms.hydjlist2
        Assert.True(l.Visible)
        Assert.Equal(main.Top + main.Height, l.Top)
        Assert.Equal("2", l.Label1.Text)
        Assert.Equal({"BH_1", "BH_3"}, l.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(s) s).ToArray())
        Dim colour = Function(hybh As String) l.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = hybh).DefaultCellStyle.BackColor
        Assert.Equal(Color.LightSeaGreen, colour("BH_1"))
        Assert.Equal(Color.IndianRed, colour("BH_3"))
        Assert.False(l.PictureBox4.Visible)
        For i As Integer = 4 To 9
            Copy("BH_" & i, Today.AddHours(8).AddMinutes(i))
        Next
        Click(l.PictureBox2)
        Assert.Equal("8", l.Label1.Text)
        Assert.True(l.PictureBox4.Visible AndAlso l.PictureBox4.Enabled)
        Click(l.PictureBox4)
        Assert.Equal(1, l.DataGridView1.FirstDisplayedScrollingRowIndex)
        Click(l.PictureBox4)
        Assert.Equal(1, l.DataGridView1.FirstDisplayedScrollingRowIndex)
        Click(l.PictureBox5)
        Assert.Equal(0, l.DataGridView1.FirstDisplayedScrollingRowIndex)
        Click(l.PictureBox6)
        Assert.False(l.Panel1.Visible)
        Assert.Equal(l.Panel2.Height, l.Height)
        Click(l.PictureBox6)
        Assert.Equal(l.Panel1.Height + l.Panel2.Height, l.Height)
        l.DataGridView1.CurrentCell = l.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "BH_1").Cells(0)
        MouseDoubleClick(l.DataGridView1)
        Pump()
        Assert.True(Forms.hydjnew.Visible)
        Assert.Equal("BH_1", Forms.hydjnew.hybhLabel.Text)
        Assert.Equal("张三", Forms.hydjnew.cjrbox.Text)
        l.短信提醒ToolStripMenuItem.PerformClick()
        Pump()
        Assert.True(Forms.hydjsms.Visible)
    End Sub

    ''' <summary>A cell the Excel stand-in shows in its window, by row and column from 1; Nothing past the end.</summary>
    Private Shared Function ExcelCell(ByVal row As Integer, ByVal column As Integer) As Object
        Dim w As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Text = "Excel")
        Dim g As DataGridView = CType(w.Controls(0), DataGridView)
        If row > g.RowCount OrElse column > g.ColumnCount Then Return Nothing
        Return g(column - 1, row - 1).Value
    End Function

    ''' <summary>Sets the grid's current row to the meeting's and selects it alone.</summary>
    Private Shared Sub SelectMeeting(ByVal g As DataGridView, ByVal hybh As String, ByVal column As Integer)
        For Each r As DataGridViewRow In g.Rows
            r.Selected = CStr(r.Cells(column).Value) = hybh
            If r.Selected Then g.CurrentCell = r.Cells(column)
        Next
    End Sub

    <Fact>
    Public Sub SearchOpenVoidAndExportRegistrations()
        Staff()
        Dim main As hydjmain = Login()
        Registered(main, Today.AddHours(15), "张三")
        Copy("BH_2", Today.AddDays(1).AddHours(9))
        Sql("update dj_hydjb set hymc = '预算工作会议', czrq = now() - interval '10 days' where hybh = 'BH_2'")
        Sql("insert into dj_dxtz (rwid, hybh, czybm, czrq, jsr, jsrsj, dxnr, fszt) values (1, 'BH_1', 1, now(), '张三', '13800000001', '提醒', 0)")
        Click(main.PictureBox8)
        Pump()
        Dim l As hydjlistmainxg = Forms.hydjlistmainxg
        Dim shown = Function() l.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
        Assert.Equal({"BH_1"}, shown())
        l.DateTimePicker1.Value = Today.AddDays(-30)
        Click(l.PictureBox2)
        Assert.Equal({"BH_2", "BH_1"}, shown())
        l.TextBox1.Text = "预算"
        Click(l.PictureBox2)
        Assert.Equal({"BH_2"}, shown())
        l.ComboBox2.SelectedItem = "参加人"
        l.TextBox1.Text = "张三"
        Click(l.PictureBox2)
        Assert.Equal({"BH_1"}, shown())
        l.ComboBox2.SelectedIndex = 0
        l.TextBox1.Text = ""
        l.RadioButton2.Checked = True
        l.DateTimePicker1.Value = Today
        Click(l.PictureBox2)
        Assert.Equal({"BH_1"}, shown())
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Width"))
        SelectMeeting(l.DataGridView1, "BH_1", 1)
        MouseDoubleClick(l.DataGridView1)
        Pump()
        Assert.Equal("BH_1", Forms.hydjnew.hybhLabel.Text)
        Click(Forms.hydjnew.PictureBox3)
        SelectMeeting(l.DataGridView1, "BH_1", 1)
        Click(l.PictureBox6)
        Assert.Contains("成功作废了  1 个会议登记！", Messages)
        Assert.Equal("1", Sql("select czybm_zf from dj_hydjb where hybh = 'BH_1'"))
        Assert.Equal(-3, Sql("select fszt from dj_dxtz"))
        Assert.Equal(0L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'"))
        Assert.Equal(Color.Red, l.DataGridView1.Rows(0).DefaultCellStyle.BackColor)
        Click(l.PictureBox9)
        Assert.Equal("会议登记清册", ExcelCell(1, 1))
        Assert.Equal("会议编号", ExcelCell(2, 2))
        Assert.Equal("BH_1", ExcelCell(3, 2))
        Assert.Equal("防汛工作会议", ExcelCell(3, 6))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员导出会议登记情况表'"))
    End Sub

    <Fact>
    Public Sub RegisterListSearchAndExport()
        Staff()
        Dim main As hydjmain = Login()
        Registered(main, Today.AddHours(15), "张三")
        Copy("BH_2", Today.AddHours(16))
        Copy("BH_3", Today.AddHours(17))
        Sql("update dj_hydjb set tzdw = '县财政局' where hybh = 'BH_2'; update dj_hydjb set zfrq = now() where hybh = 'BH_3'")
        main.会议登记清册ToolStripMenuItem.PerformClick()
        Pump()
        Dim l As hydjlistmain = Forms.hydjlistmain
        Dim shown = Function() l.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
        Assert.Equal({"BH_2", "BH_1"}, shown())
        l.ComboBox2.SelectedItem = "通知单位"
        l.TextBox1.Text = "财政"
        Click(l.PictureBox2)
        Assert.Equal({"BH_2"}, shown())
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Width"))
        Click(l.PictureBox6)
        Assert.Equal("会议登记清册", ExcelCell(1, 1))
        Assert.Equal("通知单位", ExcelCell(2, 5))
        Assert.Equal("县财政局", ExcelCell(3, 5))
        Assert.Null(ExcelCell(4, 1))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员导出会议登记情况表'"))
        l.TextBox1.Text = "教育"
        Click(l.PictureBox2)
        Click(l.PictureBox6)
        Assert.Contains("无查询结果，请确认。", Messages)
    End Sub

    ''' <summary>Drags a control by the given distance with the left button, as the mouse does.</summary>
    Private Shared Sub Drag(ByVal c As Control, ByVal dx As Integer, ByVal dy As Integer)
        Dim raise = Sub(name As String, x As Integer, y As Integer) c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        raise("OnMouseDown", 2, 2)
        raise("OnMouseMove", 2 + dx, 2 + dy)
        raise("OnMouseUp", 2 + dx, 2 + dy)
    End Sub

    <Fact>
    Public Sub LayoutWindowTemplatesOffsetsSavePreviewAndTestPrint()
        Dim main As hydjmain = Login()
        main.会议单格式设置ToolStripMenuItem.PerformClick()
        Pump()
        Dim p As hydjprntest1 = Forms.hydjprntest1
        Assert.True(p.Visible)
        Assert.Equal(New Point(CInt(155 * 3.93701), CInt(30 * 3.93701)), p.Label4.Location)
        Assert.False(p.Label14.Visible)
        p.RadioButton3.Checked = True
        Pump()
        Assert.True(p.Label14.Visible)
        Assert.True(p.Label15.Visible)
        Assert.Equal(CInt(174 * 3.93701), p.Label13.Top)
        p.RadioButton2.Checked = True
        Pump()
        Assert.True(p.Label14.Visible)
        Assert.False(p.Label15.Visible)
        Assert.Equal(CInt(155 * 3.93701), p.Label10.Left)
        Drag(p.Label4, 40, 120)
        Assert.Equal(New Point(CInt(155 * 3.93701) + 40, CInt(30 * 3.93701) + 120), p.Label4.Location)
        Click(p.Button1)
        Assert.Contains("打印格式保存成功。", Messages)
        Assert.Equal(2, Global.会议管理系统.My.MySettings.Default("hyddygs"))
        Dim row As DataRow = Rows("select * from bm_dygs where czybm = 1").Rows(0)
        Assert.Equal(2, row("dygsbm"))
        Assert.Equal(CInt((CInt(155 * 3.93701) + 40) / 3.93701), row("c4x"))
        Assert.Equal(CInt((CInt(30 * 3.93701) + 120) / 3.93701), row("c4y"))
        Assert.Equal(30, Sql("select c4y from bm_dygs where dygsbm = 2 and czybm = 0"))
        p.NumericUpDown1.UpButton()
        p.NumericUpDown2.DownButton()
        Pump()
        Assert.Equal(New Point(CInt(CInt(row("c4x")) * 3.93701) + 1, CInt(CInt(row("c4y")) * 3.93701) - 1), p.Label4.Location)
        p.NumericUpDown1.Value = 0
        p.NumericUpDown2.Value = 0
        Pump()
        Dim page As Bitmap = Nothing
        WhenShown(Of PrintPreviewDialog)(Sub(d)
                                             page = New Bitmap(PreviewPage(d))
                                             d.Close()
                                         End Sub)
        Click(p.Button2)
        Assert.NotNull(page)
        Assert.True(Ink(page, CInt(row("c4x")), CInt(row("c4y"))))
        Assert.False(Ink(page, 155, 30))
        Dim pages As Integer = 0
        AddHandler p.PrintDoc.PrintPage, Sub() pages += 1
        Click(p.Button4)
        Pump()
        Assert.Equal(1, pages)
    End Sub

    <Fact>
    Public Sub MeetingNumbersComeFromTheUnitCounterOrTheDepartmentsOwnRow()
        Sql("update bm_dw set blz = 5 where bmid = -100")
        Login()
        Assert.Equal(1, Module1.hydqzbj)
        Assert.Equal("BH_5", Module1.getcurhybh(1))
        Assert.Equal("BH_6", Module1.getcurhybh(2))
        Assert.Equal(7L, Sql("select blz from bm_dw where bmid = -100"))
        Fresh()
        Staff()
        Sql("update bm_dw set hydqzbj = 0 where bmid = -100; insert into bm_dw (bmid, hydqz, blz) values (1, 'BGS_', 7)")
        Dim main As hydjmain = Login("zs", "1")
        Assert.Equal(0, Module1.hydqzbj)
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(1).AddHours(9))
        Click(f.PictureBox8)
        Pump()
        Assert.Equal("BGS_7", f.hybhLabel.Text)
        Assert.Equal(8L, Sql("select blz from bm_dw where bmid = 1"))
        Assert.Equal(1L, Sql("select blz from bm_dw where bmid = -100"))
        ' A department without a row of its own gets the stand-by number and moves no counter.
        Assert.Equal("LS_1", Module1.getcurhybh(2))
    End Sub

    <Fact>
    Public Sub MeetingLifecycleTakesTheServerBranchInSqlServerMode()
        SqlServerMode()
        Staff("hyinfo")
        Dim main As hydjmain = Login()
        Dim hybh As String = Registered(main, Today.AddHours(23).AddMinutes(59), "张三")
        Dim f As hydjnew = Open(hybh)
        Assert.Equal("张三", f.cjrbox.Text)
        f.hydzbox.Text = "五楼会议室"
        Click(f.PictureBox8)
        Pump()
        Assert.Equal(2L, Sql("select count(*) from dj_task", "hyinfo"))
        Assert.Equal(1L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'", "hyinfo"))
        Click(f.PictureBox18)
        Assert.Equal(1L, Sql("select count(*) from dj_dxtz where jsr = '张三' and dxnr like '%五楼会议室%'", "hyinfo"))
        Click(f.PictureBox7)
        Assert.Equal(0L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'", "hyinfo"))
        Assert.Equal("1", Sql("select czybm_zf from dj_hydjb", "hyinfo"))
        Click(f.PictureBox17)
        ' The server branch clears the voiding operator with '', the Access branch with null.
        Assert.Equal("", Sql("select czybm_zf from dj_hydjb", "hyinfo"))
        Click(Forms.hydjnew.PictureBox3)
        Click(main.PictureBox11)
        Pump()
        Assert.Equal("1", Forms.hydjlist2.Label1.Text)
        Click(main.PictureBox8)
        Pump()
        Assert.Equal(1, Forms.hydjlistmainxg.DataGridView1.Rows.Count)
        Assert.Equal(0L, Sql("select count(*) from dj_hydjb"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("出错") OrElse m.Contains("Width"))
    End Sub
End Class
