Imports 会议管理系统

''' <summary>The meeting lists (hydjlist2, hydjlistmainxg, hydjlistmain) and the meeting-sheet layout window.</summary>
Public Class MeetingListTests
    ''' <summary>
    ''' Each test runs on a new instance of the class, so the constructor calls Fresh() ahead of
    ''' every test.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>A further registration of the given time, copied from BH_1 under a new number.</summary>
    Private Sub Copy(ByVal hybh As String, ByVal hysj As Date)
        ' Copies every column of BH_1 except the number, the meeting time and cjr. cjr is written
        ' as '' so the copy has no participants. The time is formatted to the minute, so seconds
        ' in hysj are dropped. If BH_1 does not exist yet, nothing is inserted.
        Sql("insert into dj_hydjb (hybh, czybm, czrq, hymc, tzdw, tzfs, hynr, jhr, ldhm, hysj, hydz, zcld, ldps, pssj, cjr, zfrq, xgrq) " &
            "select '" & hybh & "', czybm, czrq, hymc, tzdw, tzfs, hynr, jhr, ldhm, '" & Format(hysj, "yyyy-MM-dd HH:mm") & "', hydz, zcld, ldps, pssj, '', zfrq, xgrq from dj_hydjb where hybh = 'BH_1'")
    End Sub

    <Fact>
    Public Sub TodaysMeetingsListRefreshFoldScrollAndOpen()
        Staff()
        Dim main As hydjmain = Login()
        Registered(main, Today.AddHours(14), "张三")
        Copy("BH_2", Today.AddDays(1).AddHours(9))
        Copy("BH_3", Today.AddHours(16))
        Sql("update dj_hydjb set zfrq = now() where hybh = 'BH_3'")
        ' Count the messages before the tile is clicked; the later equality shows that opening the
        ' list raised no message box.
        Dim shown As Integer = Messages.Count
        Click(main.PictureBox11)
        Pump()
        Assert.Equal(shown, Messages.Count)
        Dim l As hydjlist2 = Forms.hydjlist2
        Assert.True(l.Visible)
        ' The list window is placed directly under the main window.
        Assert.Equal(main.Top + main.Height, l.Top)
        ' Label1 counts today's meetings. BH_1 (14:00 today) and the voided BH_3 (16:00 today)
        ' give 2, and BH_2 is tomorrow. So voided meetings stay in this list and are counted.
        Assert.Equal("2", l.Label1.Text)
        Assert.Equal({"BH_1", "BH_3"}, l.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(s) s).ToArray())
        ' Looks up a row by its meeting number in column 0 and returns its row colour, so the
        ' check does not depend on row order.
        Dim colour = Function(hybh As String) l.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = hybh).DefaultCellStyle.BackColor
        Assert.Equal(Color.LightSeaGreen, colour("BH_1"))
        Assert.Equal(Color.IndianRed, colour("BH_3"))
        ' PictureBox4 stays hidden while only two rows are listed.
        Assert.False(l.PictureBox4.Visible)
        ' Adds six more meetings today at 08:04 to 08:09. The refresh should then count 2 + 6 = 8.
        For i As Integer = 4 To 9
            Copy("BH_" & i, Today.AddHours(8).AddMinutes(i))
        Next
        Click(l.PictureBox2)
        Assert.Equal("8", l.Label1.Text)
        Assert.True(l.PictureBox4.Visible AndAlso l.PictureBox4.Enabled)
        ' PictureBox6 folds the window: Panel1 hides and the window shrinks to Panel2's height. A
        ' second click restores the height to both panels together.
        Click(l.PictureBox6)
        Assert.False(l.Panel1.Visible)
        Assert.Equal(l.Panel2.Height, l.Height)
        Click(l.PictureBox6)
        Assert.Equal(l.Panel1.Height + l.Panel2.Height, l.Height)
        ' Makes BH_1 the current row, because the double-click opens whichever row is current.
        l.DataGridView1.CurrentCell = l.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "BH_1").Cells(0)
        MouseDoubleClick(l.DataGridView1)
        Pump()
        Assert.True(Forms.hydjnew.Visible)
        Assert.Equal("BH_1", Forms.hydjnew.hybhLabel.Text)
        ' The opened registration shows BH_1's participant, so the window loaded the saved meeting
        ' and not a blank form.
        Assert.Equal("张三", Forms.hydjnew.cjrbox.Text)
        ' The context-menu SMS item opens hydjsms for the same selection.
        l.短信提醒ToolStripMenuItem.PerformClick()
        Pump()
        Assert.True(Forms.hydjsms.Visible)
    End Sub

    ''' <summary>A cell the Excel stand-in shows in its window, by row and column from 1; Nothing past the end.</summary>
    Private Shared Function ExcelCell(ByVal row As Integer, ByVal column As Integer) As Object
        ' Takes the last open window titled "Excel", which is the most recent export. Its first
        ' control holds the exported sheet as a grid.
        Dim w As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Text = "Excel")
        Dim g As DataGridView = CType(w.Controls(0), DataGridView)
        ' Rows and columns count from 1, as in a spreadsheet, so a position past either count
        ' returns Nothing. The register test uses this to prove no fourth row exists.
        If row > g.RowCount OrElse column > g.ColumnCount Then Return Nothing
        ' The DataGridView indexer takes the column first and then the row, so both are shifted to
        ' 0-based indexes in that order.
        Return g(column - 1, row - 1).Value
    End Function

    ''' <summary>Sets the grid's current row to the meeting's and selects it alone.</summary>
    Private Shared Sub SelectMeeting(ByVal g As DataGridView, ByVal hybh As String, ByVal column As Integer)
        For Each r As DataGridViewRow In g.Rows
            ' Every row is visited, so any earlier selection is cleared and only rows matching the
            ' number stay selected. If no row matches, nothing is selected and the current cell is
            ' left as it was.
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
        ' BH_2 gets a searchable name and an operation date ten days back. The default search
        ' leaves it out until DateTimePicker1 is moved 30 days back.
        Sql("update dj_hydjb set hymc = '预算工作会议', czrq = now() - interval '10 days' where hybh = 'BH_2'")
        ' A queued reminder (fszt 0) for BH_1, used to check what voiding does to pending SMS.
        Sql("insert into dj_dxtz (rwid, hybh, czybm, czrq, jsr, jsrsj, dxnr, fszt) values (1, 'BH_1', 1, now(), '张三', '13800000001', '提醒', 0)")
        Click(main.PictureBox8)
        Pump()
        Dim l As hydjlistmainxg = Forms.hydjlistmainxg
        Dim shown = Function() l.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
        Assert.Equal({"BH_1"}, shown())
        l.DateTimePicker1.Value = Today.AddDays(-30)
        Click(l.PictureBox2)
        ' With the wider date range both meetings are listed, and the assertion fixes their order:
        ' BH_2 first.
        Assert.Equal({"BH_2", "BH_1"}, shown())
        l.TextBox1.Text = "预算"
        Click(l.PictureBox2)
        Assert.Equal({"BH_2"}, shown())
        ' ComboBox2 picks the field that TextBox1 searches. BH_2 was copied with an empty cjr, so
        ' searching participants for 张三 finds BH_1 only.
        l.ComboBox2.SelectedItem = "参加人"
        l.TextBox1.Text = "张三"
        Click(l.PictureBox2)
        Assert.Equal({"BH_1"}, shown())
        ' Index 0 of ComboBox2 with empty text clears the field filter before the date mode is
        ' switched.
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
        ' Closes the registration window opened by the double-click before the list is used again.
        Click(Forms.hydjnew.PictureBox3)
        ' The row is selected again before PictureBox6 is clicked, because the void works on the
        ' selected rows; the message reports how many it voided.
        SelectMeeting(l.DataGridView1, "BH_1", 1)
        Click(l.PictureBox6)
        Assert.Contains("成功作废了  1 个会议登记！", Messages)
        ' czybm_zf holds the voiding operator's code as text, here "1".
        Assert.Equal("1", Sql("select czybm_zf from dj_hydjb where hybh = 'BH_1'"))
        ' The queued reminder moves from 0 to -3 when its meeting is voided.
        Assert.Equal(-3, Sql("select fszt from dj_dxtz"))
        ' No active tasks remain (active rows carry zfrq 9999-12-31), so the participant's task
        ' was closed too.
        Assert.Equal(0L, Sql("select count(*) from dj_task where zfrq = '9999-12-31'"))
        ' The voided meeting stays listed and is painted red.
        Assert.Equal(Color.Red, l.DataGridView1.Rows(0).DefaultCellStyle.BackColor)
        ' In the export, row 1 holds the title and row 2 the headers, and the data starts at row
        ' 3. The meeting number sits in column 2 and the meeting name in column 6.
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
        ' BH_2 gets a distinct notifying unit to search for, and BH_3 is voided.
        Sql("update dj_hydjb set tzdw = '县财政局' where hybh = 'BH_2'; update dj_hydjb set zfrq = now() where hybh = 'BH_3'")
        main.会议登记清册ToolStripMenuItem.PerformClick()
        Pump()
        Dim l As hydjlistmain = Forms.hydjlistmain
        Dim shown = Function() l.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
        ' Unlike hydjlist2, this register leaves out the voided BH_3.
        Assert.Equal({"BH_2", "BH_1"}, shown())
        l.ComboBox2.SelectedItem = "通知单位"
        l.TextBox1.Text = "财政"
        Click(l.PictureBox2)
        Assert.Equal({"BH_2"}, shown())
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Width"))
        ' The export writes only what the search left in the grid: one data row, so row 4 is
        ' empty.
        Click(l.PictureBox6)
        Assert.Equal("会议登记清册", ExcelCell(1, 1))
        Assert.Equal("通知单位", ExcelCell(2, 5))
        Assert.Equal("县财政局", ExcelCell(3, 5))
        Assert.Null(ExcelCell(4, 1))
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr = '管理员导出会议登记情况表'"))
        ' A search that finds nothing leaves the grid empty, and the export then refuses with a
        ' message instead of writing a sheet.
        l.TextBox1.Text = "教育"
        Click(l.PictureBox2)
        Click(l.PictureBox6)
        Assert.Contains("无查询结果，请确认。", Messages)
    End Sub

    <Fact>
    Public Sub LayoutWindowTemplatesOffsetsSavePreviewAndTestPrint()
        ' No staff are needed; the layout window works without any meeting.
        Dim main As hydjmain = Login()
        main.会议单格式设置ToolStripMenuItem.PerformClick()
        Pump()
        Dim p As hydjprntest1 = Forms.hydjprntest1
        Assert.True(p.Visible)
        ' Positions are stored in millimetres and scaled by 3.93701 per mm. Template 1 puts Label4
        ' at 155 × 3.93701 = 610.24 → 610 and 30 × 3.93701 = 118.11 → 118.
        Assert.Equal(New Point(CInt(155 * 3.93701), CInt(30 * 3.93701)), p.Label4.Location)
        Assert.False(p.Label14.Visible)
        ' RadioButton3 selects a template that shows Label14 and Label15 and moves Label13 to 174
        ' mm: 685.04 → 685.
        p.RadioButton3.Checked = True
        Pump()
        Assert.True(p.Label14.Visible)
        Assert.True(p.Label15.Visible)
        Assert.Equal(CInt(174 * 3.93701), p.Label13.Top)
        ' RadioButton2 (template 2) shows Label14 but hides Label15.
        p.RadioButton2.Checked = True
        Pump()
        Assert.True(p.Label14.Visible)
        Assert.False(p.Label15.Visible)
        Assert.Equal(CInt(155 * 3.93701), p.Label10.Left)
        ' Dragging moves Label4 by 40 and 120 screen units, from (610, 118) to (650, 238).
        Drag(p.Label4, 40, 120)
        Assert.Equal(New Point(CInt(155 * 3.93701) + 40, CInt(30 * 3.93701) + 120), p.Label4.Location)
        ' Saving records template 2 as the chosen layout in the hyddygs setting. It also writes
        ' the operator's own bm_dygs row.
        Click(p.Button1)
        Assert.Contains("打印格式保存成功。", Messages)
        Assert.Equal(2, Global.会议管理系统.My.MySettings.Default("hyddygs"))
        Dim row As DataRow = Rows("select * from bm_dygs where czybm = 1").Rows(0)
        Assert.Equal(2, row("dygsbm"))
        ' The saved position is converted back to millimetres. 650 / 3.93701 = 165.10 → 165 and
        ' 238 / 3.93701 = 60.45 → 60.
        Assert.Equal(CInt((CInt(155 * 3.93701) + 40) / 3.93701), row("c4x"))
        Assert.Equal(CInt((CInt(30 * 3.93701) + 120) / 3.93701), row("c4y"))
        ' The shared row of template 2 (czybm 0) keeps its c4y of 30, so the save touched only the
        ' operator's row.
        Assert.Equal(30, Sql("select c4y from bm_dygs where dygsbm = 2 and czybm = 0"))
        ' NumericUpDown1 and NumericUpDown2 shift the layout by whole units. Here Label4 lands at
        ' 165 mm → 650, plus 1, giving 651, and at 60 mm → 236, minus 1, giving 235.
        p.NumericUpDown1.UpButton()
        p.NumericUpDown2.DownButton()
        Pump()
        Assert.Equal(New Point(CInt(CInt(row("c4x")) * 3.93701) + 1, CInt(CInt(row("c4y")) * 3.93701) - 1), p.Label4.Location)
        ' Both offsets are reset to 0 so the preview draws at the saved millimetres.
        p.NumericUpDown1.Value = 0
        p.NumericUpDown2.Value = 0
        Pump()
        Dim page As Bitmap = Nothing
        ' The handler is armed before Button2 is clicked, because the preview is modal and the
        ' test can only act from inside its message loop.
        WhenShown(Of PrintPreviewDialog)(Sub(d)
                                             page = New Bitmap(PreviewPage(d))
                                             d.Close()
                                         End Sub)
        Click(p.Button2)
        Assert.NotNull(page)
        ' The preview has ink at the saved (165, 60) mm and none at the template's default (155,
        ' 30).
        Assert.True(Ink(page, CInt(row("c4x")), CInt(row("c4y"))))
        Assert.False(Ink(page, 155, 30))
        Dim pages As Integer = 0
        ' Counts PrintPage events, so the test print is shown to produce exactly one page.
        AddHandler p.PrintDoc.PrintPage, Sub() pages += 1
        Click(p.Button4)
        Pump()
        Assert.Equal(1, pages)
        Click(p.Button3)
        ' With template 2's rows deleted, the layout window still opens.
        Sql("delete from bm_dygs where dygsbm = 2")
        main.会议单格式设置ToolStripMenuItem.PerformClick()
        Pump()
        Assert.True(Forms.hydjprntest1.Visible)
    End Sub
End Class
