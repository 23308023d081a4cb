Imports System.Reflection
Imports 会议管理系统

''' <summary>Administration: operators, roles, staff, links, groups and the Excel import (jobs 41, 42, 44–47).</summary>
Public Class AdminTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Fresh runs again before every
    ''' test.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    ' A person of 办公室 (bmid 1) without login name, as 人员设置 leaves him.
    Private Sub staff(ByVal czybm As Integer, ByVal czy As String, Optional ByVal sjhm As String = "13800000000")
        ' px is set to the person's number and qybj to 1 (enabled); czydlm, pwd and rid are left
        ' unset, so ALoginNameInUseIsRefused can find czydlm still DBNull after a refused save.
        ' Values are spliced into the SQL text, so a name must hold no single quote.
        Sql("insert into bm_czy (czybm, czy, bmid, sjhm, px, qybj) values (" & czybm & ", '" & czy & "', 1, '" & sjhm & "', " & czybm & ", 1)")
    End Sub

    ''' <summary>
    ''' Finds the first row whose cell in the given column, trimmed, equals text; trimming lets
    ''' padded values match. A missing name fails the test with its own message instead of an index
    ''' error later.
    ''' </summary>
    Private Function rowof(ByVal grid As DataGridView, ByVal column As Integer, ByVal text As String) As Integer
        For i As Integer = 0 To grid.Rows.Count - 1
            If Trim(grid.Rows(i).Cells(column).Value.ToString) = text Then Return i
        Next
        Throw New Xunit.Sdk.XunitException(text & " is not listed")
    End Function

    ''' <summary>
    ''' Sets the check state of every item, so items not named are cleared: after a role with 11 and
    ''' 12 is loaded, ticking "11、会议登记" and "16、发送短信" leaves 11 and 16 checked and 12 unchecked.
    ''' </summary>
    Private Sub tick(ByVal list As CheckedListBox, ByVal ParamArray items As String())
        For i As Integer = 0 To list.Items.Count - 1
            list.SetItemChecked(i, items.Contains(Trim(list.Items(i).ToString)))
        Next
    End Sub

    ' Gives the person a login name, a password and a role in 操作员设置, as the user does.
    Private Sub setoperator(ByVal f As czyset, ByVal czy As String, ByVal dlm As String, ByVal pwd As String, ByVal role As String)
        ' Clicking the person's row in the name column (1) loads him into the edit boxes before
        ' they are overwritten; FindStringExact gives -1 for an unknown role, which leaves no role
        ' selected.
        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, czy))
        f.czydlmbox.Text = dlm
        f.czypwdbox.Text = pwd
        f.czyrolebox.SelectedIndex = f.czyrolebox.FindStringExact(role)
        Click(f.PictureBox1)
    End Sub

    <Fact>
    Public Sub OperatorGetsLoginNamePasswordAndRole()
        staff(2, "张三")
        Login().操作员设置ToolStripMenuItem.PerformClick()
        Dim f As czyset = Global.会议管理系统.My.MyProject.Forms.czyset
        Pump()
        Click(f.PictureBox1)
        ' Saving before any operator row has been clicked is refused.
        Assert.Contains("请先选择操作员！", Messages)
        setoperator(f, "张三", "zhangsan", "pw1", "系统管理员")
        Assert.Contains("保存成功！", Messages)
        Dim r As DataRow = Rows("select czydlm, pwd, rid from bm_czy where czybm = 2").Rows(0)
        ' rid 1 is the fresh database's 系统管理员 role, the one picked above.
        Assert.Equal({"zhangsan", "pw1", "1"}, {r(0).ToString, r(1).ToString, r(2).ToString})
        ' Column 0 of the grid shows the new login name, so the list is reloaded after the save.
        Assert.Equal("zhangsan", f.DataGridView1.Rows(rowof(f.DataGridView1, 1, "张三")).Cells(0).Value)
        ' Exactly one log row, its text being the fixed prefix followed by the login name.
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员修改操作员信息zhangsan'"))
    End Sub

    ' Saving an operator again sets the prefix of his department's bm_dw row alone, not the unit's.
    <Fact>
    Public Sub SavingAnOperatorAgainSetsOnlyHisDepartmentsPrefix()
        staff(2, "张三")
        Login().操作员设置ToolStripMenuItem.PerformClick()
        Dim f As czyset = Global.会议管理系统.My.MyProject.Forms.czyset
        Pump()
        setoperator(f, "张三", "zhangsan", "pw1", "系统管理员")
        setoperator(f, "张三", "zhangsan", "pw2", "系统管理员")
        ' The second save of the same person overwrites his password.
        Assert.Equal("pw2", Sql("select pwd from bm_czy where czybm = 2"))
        ' Department 1's prefix becomes BGS while the unit's row, bmid -100, keeps BH_;
        ' getcurhybh(1) then still yields BH_1, which begins with the unit's prefix.
        Assert.Equal("BGS", Sql("select hydqz from bm_dw where bmid = 1"))
        Assert.Equal("BH_", Sql("select hydqz from bm_dw where bmid = -100"))
        Assert.Equal("BH_1", Module1.getcurhybh(1))
    End Sub

    <Fact>
    Public Sub ALoginNameInUseIsRefused()
        staff(2, "张三")
        Login().操作员设置ToolStripMenuItem.PerformClick()
        Dim f As czyset = Global.会议管理系统.My.MyProject.Forms.czyset
        Pump()
        ' admin is already a login name in the fresh database.
        setoperator(f, "张三", "admin", "pw1", "系统管理员")
        Assert.Contains("该操作员登录名已存在，请核对修改！", Messages)
        ' The form replaces the entered login name with admin2 in the box.
        Assert.Equal("admin2", f.czydlmbox.Text)
        ' Nothing was written: czydlm of person 2 is still NULL.
        Assert.IsType(Of DBNull)(Sql("select czydlm from bm_czy where czybm = 2"))
    End Sub

    <Fact>
    Public Sub RolesAreAddedChangedAndDeleted()
        Login().权限设置ToolStripMenuItem.PerformClick()
        Dim f As roleset = Global.会议管理系统.My.MyProject.Forms.roleset
        Pump()
        ' PictureBox1 starts a new role and PictureBox3 saves it.
        Click(f.PictureBox1)
        f.qzmcbox.Text = "登记员"
        tick(f.ryxzdgv, "11、会议登记", "12、登记查询")
        Click(f.PictureBox3)
        Assert.Contains("新增角色成功！", Messages)
        ' The new role gets rid 2, after 系统管理员's 1, and is saved enabled.
        Assert.Equal(2, Sql("select rid from xt_role where rname = '登记员' and qybj = 1"))
        ' string_agg joins the module numbers stored for rid 2 in order; 11 and 12 are the numbers
        ' that lead the two ticked items.
        Assert.Equal("11,12", Sql("select string_agg(mkxh::text, ',' order by mkxh) from xt_mkroledy where rid = 2"))

        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "登记员"))
        ' Clicking the row restores the role's ticks from its saved modules.
        Assert.Equal({"11、会议登记", "12、登记查询"}, f.ryxzdgv.CheckedItems.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
        f.qzmcbox.Text = "短信员"
        tick(f.ryxzdgv, "11、会议登记", "16、发送短信")
        Click(f.PictureBox3)
        Assert.Contains("修改角色成功！", Messages)
        Assert.Equal("短信员", Sql("select rname from xt_role where rid = 2"))
        ' 11,16 rather than 11,12,16 shows that saving replaces the role's module rows instead of
        ' adding to them.
        Assert.Equal("11,16", Sql("select string_agg(mkxh::text, ',' order by mkxh) from xt_mkroledy where rid = 2"))
        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "短信员"))
        f.qzmcbox.Text = "系统管理员"
        Click(f.PictureBox3)
        ' Renaming to the name another role holds is refused, and the stored name stays.
        Assert.Contains("角色名称已存在，请修改！", Messages)
        Assert.Equal("短信员", Sql("select rname from xt_role where rid = 2"))

        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "短信员"))
        Click(f.PictureBox2)
        ' The confirmation text is recorded and the role is then deleted, so in this run the
        ' prompt is answered yes.
        Assert.Contains("请确认是否删除所选角色？" & vbCrLf & "该角色确保未分配！", Messages)
        Assert.Equal(0L, Sql("select count(*) from xt_role where rid = 2"))
        ' Only 系统管理员 is left in the grid.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        ' The next role takes rid 2 again, with only its own modules.
        Click(f.PictureBox1)
        f.qzmcbox.Text = "查询员"
        tick(f.ryxzdgv, "11、会议登记", "12、登记查询")
        ' The click clears the enabled box, as the qybj of 0 checked below shows.
        Click(f.CheckBox2)
        Click(f.PictureBox3)
        ' Had deleting 短信员 left its module rows behind, the reused rid 2 would show 16 here as
        ' well.
        Assert.Equal("11,12", Sql("select string_agg(mkxh::text, ',' order by mkxh) from xt_mkroledy where rid = 2"))
        ' Saved as not enabled, it leaves the list.
        Assert.Equal(0, Sql("select qybj from xt_role where rid = 2"))
        ' The grid lists enabled roles only, so it still shows one row.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub ARoleNameIsUniqueAndAnAssignedRoleIsKept()
        Login().权限设置ToolStripMenuItem.PerformClick()
        Dim f As roleset = Global.会议管理系统.My.MyProject.Forms.roleset
        Pump()
        Click(f.PictureBox1)
        f.qzmcbox.Text = "系统管理员"
        tick(f.ryxzdgv, "11、会议登记")
        Click(f.PictureBox3)
        ' A new role may not take an existing name, and xt_role keeps its single row.
        Assert.Contains("角色名称已存在，请修改！", Messages)
        Assert.Equal(1L, Sql("select count(*) from xt_role"))

        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "系统管理员"))
        Click(f.PictureBox2)
        ' Deleting the assigned 系统管理员 is reported with a caveat rather than an error, and rid 1
        ' remains.
        Assert.Contains("操作成功！如果角色未删除，请检查" & vbCrLf & "操作员设置中是否已分配该角色！", Messages)
        Assert.Equal(1L, Sql("select count(*) from xt_role where rid = 1"))
    End Sub

    ' setrole enables the menu items of the modules of the operator's role, and the tiles follow them.
    <Fact>
    Public Sub TheRolesModulesEnableTheMenuOfAnOperatorWhoLogsInWithIt()
        staff(2, "张三")
        Dim main As hydjmain = Login()
        main.权限设置ToolStripMenuItem.PerformClick()
        Dim r As roleset = Global.会议管理系统.My.MyProject.Forms.roleset
        Pump()
        Click(r.PictureBox1)
        r.qzmcbox.Text = "短信员"
        tick(r.ryxzdgv, "11、会议登记", "16、发送短信")
        Click(r.PictureBox3)
        main.操作员设置ToolStripMenuItem.PerformClick()
        Pump()
        setoperator(Global.会议管理系统.My.MyProject.Forms.czyset, "张三", "zhangsan", "pw1", "短信员")
        ' ToList copies the open forms first, because disposing a form removes it from OpenForms
        ' and changing the collection during For Each would throw. Disposed forms also make
        ' My.Forms build fresh instances for the next login.
        For Each w As Form In Application.OpenForms.Cast(Of Form).ToList()
            w.Dispose()
        Next

        ' Logging in again as 张三 applies the role he now holds, 短信员, with modules 11 and 16.
        main = Login("zhangsan", "pw1")
        Assert.True(main.Visible)
        Assert.Equal("张三", Module1.czy_qj)
        Assert.True(main.会议登记ToolStripMenuItem.Enabled)
        Assert.True(main.发送短信ToolStripMenuItem.Enabled)
        ' Tiles 7 and 9 are on and tile 8 is off, matching the two enabled menus and the disabled
        ' 登记查询.
        Assert.True(main.PictureBox7.Enabled)
        Assert.True(main.PictureBox9.Enabled)
        Assert.False(main.登记查询ToolStripMenuItem.Enabled)
        Assert.False(main.PictureBox8.Enabled)
        ' The administration menus are off, since 短信员 was given only 11 and 16.
        Assert.False(main.操作员设置ToolStripMenuItem.Enabled)
        Assert.False(main.权限设置ToolStripMenuItem.Enabled)
    End Sub

    ' roleset and qunzuset list their flags with CASE on SQL Server and with iif on Access.
    <Fact>
    Public Sub InSqlServerModeRolesAndGroupsShowTheirFlags()
        SqlServerMode()
        ' The group has gybj 1 and qybj 0, so its row must read 是 then 否 in columns 2 and 3.
        Sql("insert into bm_qz (qzmc, gybj, qybj, czybm, qz) values ('值班组', 1, 0, 1, '办公室')", "hyinfo")
        Dim main As hydjmain = Login()
        ' sjklx holds sql once SQL Server mode is on.
        Assert.Equal("sql", Module1.sjklx)
        main.权限设置ToolStripMenuItem.PerformClick()
        Pump()
        Dim r As DataGridViewRow = Global.会议管理系统.My.MyProject.Forms.roleset.DataGridView1.Rows(0)
        ' Column 2 shows the enabled flag of 系统管理员 as 是 rather than 1.
        Assert.Equal({"系统管理员", "是"}, {r.Cells(1).Value, r.Cells(2).Value})
        main.人员群组设置ToolStripMenuItem.PerformClick()
        Pump()
        r = Global.会议管理系统.My.MyProject.Forms.qunzuset.DataGridView1.Rows(0)
        Assert.Equal({"值班组", "是", "否"}, {r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value})
    End Sub

    <Fact>
    Public Sub StaffAreAddedChangedAndDisabled()
        Login().人员设置ToolStripMenuItem.PerformClick()
        Dim f As userset = Global.会议管理系统.My.MyProject.Forms.userset
        Pump()
        Click(f.PictureBox2)
        ' The new person is offered number 2, the next after the administrator's 1.
        Assert.Equal("2", f.rybmbox.Text)
        f.rymcbox.Text = "张三"
        ' Department items read number, hyphen, name.
        f.bmbmbox.SelectedIndex = f.bmbmbox.FindStringExact("1-办公室")
        f.xbbox.SelectedIndex = f.xbbox.FindStringExact("男")
        ' VB date literals are month/day/year, so this is 1 May 1980, stored as 1980-05-01.
        f.csrqdtp.Value = #5/1/1980#
        f.zwbox.SelectedIndex = f.zwbox.FindStringExact("科员")
        f.sjhmbox.Text = "13800000001"
        Click(f.PictureBox1)
        Assert.Contains("保存成功！", Messages)
        Dim r As DataRow = Rows("select czy, bmid, xb, csrq, zw, sjhm, px, qybj from bm_czy where czybm = 2").Rows(0)
        ' px takes the person's number 2 and qybj is 1, so a new person is saved enabled and
        ' ordered by his number.
        Assert.Equal({"张三", "1", "男", "1980-05-01", "科员", "13800000001", "2", "1"},
                     {r(0), r(1), r(2), CDate(r(3)).ToString("yyyy-MM-dd"), r(4), r(5), r(6), r(7)}.Select(Function(o) o.ToString).ToArray())
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员增加人员登记张三'"))

        ' The box is cleared so that the row click below has to refill it.
        f.sjhmbox.Text = ""
        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "张三"))
        Assert.Equal("13800000001", f.sjhmbox.Text)
        f.sjhmbox.Text = "13900000009"
        f.CheckBox1.Checked = False
        Click(f.PictureBox1)
        Assert.Equal("13900000009", Sql("select sjhm from bm_czy where czybm = 2"))
        ' Unticking CheckBox1 saved qybj 0.
        Assert.Equal(0, Sql("select qybj from bm_czy where czybm = 2"))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员修改人员登记信息张三'"))
        ' With him disabled, the grid, which shows enabled people, is empty; ticking checkbox2
        ' lists him again.
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        f.checkbox2.Checked = True
        Assert.Equal("张三", f.DataGridView1.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub ANameInUseOrABadPhoneIsRefused()
        staff(2, "张三")
        Login().人员设置ToolStripMenuItem.PerformClick()
        Dim f As userset = Global.会议管理系统.My.MyProject.Forms.userset
        Pump()
        Click(f.PictureBox2)
        f.rymcbox.Text = "张三"
        f.bmbmbox.SelectedIndex = f.bmbmbox.FindStringExact("1-办公室")
        f.sjhmbox.Text = "13800000001"
        ' 张三 exists already, so a second 张三 is refused.
        Click(f.PictureBox1)
        Assert.Contains("该用户名存在重名，请核对修改！", Messages)
        ' The form changes the name box to 张三3.
        Assert.Equal("张三3", f.rymcbox.Text)
        f.sjhmbox.Text = "1380000"
        Click(f.PictureBox1)
        ' A 7-digit number is refused, since 11 digits are required.
        Assert.Contains("手机号码应为11位数字，请检查！", Messages)
        ' Only the seeded 张三 exists: neither attempt wrote a person 3 or another name starting
        ' with 张三.
        Assert.Equal(1L, Sql("select count(*) from bm_czy where czybm = 3 or czy like '张三%'"))
    End Sub

    <Fact>
    Public Sub PeopleAreLinkedAndUnlinked()
        staff(2, "张三", "13800000001")
        staff(3, "李四", "13800000002")
        Login().人员关联设置ToolStripMenuItem.PerformClick()
        Dim f As czyglsz = Global.会议管理系统.My.MyProject.Forms.czyglsz
        Pump()
        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 0, "张三"))
        ClickCell(f.DataGridView2, rowof(f.DataGridView2, 0, "张三"))
        ' Choosing the same person in both grids is refused.
        Click(f.PictureBox6)
        Assert.Contains("相同人员无法关联，请重新选择！", Messages)
        ClickCell(f.DataGridView2, rowof(f.DataGridView2, 0, "李四"))
        Click(f.PictureBox6)
        Assert.Contains("人员关联添加成功！", Messages)
        ' trim on czy_dy guards the comparison against padding, as Trim does in rowof.
        Dim r As DataRow = Rows("select czy, czy_sj, trim(czy_dy), czy_dy_sj from bm_czy_gl").Rows(0)
        Assert.Equal({"张三", "13800000001", "李四", "13800000002"}, r.ItemArray.Select(Function(o) o.ToString).ToArray())
        ' The new link shows as the only row of DataGridView3.
        Assert.Equal(1, f.DataGridView3.Rows.Count)
        Click(f.PictureBox6)
        ' Linking the same pair again is refused, and no second row is written.
        Assert.Contains("已存在对应关联设置！", Messages)
        Assert.Equal(1L, Sql("select count(*) from bm_czy_gl"))

        ClickCell(f.DataGridView3, 0)
        Click(f.PictureBox2)
        ' Unlinking reports how many links it removed, here 1, after two spaces.
        Assert.Contains("成功取消了  1 个人员关联设置。", Messages)
        Assert.Equal(0L, Sql("select count(*) from bm_czy_gl"))
        Assert.Equal(0, f.DataGridView3.Rows.Count)
    End Sub

    <Fact>
    Public Sub GroupsAreAddedChangedAndDeleted()
        staff(2, "张三")
        staff(3, "李四")
        Login().人员群组设置ToolStripMenuItem.PerformClick()
        Dim f As qunzuset = Global.会议管理系统.My.MyProject.Forms.qunzuset
        Pump()
        ' The pick list holds 办公室 and both staff; the administrator is not among them.
        Assert.Equal({"办公室", "张三", "李四"}, f.ryxzdgv.Items.Cast(Of Object).Select(Function(o) Trim(o.ToString)).ToArray())
        Click(f.PictureBox1)
        f.qzmcbox.Text = "值班组"
        tick(f.ryxzdgv, "张三", "李四")
        Click(f.PictureBox3)
        Assert.Contains("新增群组成功！", Messages)
        Dim r As DataRow = Rows("select qz, czybm, qybj from bm_qz where qzmc = '值班组'").Rows(0)
        ' qz is the checked names joined by commas, czybm is the owner (operator 1, the one logged
        ' in) and qybj is 1.
        Assert.Equal({"张三,李四", "1", "1"}, r.ItemArray.Select(Function(o) o.ToString).ToArray())

        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "值班组"))
        f.qzmcbox.Text = "办公室组"
        ' tick clears both people and checks only the department, so qz becomes just 办公室.
        tick(f.ryxzdgv, "办公室")
        Click(f.PictureBox3)
        Assert.Contains("修改群组成功！", Messages)
        Assert.Equal("办公室", Sql("select qz from bm_qz where qzmc = '办公室组'"))

        ClickCell(f.DataGridView1, rowof(f.DataGridView1, 1, "办公室组"))
        Click(f.PictureBox2)
        Assert.Contains("删除群组成功！", Messages)
        ' Deleting removes the group from both bm_qz and the grid.
        Assert.Equal(0L, Sql("select count(*) from bm_qz"))
        Assert.Equal(0, f.DataGridView1.Rows.Count)
    End Sub

    ' Other operators' groups are listed only when shared, and only their owner may save or delete them.
    <Fact>
    Public Sub AnotherOperatorsSharedGroupIsListedReadOnly()
        staff(2, "张三")
        ' Both groups belong to person 2, and only 公用组 has gybj 1.
        Sql("insert into bm_qz (qzmc, gybj, qybj, czybm, qz) values ('公用组', 1, 1, 2, '办公室'), ('私有组', 0, 1, 2, '张三')")
        Login().人员群组设置ToolStripMenuItem.PerformClick()
        Dim f As qunzuset = Global.会议管理系统.My.MyProject.Forms.qunzuset
        Pump()
        ' Of another owner's groups, only the shared one is listed.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        ClickCell(f.DataGridView1, 0)
        Assert.Equal("公用组", f.qzmcbox.Text)
        Assert.Equal({"办公室"}, f.ryxzdgv.CheckedItems.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
        ' Save, delete and CheckBox1 are disabled for a group one does not own.
        Assert.False(f.PictureBox3.Enabled)
        Assert.False(f.PictureBox2.Enabled)
        Assert.False(f.CheckBox1.Enabled)
        ' A new group of one's own can still be saved.
        Click(f.PictureBox1)
        ' Starting a new group enables saving again.
        Assert.True(f.PictureBox3.Enabled)
        f.qzmcbox.Text = "我的组"
        tick(f.ryxzdgv, "张三")
        Click(f.PictureBox3)
        Assert.Contains("新增群组成功！", Messages)
        ' The new group is owned by operator 1, the one logged in.
        Assert.Equal(1L, Sql("select count(*) from bm_qz where qzmc = '我的组' and czybm = 1"))
    End Sub

    <Fact>
    Public Sub DepartmentsAndPeopleAreImportedFromExcel()
        ' ToolStripMenuItem7 opens the import form bmryxxdr.
        Login().ToolStripMenuItem7.PerformClick()
        Dim f As bmryxxdr = Global.会议管理系统.My.MyProject.Forms.bmryxxdr
        Pump()
        Dim book As String = IO.Path.Combine(Folder, "bmryxxdr.xls")
        ' The file dialog is set to answer with the test workbook, so PictureBox1's browse picks
        ' it and loads its sheet.
        AnswerDialog(f.OpenFileDialog1, book)
        Click(f.PictureBox1)
        Assert.Equal(book, f.TextBox1.Text)
        ' The department sheet gives three rows below its header.
        Assert.Equal(3, f.DataGridView1.Rows.Count)
        Click(f.PictureBox2)
        Assert.Contains("部门信息导入成功。", Messages)
        ' 财务科's number 1 is taken by 办公室, so it gets the next free id and keeps 1 as order; 办公室 only changes order.
        Assert.Equal("1 办公室 7,2 综合科 2,3 财务科 1", Sql("select string_agg(bmid || ' ' || bmmc || ' ' || px, ',' order by bmid) from bm_bm"))

        ' RadioButton2 switches the import to people, and the workbook is then picked again.
        Click(f.RadioButton2)
        Assert.True(f.RadioButton2.Checked)
        AnswerDialog(f.OpenFileDialog1, book)
        Click(f.PictureBox1)
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        Click(f.PictureBox2)
        Assert.Contains("人员信息导入成功。", Messages)
        ' 张三's number 1 is the administrator's, so he gets the next free one and keeps 1 as order.
        Dim t As DataTable = Rows("select czybm, czy, bmid, xb, to_char(csrq, 'YYYY-MM-DD'), zw, sjhm, px, qybj from bm_czy where czybm > 1 order by czybm")
        ' 张三 goes to department 2, 综合科 from the import above; 李四 is stored with 5 as both number
        ' and order.
        Assert.Equal({"2 张三 2 男 1980-05-01 科员 13800000001 1 1", "5 李四 1 女 1990-01-02 主任 13800000002 5 1"},
                     t.Rows.Cast(Of DataRow).Select(Function(d) String.Join(" ", d.ItemArray)).ToArray())
    End Sub

    ' An .xlsx sheet, as an .xls one, takes its column names from its first row.
    <Fact>
    Public Sub AnXlsxSheetIsImportedBelowItsHeaderRow()
        Login().ToolStripMenuItem7.PerformClick()
        Dim f As bmryxxdr = Global.会议管理系统.My.MyProject.Forms.bmryxxdr
        Pump()
        ' The .xlsx workbook holds only the two departments checked below.
        AnswerDialog(f.OpenFileDialog1, IO.Path.Combine(Folder, "bmryxxdr.xlsx"))
        Click(f.PictureBox1)
        Assert.Equal("编号", f.DataGridView1.Columns(0).HeaderText)
        Click(f.PictureBox2)
        Assert.Contains("部门信息导入成功。", Messages)
        ' Only two departments: this workbook lacks 财务科, and 办公室's order still becomes 7.
        Assert.Equal("1 办公室 7,2 综合科 2", Sql("select string_agg(bmid || ' ' || bmmc || ' ' || px, ',' order by bmid) from bm_bm"))
    End Sub
End Class
