Imports 会议管理系统

''' <summary>Meetings: registering, changing, voiding, printing and sending a meeting (hydjnew).</summary>
Public Class MeetingTests
    ''' <summary>
    ''' Each test runs on a new instance of the class, so Fresh() resets the data before every test.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub RegisterAMeetingGivesTheNextNumberAndRemindsTheParticipants()
        Staff()
        ' An enabled group (防汛组) whose member list is a comma-separated string of names.
        Sql("insert into bm_qz (qzmc, gybj, qybj, czybm, qz) values ('防汛组', 1, 1, 1, '张三,王五')")
        Dim main As hydjmain = Login()
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(2).AddHours(9))
        Assert.Equal("管理员", f.czyLabel.Text)
        ' The picker lists each department followed by its staff in px order: 办公室, then 张三 and 李四,
        ' then 财务科 and 王五. Items are trimmed before comparing because entries may carry padding.
        Assert.Equal({"办公室", "张三", "李四", "财务科", "王五"}, f.ryxzdgv.Items.Cast(Of String).Select(Function(s) Trim(s)).ToArray())
        Click(f.PictureBox5)
        ' Ticking CheckBox1 shows the group box. Taking a group copies its member string unchanged
        ' into cjrbox.
        f.CheckBox1.Checked = True
        Assert.True(f.qzbox.Visible)
        f.qzbox.SelectedItem = "防汛组"
        Click(f.PictureBox10)
        Assert.Equal("张三,王五", f.cjrbox.Text)
        Click(f.PictureBox8)
        Pump()
        ' The first number from the unit counter is BH_1, and the counter moves from 1 to 2.
        Assert.Equal("BH_1", f.hybhLabel.Text)
        Assert.Contains("登记保存成功，会议单号（BH_1），是否接着打印？", Messages)
        Dim m As DataRow = Rows("select * from dj_hydjb").Rows(0)
        Assert.Equal("防汛工作会议", m("hymc"))
        Assert.Equal("三楼会议室", m("hydz"))
        Assert.Equal(Today.AddDays(2).AddHours(9), m("hysj"))
        Assert.Equal(2L, Sql("select blz from bm_dw where bmid = -100"))
        ' One task is written per participant. It starts an hour before the meeting (09:00 →
        ' 08:00) and ends at the meeting time.
        Dim t As DataTable = Rows("select rwdx, rwdx_sj, rwmc, qsrq, zzrq from dj_task where hybh = 'BH_1' order by rwdx")
        Assert.Equal(Names("张三", "王五"), Names(t))
        Assert.Equal(Today.AddDays(2).AddHours(8), t.Rows(0)("qsrq"))
        Assert.Equal(Today.AddDays(2).AddHours(9), t.Rows(0)("zzrq"))
        ' The task text is built from the notifying unit, the time to the minute, the place and
        ' the content. The content's closing 。 does not appear; the notice goes on with ，.
        Assert.Equal("县政府办通知：" & Format(Today.AddDays(2).AddHours(9), "yyyy-MM-dd HH:mm") & "在三楼会议室开会,内容布置防汛工作，请你参加该会议。", t.Rows(0)("rwmc"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员新建会议登记表BH_1'"))
    End Sub

    <Fact>
    Public Sub RegisterAMeetingInSqlServerModeByDepartment()
        SqlServerMode()
        ' In server mode the staff and every meeting row live in the hyinfo database.
        Staff("hyinfo")
        Dim main As hydjmain = Login()
        Assert.Equal("sql", Module1.sjklx)
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(1).AddHours(15))
        f.bmbmbox.SelectedItem = "办公室"
        ' Picking the department entry stores the department name as cjr. Tasks are then issued to
        ' each member of that department: 张三 and 李四, but not 王五.
        Pick(f, "办公室")
        Click(f.PictureBox8)
        Pump()
        Assert.Equal("BH_1", f.hybhLabel.Text)
        Assert.Equal(1L, Sql("select count(*) from dj_hydjb where hybh = 'BH_1' and cjr = '办公室'", "hyinfo"))
        ' The default database stays empty, so the server branch wrote only to hyinfo.
        Assert.Equal(0L, Sql("select count(*) from dj_hydjb"))
        Dim t As DataTable = Rows("select rwdx, qsrq, zfrq from dj_task order by rwdx", "hyinfo")
        Assert.Equal(Names("张三", "李四"), Names(t))
        ' For a 15:00 meeting the task starts at 14:00, one hour ahead, as in the Access branch.
        Assert.Equal(Today.AddDays(1).AddHours(14), t.Rows(0)("qsrq"))
        Assert.Equal(New Date(9999, 12, 31), t.Rows(0)("zfrq"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员新建会议登记表BH_1'", "hyinfo"))
    End Sub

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
        ' A change of name alone saves without issuing tasks again; there is still one task.
        f.hymcbox.Text = "防汛抗旱工作会议"
        Click(f.PictureBox8)
        Pump()
        Assert.Contains("保存成功！", Messages)
        Assert.Equal("防汛抗旱工作会议", Sql("select hymc from dj_hydjb"))
        Assert.Equal(1L, Sql("select count(*) from dj_task"))
        ' Moving the time by four hours and adding 李四 closes the old task and issues one per
        ' participant. That gives three rows, with two active.
        f.hysjbox.Value = t0.AddHours(4)
        Pick(f, "李四")
        Click(f.PictureBox8)
        Pump()
        Dim t As DataTable = Rows("select rwdx, qsrq, zfrq, czybm_zfr from dj_task order by rwid")
        Assert.Equal(3, t.Rows.Count)
        ' The closed task carries the time of closing and the operator who closed it.
        Assert.True(CDate(t.Rows(0)("zfrq")) < Now.AddMinutes(1))
        Assert.Equal(1, t.Rows(0)("czybm_zfr"))
        Assert.Equal(Names("张三", "李四"), Names(Rows("select rwdx from dj_task where zfrq = '9999-12-31'")))
        ' The new task for the moved meeting starts at t0 + 3 h, one hour before t0 + 4 h.
        Assert.Equal(t0.AddHours(3), t.Rows(1)("qsrq"))
        Assert.Equal(New Date(9999, 12, 31), t.Rows(2)("zfrq"))
        ' Both saves are logged as changes.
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
        ' PictureBox7 (void) shows for a normal meeting; once the meeting is voided it hides and
        ' PictureBox17 (restore) shows.
        Assert.True(f.PictureBox7.Visible)
        Click(f.PictureBox7)
        Pump()
        Assert.Contains("是否作废编号（" & hybh & "）会议登记？", Messages)
        Assert.Contains("会议登记编号" & hybh & "作废成功。", Messages)
        Assert.True(f.PictureBox17.Visible)
        Assert.False(f.PictureBox7.Visible)
        Assert.Equal("1", Sql("select czybm_zf from dj_hydjb"))
        Assert.True(CDate(Sql("select zfrq from dj_hydjb")) < Now.AddMinutes(1))
        ' Only the queued reminder is cancelled (0 → -3); the one already sent keeps fszt 1.
        Assert.Equal({-3, 1}, Rows("select fszt from dj_dxtz order by id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Assert.Equal(0L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'"))
        ' A voided meeting cannot be saved until it is restored.
        Click(f.PictureBox8)
        Assert.Contains("已作废不能保存，请恢复状态后再保存！", Messages)
        Click(f.PictureBox17)
        Pump()
        Assert.Contains("会议登记编号" & hybh & "已恢复正常，请及时保存！", Messages)
        Assert.True(f.PictureBox7.Visible)
        ' Restoring sets zfrq back to 9999-12-31 and clears czybm_zf. Tasks stay closed until the
        ' next save, which issues one per participant again.
        Assert.Equal(New Date(9999, 12, 31), Sql("select zfrq from dj_hydjb"))
        Assert.Equal(DBNull.Value, Sql("select czybm_zf from dj_hydjb"))
        Click(f.PictureBox8)
        Pump()
        Assert.Equal(2L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员作废会议登记表" & hybh & "'"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员恢复会议登记表状态为正常" & hybh & "'"))
    End Sub

    <Fact>
    Public Sub PrintAndPreviewTheMeetingSheetInItsLayout()
        Staff()
        Dim main As hydjmain = Login()
        Dim hybh As String = Registered(main, Today.AddDays(2).AddHours(9), "张三")
        ' The shared layout of template 1 puts the meeting number (c4) low on the page.
        Sql("update bm_dygs set c4x = 35, c4y = 260 where dygsbm = 1")
        ' The window reads template 1's moved c4 when it prints and previews.
        Dim f As hydjnew = Open(hybh)
        Dim pages As Integer = 0
        AddHandler f.PrintDoc.PrintPage, Sub() pages += 1
        ' Printing asks for confirmation first and then prints exactly one page.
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
        ' The preview handler was armed before the click because the preview window is modal.
        Click(f.PictureBox14)
        Assert.NotNull(page)

        ' The meeting number is drawn at the moved (35, 260) mm and not at the default (155, 30).
        ' The page also has ink at (35, 50).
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
        ' Sending asks for confirmation and writes one dj_dxtz row per participant, with the
        ' participant's mobile number and the notice text. Each row has fszt 0.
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
        ' For a voided meeting the send asks which kind of message to send. Answering No writes
        ' the cancellation notice to each participant.
        Answer = DialogResult.No
        Click(f.PictureBox18)
        Assert.Contains(Messages, Function(m) m.StartsWith("该会议已作废，请确认短信提示类型："))
        Dim cancel As String = "原县政府办定于" & Format(Today.AddDays(2).AddHours(9), "yyyy-MM-dd HH:mm") & "在三楼会议室召开的会议已因故取消，请知照。"
        Assert.Equal(Names("张三", "李四"), Names(Rows("select jsr from dj_dxtz where dxnr = '" & cancel & "'")))
        ' Answering Cancel writes nothing, so the count stays at 2 notices plus 2 cancellations.
        Answer = DialogResult.Cancel
        Click(f.PictureBox18)
        Assert.Equal(4L, Sql("select count(*) from dj_dxtz"))
    End Sub

    <Fact>
    Public Sub SaveAContactUnitAndLookItUpInTheDialog()
        Dim main As hydjmain = Login()
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(1))
        ' PictureBox23 saves the notifying unit. The second click, with only the phone changed,
        ' updates the same 县政府办 row instead of adding one.
        Click(f.PictureBox23)
        Assert.Contains("联系单位增加成功！", Messages)
        f.ldhmbox.Text = "0551-7654321"
        Click(f.PictureBox23)
        Assert.Contains("联系单位修改成功！", Messages)
        ' A new unit name adds a second row.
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
        ' The dialog is modal, so its steps are armed before PictureBox2 opens it. It starts with
        ' the unit box text "县" as the filter, which matches both units.
        WhenShown(Of Dialog1)(Sub(d)
                                  Assert.DoesNotContain(Messages, Function(m) m.Contains("Width"))
                                  Assert.Equal("县", d.TextBox1.Text)
                                  Assert.Equal(2, d.DataGridView1.Rows.Count)
                                  d.TextBox1.Text = "政府"
                                  Click(d.PictureBox2)
                                  Assert.Equal(1, d.DataGridView1.Rows.Count)
                                  d.DataGridView1.CurrentCell = d.DataGridView1.Rows(0).Cells(1)
                                  ' Double-clicking the remaining row copies its name, leader,
                                  ' phone and place back into the registration.
                                  MouseDoubleClick(d.DataGridView1)
                              End Sub)
        Click(f.PictureBox2)
        Assert.Equal("县政府办", f.tzdwbox.Text)
        Assert.Equal("刘县长", f.zclgbox.Text)
        Assert.Equal("0551-7654321", f.ldhmbox.Text)
        Assert.Equal("三楼会议室", f.hydzbox.Text)
        f.tzdwbox.Text = "教育"
        WhenShown(Of Dialog1)(Sub(d)
                                  ' The dialog opens filtered on "教育". Voiding the selected unit
                                  ' removes it from the grid, and no 县教育局 row remains.
                                  d.DataGridView1.Rows(0).Selected = True
                                  Click(d.PictureBox1)
                                  Assert.Equal(0, d.DataGridView1.Rows.Count)
                                  Click(d.PictureBox8)
                              End Sub)
        Click(f.PictureBox2)

        Assert.Contains("成功作废了  1 条联系单位信息！", Messages)
        Assert.Equal(0L, Sql("select count(*) from bm_lxdw where dwmc = '县教育局'"))
    End Sub

    <Fact>
    Public Sub MeetingNumbersComeFromTheUnitCounterOrTheDepartmentsOwnRow()
        ' With hydqzbj 1, numbers come from the unit counter at bmid -100. Each getcurhybh call
        ' hands out the current value and advances it: 5, then 6, leaving 7.
        Sql("update bm_dw set blz = 5 where bmid = -100")
        Login()
        Assert.Equal(1, Module1.hydqzbj)
        Assert.Equal("BH_5", Module1.getcurhybh(1))
        Assert.Equal("BH_6", Module1.getcurhybh(2))
        Assert.Equal(7L, Sql("select blz from bm_dw where bmid = -100"))
        Fresh()
        Staff()
        ' Turning hydqzbj off makes numbers come from the department's own bm_dw row. For bmid 1
        ' that row gives prefix BGS_ and 7.
        Sql("update bm_dw set hydqzbj = 0 where bmid = -100; insert into bm_dw (bmid, hydqz, blz) values (1, 'BGS_', 7)")
        Dim main As hydjmain = Login("zs", "1")
        Assert.Equal(0, Module1.hydqzbj)
        Dim f As hydjnew = NewMeeting(main, Today.AddDays(1).AddHours(9))
        Click(f.PictureBox8)
        Pump()
        ' 办公室's counter moves from 7 to 8, and the unit counter stays at 1.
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
        ' 23:59 today keeps the meeting inside today's list while leaving its start in the future.
        Dim hybh As String = Registered(main, Today.AddHours(23).AddMinutes(59), "张三")
        Dim f As hydjnew = Open(hybh)
        Assert.Equal("张三", f.cjrbox.Text)
        f.hydzbox.Text = "五楼会议室"
        f.ldpsbox.Text = "同意"
        ' Changing the place reissues the task: two rows, one of them active. The SMS sent
        ' afterwards carries the new place.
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
        ' After the restore the meeting counts again in today's list, and the register lists it.
        Assert.Equal("1", Forms.hydjlist2.Label1.Text)
        Click(main.PictureBox8)
        Pump()
        Assert.Equal(1, Forms.hydjlistmainxg.DataGridView1.Rows.Count)
        ' The approved meeting is found by a field too.
        Forms.hydjlistmainxg.ComboBox2.SelectedItem = "参加人"
        Forms.hydjlistmainxg.TextBox1.Text = "张三"
        Click(Forms.hydjlistmainxg.PictureBox2)
        Assert.Equal(1, Forms.hydjlistmainxg.DataGridView1.Rows.Count)
        ' The default database stays empty throughout the server-mode lifecycle.
        Assert.Equal(0L, Sql("select count(*) from dj_hydjb"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("出错") OrElse m.Contains("Width"))
    End Sub

    <Fact>
    Public Sub RegistrationRefusesWhatItCannotUse()
        Dim main As hydjmain = Login()
        Click(main.PictureBox7)
        Pump()
        Dim f As hydjnew = Forms.hydjnew
        ' On an empty form each action refuses with its own message, in this order: print,
        ' preview, send, save unit, save meeting. The last five messages hold them.
        Click(f.PictureBox6)
        Click(f.PictureBox14)
        Click(f.PictureBox18)
        Click(f.PictureBox23)
        Click(f.PictureBox8)
        Assert.Equal({"无需要打印的会议单，请核对！", "无选择的会议单，请核对！", "无当前会议单，请核对！", "请输入通知单位名称！", "通知单位和会议地址不能为空！"}, Messages.Skip(Messages.Count - 5).ToArray())
        f.tzdwbox.Text = "县政府办"
        f.hydzbox.Text = "三楼会议室"
        f.ldpsbox.Text = "同意"
        ' Declining the save confirmation writes no meeting and leaves the counter at 1.
        Answer = DialogResult.No
        Click(f.PictureBox8)
        Assert.Contains("请确认是否保存？", Messages)
        Assert.Equal(0L, Sql("select count(*) from dj_hydjb"))
        Assert.Equal(1L, Sql("select blz from bm_dw where bmid = -100"))
        Click(f.PictureBox8)
        Pump()
        Assert.Equal("BH_1", f.hybhLabel.Text)
        ' The approval keeps the time stamped at the first try.
        Assert.Equal(1L, Sql("select count(*) from dj_hydjb where pssj < now()"))
        ' A meeting saved with no participants issues no tasks, and sending refuses with a message
        ' instead of writing SMS rows.
        Assert.Equal(0L, Sql("select count(*) from dj_task"))
        Click(f.PictureBox18)
        Assert.Contains("该会议参加人未指定。", Messages)
        Assert.Equal(0L, Sql("select count(*) from dj_dxtz"))
    End Sub
End Class

''' <summary>Steps the meeting tests share: staff, a meeting filled in and saved, modal windows.</summary>
Friend Module MeetingSteps
    ''' <summary>Two people in 办公室 and one in a second department, with mobile numbers.</summary>
    Friend Sub Staff(Optional ByVal db As String = "sysdb")
        ' Adds department 2 (财务科) and three operators: 张三 and 李四 in department 1 and 王五 in
        ' department 2, ordered within each department by px. db chooses the database, so
        ' server-mode tests can fill hyinfo.
        Sql("insert into bm_bm (bmid, bmmc, bmdm, px, qybj) values (2, '财务科', 'CWK', 2, 1);" &
            "insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values " &
            "(2, '张三', 'zs', '1', 1, 1, '13800000001', 1, 1), (3, '李四', 'ls', '1', 1, 1, '13800000002', 2, 1), " &
            "(4, '王五', 'ww', '1', 1, 2, '13800000003', 1, 1)", db)
    End Sub

    ''' <summary>Opens 会议登记 from the main window's tile and fills the meeting's fields.</summary>
    Friend Function NewMeeting(ByVal main As hydjmain, ByVal hysj As Date) As hydjnew
        ' Opens the registration window from the main window's tile and fills every field except
        ' participants. This leaves the caller free to pick people or a group.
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

    ''' <summary>The given names, as a set.</summary>
    Friend Function Names(ByVal ParamArray items() As String) As HashSet(Of String)
        ' The result is a set, so comparisons ignore order and duplicates.
        Return New HashSet(Of String)(items)
    End Function

    ''' <summary>The first column of the rows, as a set.</summary>
    Friend Function Names(ByVal t As DataTable) As HashSet(Of String)
        ' Column 0 of each row is read as a string, so the query must put the name column first.
        Return New HashSet(Of String)(t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    ''' <summary>Checks the named entries in the participant picker and takes them (确定).</summary>
    Friend Sub Pick(ByVal f As hydjnew, ByVal ParamArray names() As String)
        Click(f.PictureBox5)
        For i As Integer = 0 To f.ryxzdgv.Items.Count - 1
            ' Only entries whose trimmed text is one of the names are checked, and entries already
            ' checked are left as they are. A name not in the picker is skipped.
            If names.Contains(Trim(f.ryxzdgv.Items(i).ToString)) Then f.ryxzdgv.SetItemChecked(i, True)
        Next
        Click(f.PictureBox10)
    End Sub

    ''' <summary>Registers a meeting through the program and closes the window; returns its number.</summary>
    Friend Function Registered(ByVal main As hydjmain, ByVal hysj As Date, ByVal ParamArray names() As String) As String
        Dim f As hydjnew = NewMeeting(main, hysj)
        Pick(f, names)
        ' Saves, reads the number the save assigned, then closes with PictureBox3. The number must
        ' be read before the window closes.
        Click(f.PictureBox8)
        Pump()
        Dim hybh As String = f.hybhLabel.Text
        Click(f.PictureBox3)
        Pump()
        Return hybh
    End Function

    ''' <summary>Opens a saved meeting in 会议登记 as the list windows do.</summary>
    Friend Function Open(ByVal hybh As String) As hydjnew
        ' The number is set before Show, so the window opens that saved meeting.
        Module1.curselecthybh = hybh
        Forms.hydjnew.Show()
        Pump()
        Return Forms.hydjnew
    End Function

    ''' <summary>
    ''' Runs the action on the window of type T once it shows: a modal window's message loop runs
    ''' the timers, so the test acts inside it.
    ''' </summary>
    Friend Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        ' Polls every 50 ms for a visible window of type T. It must be started before the click
        ' that opens the modal window, since that click does not return until the window closes.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim w As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                   If w Is Nothing Then Return
                                   ' The timer stops on the first match, so the action runs once;
                                   ' Pump first lets the window finish loading. If no such window
                                   ' appears, the timer keeps polling.
                                   timer.Stop()
                                   Pump()
                                   action(w)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>The first page a print preview window shows.</summary>
    Friend Function PreviewPage(ByVal d As PrintPreviewDialog) As Bitmap
        Dim c As PrintPreviewControl = d.PrintPreviewControl
        ' Reads the control's non-public page_infos field through reflection and returns the first
        ' page's image. It needs the preview to have rendered at least one page.
        Dim pages = CType(c.GetType().GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), Drawing.Printing.PreviewPageInfo())
        Return CType(pages(0).Image, Bitmap)
    End Function

    ''' <summary>Whether anything dark is drawn in the box at (x, y) mm, 20 mm wide and 4 mm high.</summary>
    Friend Function Ink(ByVal page As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        ' Scans the box inclusively in page pixels, scaling millimetres by 3.93701. For (35, 260),
        ' x runs from 138 to 217 and y from 1024 to 1039. One pixel with brightness below 0.5 is
        ' enough to count as ink.
        For px As Integer = CInt(x * 3.93701) To CInt((x + 20) * 3.93701)
            For py As Integer = CInt(y * 3.93701) To CInt((y + 4) * 3.93701)
                If page.GetPixel(px, py).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function
End Module
