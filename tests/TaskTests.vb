Imports 会议管理系统

''' <summary>Tasks (事务): entry, work on a task, the lists and the task types (jobs 24–29).</summary>
Public Class TaskTests
    Public Sub New()
        ' Operators 2 (张三) and 3 (李四) are added with phone numbers and sort order 1 and 2. The
        ' handler lists, reminders and SMS rows in these tests are built from them.
        Fresh()
        Sql("insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values (2, '张三', 'zs', '1', 1, 1, '13900000001', 1, 1), (3, '李四', 'ls', '1', 1, 1, '13900000002', 2, 1)")
    End Sub

    Friend Shared Function entry() As shiwuchuli
        Return Global.会议管理系统.My.MyProject.Forms.shiwuchuli
    End Function

    ''' <summary>Enters a task in 事务录入 with the named items of the handler list checked, and saves it.</summary>
    Friend Shared Function newtask(ByVal name As String, ByVal ParamArray handlers() As String) As shiwuchuli
        ' The entry form opens from the menu. After the fields are filled, PictureBox5, then the
        ' checked handlers, then PictureBox10 and PictureBox8 are clicked in that order;
        ' PictureBox8 is the click that saves the task.
        Global.会议管理系统.My.MyProject.Forms.hydjmain.事务录入ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As shiwuchuli = entry()
        f.swmcbox.Text = name
        f.swlybox.Text = "办公室"
        f.swnrbox.Text = name & "的内容"
        f.blyqbox.Text = "按时完成"
        ' A deadline ten days ahead leaves room for the reminder date, five days before it, to
        ' still lie in the future.
        f.blqxbox.Value = Now.AddDays(10)
        f.swblqkbox.Text = "已布置"
        Click(f.PictureBox5)
        For i As Integer = 0 To f.ryxzdgv.Items.Count - 1
            ' List items are matched on their trimmed text, so padding in the list does not keep a
            ' named handler from being checked.
            If handlers.Contains(f.ryxzdgv.Items(i).ToString.Trim) Then f.ryxzdgv.SetItemChecked(i, True)
        Next
        Click(f.PictureBox10)
        Click(f.PictureBox8)
        Pump()
        Return f
    End Function

    ''' <summary>Closes every window and logs in again as another operator.</summary>
    Private Sub relogin(ByVal user As String, ByVal password As String)
        ' ToList takes a copy first, because disposing a form removes it from
        ' Application.OpenForms while the loop is running.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Login(user, password)
        ' Messages left over from the login are cleared, so asserts see only what follows.
        Messages.Clear()
    End Sub

    ''' <summary>The value the last export wrote at row, column (both from 1) of the Excel window, or Nothing.</summary>
    Private Function excelcell(ByVal row As Integer, ByVal column As Integer) As Object
        ' Last picks the most recently opened window titled Excel, so each export is read from its
        ' own window.
        Dim xl As Form = Application.OpenForms.Cast(Of Form).Last(Function(w) w.Text = "Excel")
        Dim grid As DataGridView = xl.Controls.OfType(Of DataGridView).First()
        ' A row past the grid's end yields Nothing, which lets a test check that an export has no
        ' further row. Both indexes are 1-based; the grid indexer takes the column first.
        If row > grid.RowCount Then Return Nothing
        Return grid(column - 1, row - 1).Value
    End Function

    Private Function live(ByVal bh As String) As Long
        ' This counts the reminders that are not voided (zfrq still 9999-12-31) whose hybh column
        ' holds the task number.
        Return Sql("select count(*) from dj_task where zfrq = '9999-12-31' and hybh = '" & bh & "'")
    End Function

    <Fact>
    Public Sub EnteringATaskSavesItsNumberFirstNoteAndRemindersForTheHandlersPicked()
        Login()
        ' Checking only the item 办公室 must produce reminders for both operators added in the
        ' constructor, whose bmid is 1, ordered by phone number.
        Dim f As shiwuchuli = newtask("整理档案", "办公室")
        Assert.Equal("办公室", f.blrybox.Text)
        Assert.Contains("事务登记保存成功！", Messages)
        Assert.StartsWith("SWBH", f.swbhLabel.Text)
        Dim row As DataRow = Rows("select * from dj_swdjb").Rows(0)
        ' ztbj reads "0" for an open task; the other tests expect 10 once it is finished and −1
        ' once it is voided.
        Assert.Equal({f.swbhLabel.Text, "整理档案", "日常事务", "办公室", "0"}, {row("swbh"), row("swmc"), row("swlx"), row("blry"), row("ztbj").ToString})
        Assert.Equal("已布置", Sql("select blqk from dj_swblqkb where swbh = '" & f.swbhLabel.Text & "'"))
        Dim tasks As DataTable = Rows("select rwdx, rwdx_sj, rwmc, qsrq from dj_task order by rwdx_sj")
        Assert.Equal({"张三", "李四"}, tasks.Rows.Cast(Of DataRow).Select(Function(r) r("rwdx").ToString))
        Assert.Equal("事务办理提醒：你参与的整理档案还未办理完毕。", tasks.Rows(0)("rwmc"))
        ' The reminder start date is the deadline minus five days: with a deadline ten days ahead,
        ' that is five days from today.
        Assert.Equal(CDate(f.blqxbox.Text).AddDays(-5), tasks.Rows(0)("qsrq"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr like '%新建事务单:" & f.swbhLabel.Text & "'"))
    End Sub

    <Fact>
    Public Sub WorkingOnATaskAddsNotesSendsTheSmsPrintsAndFinishesIt()
        Login()
        Dim f As shiwuchuli = newtask("整理档案", "张三")
        Dim bh As String = f.swbhLabel.Text
        Messages.Clear()
        ' The double-click opens the notes box for a new entry. After the save, the new note is
        ' appended to the history and the box is read-only again.
        DoubleClick(f.swblqkbox)
        f.swblqkbox.Text = "已联系档案室"
        Click(f.PictureBox8)
        Assert.Contains("保存成功！", Messages)
        Assert.Equal({"已布置", "已联系档案室"}, Rows("select blqk from dj_swblqkb order by xh").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Assert.Contains("已联系档案室", f.swblqkbox.Text)
        Assert.True(f.swblqkbox.ReadOnly)
        ' Adding a note must leave the task's single open reminder untouched.
        Assert.Equal(1L, live(bh))

        Click(f.PictureBox18)
        Dim sms As DataRow = Rows("select * from dj_dxtz").Rows(0)
        ' The SMS is queued with fszt 0, addressed to the handler's phone number from bm_czy, and
        ' uses the reminder wording.
        Assert.Equal({bh, "张三", "13900000001", "事务办理提醒：你参与的整理档案还未办理完毕。", "0"}, {sms("hybh"), sms("jsr"), sms("jsrsj"), sms("dxnr"), sms("fszt").ToString})

        Click(f.PictureBox6)
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr like '%打印事务办理单" & bh & "'"))
        CatchPreview()
        Click(f.PictureBox14)
        Assert.Equal(1, PreviewPages.Count)

        Messages.Clear()
        ' Finishing a task sets ztbj to 10, adds the closing note and voids the open reminders.
        ' After that, both saving and voiding must be refused and the stored name must stay
        ' unchanged.
        Click(f.PictureBox2)
        Assert.Contains("事务登记单" & bh & "已办结！", Messages)
        Assert.Equal(10, Sql("select ztbj from dj_swdjb"))
        Assert.Equal("办结事务。", Sql("select blqk from dj_swblqkb order by xh desc limit 1"))
        Assert.Equal(0L, live(bh))
        f.swmcbox.Text = "整理档案（改）"
        Click(f.PictureBox8)
        Assert.Contains("该事务登记已办结不能修改，请核对！", Messages)
        Click(f.PictureBox7)
        Assert.Contains("事务登记编号" & bh & "作废失败！", Messages)
        Assert.Equal("整理档案", Sql("select swmc from dj_swdjb"))
    End Sub

    <Fact>
    Public Sub VoidingCancelsPendingSmsAndRemindersUntilTheTaskIsRestored()
        Login()
        Dim f As shiwuchuli = newtask("整理档案", "张三")
        Dim bh As String = f.swbhLabel.Text
        Click(f.PictureBox18)
        Messages.Clear()
        ' Voiding sets ztbj to −1, marks the queued SMS with fszt −3, voids the reminders, and
        ' shows the restore button PictureBox17.
        Click(f.PictureBox7)
        Assert.Contains("事务登记编号" & bh & "作废成功。", Messages)
        Assert.True(f.PictureBox17.Visible)
        Assert.Equal(-1, Sql("select ztbj from dj_swdjb"))
        Assert.Equal(-3, Sql("select fszt from dj_dxtz"))
        Assert.Equal(0L, live(bh))

        Click(f.PictureBox8)
        Assert.Contains("已作废不能保存，请恢复状态后再保存！", Messages)
        ' With the answer to the next question set to No, the SMS button queues the cancellation
        ' wording as a new fszt 0 row instead of the reminder text.
        Answer = DialogResult.No
        Click(f.PictureBox18)
        Assert.Equal("事务办理提醒：你参与的整理档案已因故取消，请知照。", Sql("select dxnr from dj_dxtz where fszt = 0"))

        ' Restoring puts ztbj back to 0 and zfrq back to 9999-12-31, after which saving works
        ' again.
        Click(f.PictureBox17)
        Assert.Equal(0, Sql("select ztbj from dj_swdjb"))
        Assert.Equal(#12/31/9999#, Sql("select zfrq from dj_swdjb"))
        Messages.Clear()
        Click(f.PictureBox8)
        Assert.Contains("保存成功！", Messages)
    End Sub

    <Fact>
    Public Sub ANewDeadlineVoidsTheRemindersAndIssuesNewOnes()
        Login()
        Dim f As shiwuchuli = newtask("整理档案", "张三")
        Dim bh As String = f.swbhLabel.Text
        f.blqxbox.Value = Now.AddDays(3)
        Click(f.PictureBox8)
        ' Two rows in total with one of them live: the reminder for the old deadline is kept as
        ' voided and a new one is issued.
        Assert.Equal(2L, Sql("select count(*) from dj_task"))
        Assert.Equal(1L, live(bh))
        ' Five days ahead is past for a deadline three days off, so the first day whose reminder is
        ' still ahead is taken: two days before it.
        Assert.Equal(CDate(f.blqxbox.Text).AddDays(-2), Sql("select qsrq from dj_task where zfrq = '9999-12-31'"))
    End Sub

    <Fact>
    Public Sub ASecondSaveOfANewTaskKeepsItsFirstNoteOnce()
        Login()
        Dim f As shiwuchuli = newtask("整理档案", "张三")
        f.swlybox.Text = "档案室"
        Click(f.PictureBox8)
        Assert.Equal("档案室", Sql("select swly from dj_swdjb"))
        ' Saving again must update the task's fields but must not write the first progress note a
        ' second time.
        Assert.Equal(1L, Sql("select count(*) from dj_swblqkb"))
    End Sub

    <Fact>
    Public Sub LongContentRunsOnToMorePagesAndTheNextPreviewStartsWithTheSheetAgain()
        Login()
        Dim f As shiwuchuli = newtask("整理档案", "张三")
        ' Sixty repetitions of the sentence make the content long enough to run past one page.
        f.swnrbox.Text = String.Join(" ", Enumerable.Repeat("整理本年度的全部档案并编目。", 60))
        Click(f.PictureBox8)
        Dim counts As New List(Of Integer)
        For i As Integer = 1 To 2
            CatchPreview()
            Click(f.PictureBox14)
            counts.Add(PreviewPages.Count)
        Next
        ' The content wraps in its box and the rest fills one page more.
        Assert.Equal(2, counts(0))
        ' A second preview giving the same page count shows that page state from the first run
        ' does not carry over.
        Assert.Equal(counts(0), counts(1))
    End Sub

    ''' <summary>The smallest rectangle that holds the page's dark pixels.</summary>
    Private Function inkbox(ByVal page As Bitmap) As Rectangle
        ' Every pixel of the page is read, so this is slow on full pages. A page with no dark
        ' pixels returns an empty Rectangle, because the union starts only at the first dark
        ' pixel.
        For x As Integer = 0 To page.Width - 1
            For y As Integer = 0 To page.Height - 1
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then inkbox = If(inkbox.IsEmpty, New Rectangle(x, y, 1, 1), Rectangle.Union(inkbox, New Rectangle(x, y, 1, 1)))
            Next
        Next
    End Function

    <Fact>
    Public Sub ThePrintedTaskSheetHasThePreviewsLayout()
        Login()
        ' Ticks make the task name unique to this run; the name is passed to PrintedPage together
        ' with the click that prints.
        Dim name As String = "T" & Now.Ticks
        Dim f As shiwuchuli = newtask(name)
        CatchPreview()
        Click(f.PictureBox14)
        Dim printed As Rectangle = inkbox(PrintedPage(name, Sub() Click(f.PictureBox6)))
        Dim preview As Rectangle = inkbox(CType(PreviewPages(0), Bitmap))
        ' Each box, grown by 4 pixels on every side, must hold the other, so printed and previewed
        ' ink bounds may differ by at most 4 pixels on each edge.
        Assert.True(Rectangle.Inflate(preview, 4, 4).Contains(printed) AndAlso Rectangle.Inflate(printed, 4, 4).Contains(preview), preview.ToString & " printed " & printed.ToString)
    End Sub

    <Fact>
    Public Sub TheTaskListSearchesVoidsTheSelectedExportsAndOpens()
        Dim main As hydjmain = Login()
        Dim a As String = newtask("整理档案", "张三").swbhLabel.Text
        ' Closing the entry form makes the next newtask start from an empty form rather than the
        ' saved task.
        entry().Close()
        Dim b As String = newtask("采购文具", "李四").swbhLabel.Text
        entry().Close()
        Messages.Clear()
        main.事务处理ToolStripMenuItem.PerformClick()
        Pump()
        Dim x As shiwuchulixg = Global.会议管理系统.My.MyProject.Forms.shiwuchulixg
        Assert.Equal(2, x.DataGridView1.Rows.Count)
        ' The list shows the newer task first. Cell 11 holds the status text.
        Assert.Equal({b, "办理中"}, {x.DataGridView1.Rows(0).Cells(1).Value, x.DataGridView1.Rows(0).Cells(11).Value})
        ' Search field 3 with "文具" must leave only the stationery task.
        x.ComboBox2.SelectedIndex = 3
        x.TextBox1.Text = "文具"
        Click(x.PictureBox2)
        Assert.Equal(1, x.DataGridView1.Rows.Count)
        Assert.Equal(b, x.DataGridView1.Rows(0).Cells(1).Value)

        x.ComboBox2.SelectedIndex = 0
        x.TextBox1.Text = ""
        Click(x.PictureBox2)
        ' After a search with no keyword, row 1 is the older task, which is the one voided here.
        x.DataGridView1.Rows(1).Selected = True
        Click(x.PictureBox6)
        Assert.Contains("成功作废了  1 个事务登记！", Messages)
        Assert.Equal("已作废", x.DataGridView1.Rows(1).Cells(11).Value)
        Assert.Equal(-1, Sql("select ztbj from dj_swdjb where swbh = '" & a & "'"))
        Assert.Equal(0, Sql("select ztbj from dj_swdjb where swbh = '" & b & "'"))
        Assert.Equal(0L, live(a))

        Click(x.PictureBox9)
        ' The export has the title in row 1, headers in row 2 and data from row 3. Excel column 12
        ' is grid cell 11, the status.
        Assert.Equal({"事务登记清册", "事务编号", b, "已作废"}, {excelcell(1, 1), excelcell(2, 2), excelcell(3, 2), excelcell(4, 12)})

        x.DataGridView1.CurrentCell = x.DataGridView1.Rows(0).Cells(1)
        MouseDoubleClick(x.DataGridView1)
        Pump()
        Assert.True(entry().Visible)
        Assert.Equal({b, "采购文具", "李四"}, {entry().swbhLabel.Text, entry().swmcbox.Text, entry().blrybox.Text})
        ' The deadline must come back exactly as stored, and the task opened from this list stays
        ' editable.
        Assert.Equal(CDate(Sql("select blqx from dj_swdjb where swbh = '" & b & "'")), entry().blqxbox.Value)
        Assert.False(entry().swmcbox.ReadOnly)
    End Sub

    <Fact>
    Public Sub MyTasksListsOnlyTheOperatorsOwnExportsAndOpensThemLocked()
        Login()
        Dim a As String = newtask("整理档案", "张三").swbhLabel.Text
        entry().Close()
        newtask("采购文具", "李四")
        ' The login is switched to 张三, a handler of the first task only, so the list must hold
        ' just that task and its export must end after data row 3.
        relogin("zs", "1")
        Global.会议管理系统.My.MyProject.Forms.hydjmain.事务类型ToolStripMenuItem.PerformClick()
        Pump()
        Dim m As shiwuchulibl1 = Global.会议管理系统.My.MyProject.Forms.shiwuchulibl1
        Assert.Equal(1, m.DataGridView1.Rows.Count)
        Assert.Equal(a, m.DataGridView1.Rows(0).Cells(1).Value)
        Click(m.PictureBox9)
        Assert.Equal(a, excelcell(3, 2))
        Assert.Null(excelcell(4, 2))

        m.DataGridView1.CurrentCell = m.DataGridView1.Rows(0).Cells(1)
        MouseDoubleClick(m.DataGridView1)
        Pump()
        Assert.Equal({a, "整理档案"}, {entry().swbhLabel.Text, entry().swmcbox.Text})
        ' A task opened from this list is read-only but still shows its progress notes.
        Assert.True(entry().swmcbox.ReadOnly)
        Assert.Contains("已布置", entry().swblqkbox.Text)
    End Sub

    <Fact>
    Public Sub OnlyTheRegistrantVoidsATask()
        Login()
        Dim a As String = newtask("整理档案", "张三").swbhLabel.Text
        relogin("zs", "1")
        Global.会议管理系统.My.MyProject.Forms.hydjmain.事务类型ToolStripMenuItem.PerformClick()
        Pump()
        Dim m As shiwuchulibl1 = Global.会议管理系统.My.MyProject.Forms.shiwuchulibl1
        m.DataGridView1.Rows(0).Selected = True
        ' Voiding from the list is refused because 张三 did not register the task. The same refusal
        ' must hold in the entry form, leaving ztbj 0 and the reminder live.
        Click(m.PictureBox6)
        Assert.Contains("只能作废自己登记的事务，" & vbCrLf & "请重新选择事务登记？", Messages)
        m.DataGridView1.CurrentCell = m.DataGridView1.Rows(0).Cells(1)
        MouseDoubleClick(m.DataGridView1)
        Pump()
        Click(entry().PictureBox7)
        Assert.Contains("事务登记编号" & a & "作废失败！", Messages)
        Assert.Equal(0, Sql("select ztbj from dj_swdjb"))
        Assert.Equal(1L, live(a))
    End Sub

    <Fact>
    Public Sub TheTaskRegisterSearchesAndExports()
        Dim main As hydjmain = Login()
        newtask("整理档案", "张三")
        entry().Close()
        Dim b As String = newtask("采购文具", "李四").swbhLabel.Text
        Messages.Clear()
        main.事务登记清册ToolStripMenuItem.PerformClick()
        Pump()
        Dim c As shiwuchulicxbb = Global.会议管理系统.My.MyProject.Forms.shiwuchulicxbb
        Assert.Equal(2, c.DataGridView1.Rows.Count)
        ' Search field 8 with "李四" must match only the task handled by 李四.
        c.ComboBox2.SelectedIndex = 8
        c.TextBox1.Text = "李四"
        Click(c.PictureBox2)
        Assert.Equal(1, c.DataGridView1.Rows.Count)
        Click(c.PictureBox9)
        ' Row 3 is the first data row: number in column 2, name in column 5, status in column 12.
        Assert.Equal({"事务登记清册", b, "采购文具", "办理中"}, {excelcell(1, 1), excelcell(3, 2), excelcell(3, 5), excelcell(3, 12)})
        Assert.Empty(Messages)
    End Sub

    ' 办理情况 finds the tasks whose progress notes hold the word, in each of the three lists.
    <Fact>
    Public Sub TheListsFindATaskByItsProgressNotes()
        Dim main As hydjmain = Login()
        newtask("整理档案", "张三")
        entry().Close()
        Dim b As String = newtask("采购文具", "李四").swbhLabel.Text
        entry().Close()
        ' The note is written straight into the table, so only this task's notes contain 报价.
        Sql("insert into dj_swblqkb (swbh, czybm, czrq, zfrq, blqk) values ('" & b & "', 1, now(), '9999-12-31', '报价已收到')")
        Messages.Clear()
        main.事务处理ToolStripMenuItem.PerformClick()
        main.事务类型ToolStripMenuItem.PerformClick()
        main.事务登记清册ToolStripMenuItem.PerformClick()
        Pump()
        ' Controls are looked up by name, searching nested containers, because each of the three
        ' forms declares its own type; field 9 is the notes search in each of them.
        For Each w As Form In New Form() {Forms.shiwuchulixg, Forms.shiwuchulibl1, Forms.shiwuchulicxbb}
            Dim field As ComboBox = w.Controls.Find("ComboBox2", True)(0)
            Dim grid As DataGridView = w.Controls.Find("DataGridView1", True)(0)
            field.SelectedIndex = 9
            w.Controls.Find("TextBox1", True)(0).Text = "报价"
            Click(w.Controls.Find("PictureBox2", True)(0))
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(b, grid.Rows(0).Cells(1).Value)
        Next
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub TaskTypesAreAddedChangedAndDeleted()
        Dim main As hydjmain = Login()
        main.事务类型设置ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As swlxset = Global.会议管理系统.My.MyProject.Forms.swlxset
        Assert.Equal({"日常事务", "上级交办"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Click(f.PictureBox1)
        ' A new type is proposed the next free code, 3.
        Assert.Equal("3", f.lxbmbox.Text)
        f.lxmcbox.Text = "会议筹备"
        Click(f.PictureBox3)
        Assert.Equal(3, f.TreeView1.Nodes.Count)

        f.TreeView1.SelectedNode = f.TreeView1.Nodes(1)
        Assert.Equal({"2", "上级交办"}, {f.lxbmbox.Text, f.lxmcbox.Text})
        f.lxmcbox.Text = "领导交办"
        ' Renaming type 2 and clearing its enabled flag must ask before changing records already
        ' registered under 上级交办, and must then store qybj 0.
        f.CheckBox1.Checked = False
        Click(f.PictureBox3)
        Assert.Contains("是否修改原登记的2、上级交办 事务类型？", Messages)

        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        ' Deleting node 0 removes type 1 from bm_swlx, leaving codes 2 and 3 in both the table and
        ' the tree.
        Click(f.PictureBox2)
        Assert.Contains("删除成功！", Messages)
        Assert.Equal({"2 领导交办 0", "3 会议筹备 1"}, Rows("select lxid, swlx, qybj from bm_swlx order by lxid").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2)))
        Assert.Equal({"领导交办", "会议筹备"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Sub

    <Fact>
    Public Sub SqlServerModeSavesVoidsRestoresAndFinishesATask()
        SqlServerMode()
        ' In this mode the operator and all task data live in the database named hyinfo.
        Sql("insert into bm_czy (czybm, czy, czydlm, pwd, rid, bmid, sjhm, px, qybj) values (2, '张三', 'zs', '1', 1, 1, '13900000001', 1, 1)", "hyinfo")
        Login()
        Assert.Equal("sql", Module1.sjklx)
        Dim f As shiwuchuli = newtask("整理档案", "张三")
        Dim bh As String = f.swbhLabel.Text
        Assert.Equal(1L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'", "hyinfo"))
        Click(f.PictureBox7)
        ' Voiding records operator 1 in czybm_zf, and restoring clears it to an empty string.
        Assert.Equal({"-1", "1", "0"}, {Sql("select ztbj from dj_swdjb", "hyinfo").ToString, Sql("select czybm_zf from dj_swdjb", "hyinfo"), Sql("select count(*) from dj_task where zfrq = '9999-12-31'", "hyinfo").ToString})
        Click(f.PictureBox17)
        Assert.Equal({"0", ""}, {Sql("select ztbj from dj_swdjb", "hyinfo").ToString, Sql("select czybm_zf from dj_swdjb", "hyinfo")})
        Click(f.PictureBox2)
        Assert.Equal(10, Sql("select ztbj from dj_swdjb", "hyinfo"))
        ' No task may be written to sysdb while this mode is on.
        Assert.Equal(0L, Sql("select count(*) from dj_swdjb", "sysdb"))
    End Sub
End Class
