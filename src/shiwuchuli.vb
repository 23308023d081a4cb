''' <summary>
''' Edits one dj_swdjb record chosen through curselectswbh: Load fills the lookup lists, then
''' showswdj copies the stored row and its dj_swblqkb entries into the controls. Save, void,
''' restore, close and SMS handlers copy the controls into the tmp fields and run OleDb commands on
''' oleDbConnection1, with SQL text picked by sjklx. A new record is inserted by saveswdj; an
''' existing one is updated, and a changed blqx or blry rebuilds its dj_task reminders.
''' PictureBox7/PictureBox17 visibility mirrors the voided state, djnrxgbj drives save prompts, and
''' printing carries unprinted text between PrintPage calls in nextpagestr and nextpagestr1.
''' </summary>
Public Class shiwuchuli
    ''' <summary>
    ''' Shared by both drag handler sets, the form's title pictures and the person panel, so only
    ''' one drag can be in progress at a time.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' Offset of the cursor from the dragged object's top-left corner, taken on MouseDown and
    ''' subtracted on each MouseMove so the object follows the cursor without jumping.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer
    ''' <summary>
    ''' Every TextChanged handler sets this, including when code fills the boxes, so showswdj, the
    ''' save paths and the reset button clear it after their own assignments.
    ''' </summary>
    Dim djnrxgbj As Boolean = False    '登记内容修改标记
    Dim zfhfhybh As String
    Public printers As New System.Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' The print button attaches its PrintPage handler to this document at click time, while
    ''' preview uses PrintDocument1, which reaches the same handler through its Handles clause.
    ''' </summary>
    Public WithEvents PrintDoc As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Counts continuation pages of the overflow from nextpagestr so each extra page can show its
    ''' number in the heading.
    ''' </summary>
    Dim nextpage As Integer = 0    '附加打印页码
    ''' <summary>
    ''' Holds the part of the activity text that did not fit on the previous page; while it or
    ''' nextpagestr1 is non-empty, the next PrintPage call prints only continuation pages.
    ''' </summary>
    Dim nextpagestr As String = ""
    ''' <summary>
    ''' Counts continuation pages of the overflow from nextpagestr1 and is reset to 0 once that text
    ''' is used up.
    ''' </summary>
    Dim nextpage1 As Integer = 0    '附加打印页码
    ''' <summary>
    ''' Holds the part of the content text that did not fit in its box on the previous page.
    ''' </summary>
    Dim nextpagestr1 As String = ""

    ''' <summary>
    ''' Snapshot of the controls taken at the start of save, print and SMS; saveswdj reads these
    ''' fields instead of the controls, so PictureBox8_Click must fill them before calling it.
    ''' </summary>
    Dim tmpswmc As String
    Dim tmpswbh As String
    Dim tmpswly As String
    Dim tmpswlx As String
    Dim tmpblqx As String
    Dim tmpswnr As String
    Dim tmpblyq As String
    Dim tmpblry As String
    Dim tmpblqk As String
    Dim tmpczrq As String
    Dim tmpdjry As String

    ''' <summary>
    ''' Each MouseEnter/MouseLeave pair in this form swaps its picture between two resource images
    ''' to give a hover effect; they hold no other state.
    ''' </summary>
    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        '关闭窗口
        Me.Close()
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.btu人员选择
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.btu人员选择0
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.btu打印1
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.btu打印0
    End Sub

    Private Sub PictureBox7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.BackgroundImage = My.Resources.btu作废1
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.BackgroundImage = My.Resources.btu作废0
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.btusave2
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.btusave1
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.btu办结1

    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.btu办结
    End Sub
    ''' <summary>
    ''' Example: with the cursor at screen X 500 and the form's Left at 300, mousex becomes 200, so
    ''' moving the cursor to 550 later puts Left at 350.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown, PictureBox4.MouseDown, PictureBox22.MouseDown
        drag = True  '标记鼠标按下控件，可移动窗体
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left     '获取鼠标位置
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub


    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox4.MouseMove, PictureBox22.MouseMove
        If drag Then  '可移动窗体
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
            ' dragwithhydjlist is true only while the form's top-left corner lies in a band around
            ' hydjmain, from one form height above it to its bottom edge and from one form width
            ' left of it to its right edge.
            If (Me.Top > hydjmain.Top - Me.Height And Me.Top <= hydjmain.Top + hydjmain.Height And Me.Left >= hydjmain.Left - Me.Width And Me.Left <= hydjmain.Left + hydjmain.Width) Then
                dragwithhydjlist = True
            Else
                dragwithhydjlist = False
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp, PictureBox4.MouseUp, PictureBox22.MouseUp
        drag = False  '标记鼠标松开
    End Sub
    ''' <summary>
    ''' Appends one item per bm_swlx row in lxid order without clearing the list first, so it is
    ''' called once, from Load, before showswdj looks up the stored swlx in it.
    ''' </summary>
    Private Sub getswlx()
        '获取事务类型并显示到组合框
        Dim comm As New OleDb.OleDbCommand
        Try
            conntosql()
            comm.Connection = oleDbConnection1
            comm.CommandText = "select * from bm_swlx   order by lxid"
            Dim read As OleDb.OleDbDataReader = comm.ExecuteReader
            If read.HasRows Then
                While read.Read()
                    swlxbox.Items.Add(Trim(read("swlx")))
                End While
            End If
            read.Close()
            ' With an empty bm_swlx table this throws, and the catch below reports it in a message
            ' box.
            swlxbox.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the person panel with its checks matching blrybox: all items are unchecked, then each
    ''' item equal to one of the comma-separated names is checked.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        '显示办理人员
        Dim a As Integer
        Dim b As Integer
        Dim tmpry() As String
        Dim m As Integer
        Try
            tmpblry = Trim(blrybox.Text)
            ' Example: blrybox "A,B" gives {"A","B"}, and the list item "      A" still matches
            ' because both sides are trimmed before comparing.
            tmpry = Split(tmpblry, ",")
            m = UBound(tmpry)
            For a = 0 To ryxzdgv.Items.Count() - 1
                ryxzdgv.SetItemChecked(a, False)
            Next
            For a = 0 To ryxzdgv.Items.Count() - 1
                For b = 0 To m
                    If Trim(ryxzdgv.Items.Item(a).ToString) = Trim(tmpry(b)) Then
                        ryxzdgv.SetItemChecked(a, True)
                        Exit For
                    End If
                Next
            Next

            ' Shown last, so if anything above throws, the error is swallowed and the panel stays
            ' hidden.
            ryxzGroupBox.Visible = True
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Loads the record whose swbh equals curselectswbh, joined to bm_czy for the operator name,
    ''' then appends its dj_swblqkb entries to swblqkbox.
    ''' </summary>
    Private Sub showswdj()
        Dim mysql As String
        Dim comm As New OleDb.OleDbCommand
        Try
            conntosql()
            comm.Connection = oleDbConnection1
            comm.CommandText = "select b.swid,b.swbh,b.swmc,b.czrq,a.czy,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,b.zfrq  from bm_czy a,dj_swdjb b where a.czybm=b.czybm and b.swbh = ?"
            ' OleDb binds ? placeholders by position, so the parameter name is only a label; the
            ' order of AddWithValue calls is what matters.
            comm.Parameters.AddWithValue("@swbh", curselectswbh)
            Dim read As OleDb.OleDbDataReader = comm.ExecuteReader
            If read.HasRows Then
                read.Read()
                swbhLabel.Text = read("swbh")
                swmcbox.Text = read("swmc")
                swlybox.Text = read("swly")
                swnrbox.Text = read("swnr")
                blyqbox.Text = read("blyq")
                ' FindString matches by prefix and returns -1 when nothing matches, which leaves
                ' the type box with no selection.
                swlxbox.SelectedIndex = swlxbox.FindString(read("swlx"))
                blrybox.Text = read("blry")
                blqxbox.Value = read("blqx")
                djrqLabel.Text = Format(read("czrq"), "yyyy-MM-dd")
                czyLabel.Text = read("czy")
                ' The zfrq value 9999-12-31 marks a record that is not voided: then the void
                ' button is shown, otherwise the restore button, which also makes the save button
                ' refuse to save.
                If Format(read("zfrq"), "yyyy-MM-dd") = "9999-12-31" Then
                    PictureBox7.Visible = True
                    PictureBox17.Visible = False
                Else
                    PictureBox17.Visible = True
                    PictureBox7.Visible = False
                End If

            End If
            read.Close()


            ' Both dialects select the same entries, only those whose zfrq is still in the future,
            ' ordered by xh; getdate() and now are the server and Access forms of the current
            ' time.
            If sjklx = "sql" Then mysql = "select b.xh,b.czrq,a.czy,b.blqk   from bm_czy a,dj_swblqkb b where b.zfrq>getdate() and a.czybm=b.czybm and b.swbh = ? order by b.xh"
            If sjklx = "access" Then mysql = "select b.xh,b.czrq,a.czy,b.blqk   from bm_czy a,dj_swblqkb b where b.zfrq>now and a.czybm=b.czybm and b.swbh = ?  order by b.xh"
            comm.CommandText = mysql
            ' The command object is reused, so the earlier swbh parameter is cleared before it is
            ' added again for the new query.
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@swbh", curselectswbh)
            read = comm.ExecuteReader
            If read.HasRows Then
                While read.Read()
                    ' Each entry is appended as a "#  operator  #  date" line, then its text and a
                    ' blank line, after whatever swblqkbox already holds.
                    swblqkbox.Text = swblqkbox.Text + "#  " & read("czy") & "  #  " & read("czrq") & vbCrLf & read("blqk") & vbCrLf & vbCrLf
                End While
            End If
            read.Close()
            ' Must run after all the assignments above, because each of them raised TextChanged
            ' and set the flag.
            djnrxgbj = False   '数据显示完毕后为登记内容未修改状态
        Catch ex As Exception
            MsgBox("显示事务信息出错。" & ex.Message.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Clearing the shared key makes the next opening of this form start as a new, empty record,
    ''' because Load only calls showswdj when curselectswbh is non-empty.
    ''' </summary>
    Private Sub shiwuchuli_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        curselectswbh = ""
    End Sub
    ''' <summary>
    ''' The order matters: getswlx fills the type list before showswdj selects a stored type in it,
    ''' and swbhLabel is read only after showswdj has filled it.
    ''' </summary>
    Private Sub shiwuchuli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '设置窗体大小和位置

            setwinpostion(Me)

            '设置登记人员
            swbhLabel.Text = ""
            czyLabel.Text = czy_qj
            '设置时间作标题
            djrqLabel.Text = Format(Now(), "yyyy-MM-dd")
            '设置事务类型
            getswlx()
            ' Defaults for a new record; showswdj swaps these two buttons when the stored record
            ' is voided.
            PictureBox17.Visible = False
            PictureBox7.Visible = True
            '显示当前事务单信息
            If curselectswbh <> "" Then
                showswdj()
            End If

            ' Timer1_Tick raises Opacity by 0.1 every 100 ms, so a fade from 0 to fully opaque
            ' takes about ten ticks, one second.
            Timer1.Interval = 100
            Timer1.Enabled = True
            ryxzGroupBox.Visible = False

            '设置人员选择组件
            getryxzdgv()
            '设置人员选择部门组件
            getbmlist()
            '设置人员群组选择组件
            getqzlist()

            tmpswbh = Trim(swbhLabel.Text)
            ' Without the swxgqxbj right, the header fields of an existing record are locked; the
            ' white background keeps read-only boxes looking like normal ones.
            If swxgqxbj = False And tmpswbh <> "" Then
                swmcbox.ReadOnly = True
                swmcbox.BackColor = Color.White

                swlybox.ReadOnly = True
                swlybox.BackColor = Color.White
                swnrbox.ReadOnly = True
                swnrbox.BackColor = Color.White
                blyqbox.ReadOnly = True
                blyqbox.BackColor = Color.White
                blqxbox.Enabled = False

            End If
            ' Only a new record gets an editable activity box here; for a stored record the box
            ' shows history and becomes editable on double-click.
            If tmpswbh = "" Then swblqkbox.ReadOnly = False

            '显示短信接收来的事务登记信息
            If dxjszswdjbj = 1 Then
                dxjszswdjbj = 0
                swmcbox.Text = dxxs.Label3.Text + "短信事务"
                swlybox.Text = dxxs.Label1.Text
                swnrbox.Text = dxxs.TextBox1.Text
            End If
            If dxjszswdjbj = 2 Then
                dxjszswdjbj = 0
                swmcbox.Text = dxxscxbb.Label3.Text + "短信事务"
                swlybox.Text = dxxscxbb.Label1.Text
                swnrbox.Text = dxxscxbb.TextBox1.Text
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Disables itself once Opacity reaches 1, so the timer only runs during the fade-in.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '窗体淡入时间事件代码
        If Me.Opacity < 1 Then
            Me.Opacity += 0.1
        Else
            Timer1.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Hides the panel without touching blrybox, discarding any check changes; PictureBox10 is the
    ''' button that applies them.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        '关闭人员选择窗口
        ryxzGroupBox.Visible = False

    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        '关闭人员选择窗口
        ryxzGroupBox.Visible = False

    End Sub

    ''' <summary>
    ''' Joins the trimmed text of every checked item with commas into blrybox, in list order.
    ''' Department rows are plain names in the same list, so a checked department adds its own name
    ''' too: checked "D", "      A", "      B" gives "D,A,B".
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        '加载人员选择
        Dim blry As String
        Dim b As Integer
        ryxzGroupBox.Visible = False

        Try
            For b = 0 To ryxzdgv.CheckedItems.Count() - 1
                ' blry starts as Nothing, and Nothing = "" is true in VB, so the first item is
                ' stored without a leading comma.
                If blry = "" Then
                    blry = Trim(ryxzdgv.CheckedItems.Item(b).ToString)
                Else
                    blry = blry & "," & Trim(ryxzdgv.CheckedItems.Item(b).ToString)
                End If
            Next
            blrybox.Text = Trim(blry)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the person list from a union of department rows (czybm -1) and active person rows
    ''' with a bmid other than 0. Person names get six leading spaces, and the rows are sorted by
    ''' bmid then px to group each department's people together.
    ''' </summary>
    Private Sub getryxzdgv()
        Dim mysql As String
        Dim ryadp As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim cmd As OleDb.OleDbCommand
        Dim b As Integer
        mysql = "select bmid,-1,a.bmmc,a.px from bm_bm a where a.qybj=1 union select a.bmid,a.czybm,'      ' + a.czy,a.px+a.bmid from bm_czy a where a.qybj=1 and a.bmid<>0 order by bmid,px"
        Try
            conntosql()
            cmd = New OleDb.OleDbCommand(mysql, oleDbConnection1)
            ryadp.SelectCommand = cmd
            ryadp.Fill(ds, "ry")
            dt = ds.Tables("ry")
            ryxzdgv.Items.Clear()
            For b = 0 To dt.Rows.Count - 1
                ' Only the display text in column 2 is kept; other code matches items by this
                ' trimmed text, so names must be unique to be matched correctly.
                ryxzdgv.Items.Add(dt.Rows(b).Item(2).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Voids the shown record after a Yes/No prompt, then cancels its pending messages and tasks
    ''' when checkhydj allows. An empty swbhLabel does nothing.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Dim mysql As String
        Dim myyn As MsgBoxResult
        Dim i As Integer
        If Trim(swbhLabel.Text) = "" Then
        Else
            ' The update only touches a record created by the current operator that is neither
            ' voided (-1) nor closed (10) and whose zfrq is still in the future; the affected-row
            ' count shows whether those conditions held.
            If sjklx = "sql" Then mysql = "update dj_swdjb set ztbj=-1,zfrq= getdate() ,czybm_zf=" & czybm_qj & " where czybm=" & czybm_qj & " and  ztbj<>-1 and ztbj<>10 and zfrq>getdate() and swbh=?"
            If sjklx = "access" Then mysql = "update dj_swdjb set ztbj=-1,zfrq= Now ,czybm_zf=" & czybm_qj & " where czybm=" & czybm_qj & " and  ztbj<>-1 and  ztbj<>10 and zfrq>Now and swbh=?"
            myyn = MsgBox("是否作废编号（" & swbhLabel.Text & "）事务登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
            If myyn = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim comm As New OleDb.OleDbCommand
            Try
                conntosql()
                comm.Connection = oleDbConnection1
                comm.CommandText = mysql
                comm.Parameters.AddWithValue("@swbh", Trim(swbhLabel.Text))
                i = comm.ExecuteNonQuery()
                If i <= 0 Then
                    MsgBox("事务登记编号" & swbhLabel.Text & "作废失败！", MsgBoxStyle.Information, "操作提示")
                    Exit Sub
                End If


                '如果会议手工流程成立，作废通知任务和短信通知
                If checkhydj(Trim(swbhLabel.Text), 1) Then
                    mysql = "update dj_dxtz set fszt=-3  where fszt>=-1 and fszt<=0 and hybh=?"
                    comm.CommandText = mysql
                    comm.Parameters.Clear()
                    comm.Parameters.AddWithValue("@hybh", Trim(swbhLabel.Text))
                    comm.ExecuteNonQuery()
                End If
                ' With checkhydj mode 2, dj_task rows still carrying the 9999-12-31 zfrq get the
                ' current time and the voiding operator.
                If checkhydj(Trim(swbhLabel.Text), 2) Then
                    If sjklx = "sql" Then mysql = "update dj_task set zfrq= getdate() ,czybm_zfr=" & czybm_qj & " where zfrq='9999-12-31' and hybh=?"
                    If sjklx = "access" Then mysql = "update dj_task set zfrq= Now ,czybm_zfr=" & czybm_qj & " where zfrq=cdate('9999/12/31') and hybh=?"
                    comm.CommandText = mysql
                    comm.Parameters.Clear()
                    comm.Parameters.AddWithValue("@hybh", Trim(swbhLabel.Text))
                    comm.ExecuteNonQuery()
                End If
                ' The buttons are swapped only after the update succeeded, so the visible state
                ' matches the stored one.
                PictureBox7.Visible = False
                PictureBox17.Visible = True
                MsgBox("事务登记编号" & swbhLabel.Text & "作废成功。", MsgBoxStyle.Information, "操作提示")
                writetolog(czy_qj & "作废事务登记表" & swbhLabel.Text)
            Catch ex As Exception
                MsgBox("作废出错。" & ex.Message.ToString & ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the form. With no stored row for the current swbh, as for a new record whose swbhLabel
    ''' is empty, it inserts through saveswdj; otherwise it updates the row and, when the deadline
    ''' or people changed, replaces the reminder tasks.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        '保存数据
        Dim comm, comm1 As New OleDb.OleDbCommand
        Dim myread As OleDb.OleDbDataReader
        Dim myoldblqx As String
        Dim myyn As MsgBoxResult
        Dim mysql, dxnr, swblqk As String
        Dim myoldblry As String
        Dim data_loop As Integer
        Dim blqk_date As Date

        ' The restore button is visible exactly when the record is voided, so its visibility is
        ' used here as the voided flag.
        If PictureBox17.Visible Then
            MsgBox("已作废不能保存，请恢复状态后再保存！", MsgBoxStyle.Exclamation, "保存提示")
            Exit Sub
        Else
            tmpswbh = Trim(swbhLabel.Text)
            tmpswmc = Trim(swmcbox.Text)
            ' Now is stored into a String, so tmpczrq holds the date as text in the current
            ' culture's format.
            tmpczrq = Now
            tmpswly = Trim(swlybox.Text)
            tmpswlx = Trim(swlxbox.Text)
            tmpswnr = Trim(swnrbox.Text)
            tmpblyq = Trim(blyqbox.Text)
            tmpblry = Trim(blrybox.Text)
            tmpblqx = Trim(blqxbox.Text)
            tmpblqk = Trim(swblqkbox.Text)
            ' Name and content are the only required fields; any others may be saved empty.
            If tmpswmc = "" Or tmpswnr = "" Then
                MsgBox("事务名称和内容不能为空！", MsgBoxStyle.Exclamation, "提示信息")
                Exit Sub
            End If
            Try
                conntosql()
                comm.Connection = oleDbConnection1
                comm.CommandText = "select * from dj_swdjb where swbh=?"
                comm.Parameters.AddWithValue("@swbh", tmpswbh)
                myread = comm.ExecuteReader
                If Not myread.HasRows Then   '新增
                    myyn = MsgBox("请确认是否保存？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示信息")
                    If myyn = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    '保存数据
                    saveswdj()
                Else   '更新
                    myread.Read()     '读取原登记内容

                    ' The stored deadline is formatted as "yyyy-MM-dd HH:mm" so it can be compared
                    ' as text with blqxbox.Text, which the reset button also sets in that format.
                    myoldblqx = Format(myread("blqx"), "yyyy-MM-dd HH:mm")
                    myoldblry = Trim(myread("blyq"))
                    dxnr = Trim(myread("swmc"))
                    ' swblqk here holds the stored blry value and is compared below with tmpblry
                    ' to detect a change of people.
                    swblqk = Trim(myread("blry"))

                    ' A ztbj of 10, set by the close button, blocks every later edit of the
                    ' record.
                    If myread("ztbj") = 10 Then    '已办结事务单不能修改
                        MsgBox("该事务登记已办结不能修改，请核对！", MsgBoxStyle.Exclamation, "提示信息")
                        Exit Sub
                    End If

                    ' Both dialects use the same statement; the eight parameters below are added
                    ' in the order of the ? placeholders, ending with swbh for the WHERE clause.
                    If sjklx = "sql" Then mysql = "update dj_swdjb set swmc=?,swly=?,swlx=?,swnr=?,blyq=?,blry=?,blqx=? where swbh=?"
                    If sjklx = "access" Then mysql = "update dj_swdjb set swmc=?,swly=?,swlx=?,swnr=?,blyq=?,blry=?,blqx=? where swbh=?"
                    comm1.Connection = oleDbConnection1
                    comm1.CommandText = mysql
                    comm1.Parameters.AddWithValue("@swmc", tmpswmc)
                    comm1.Parameters.AddWithValue("@swly", tmpswly)
                    comm1.Parameters.AddWithValue("@swlx", tmpswlx)
                    comm1.Parameters.AddWithValue("@swnr", tmpswnr)
                    comm1.Parameters.AddWithValue("@blyq", tmpblyq)
                    comm1.Parameters.AddWithValue("@blry", tmpblry)
                    comm1.Parameters.AddWithValue("@blqx", tmpblqx)
                    comm1.Parameters.AddWithValue("@swbh", tmpswbh)
                    comm1.ExecuteNonQuery()
                    ' Reminders are rebuilt only when the deadline text or the people string
                    ' differs from the stored one; other edits leave existing tasks alone.
                    If Not (myoldblqx = tmpblqx) Or Not (swblqk = tmpblry) Then
                        If sjklx = "sql" Then mysql = "update dj_task set czybm_zfr=" & czybm_qj & ",zfrq=GETDATE()  where zfrq>GETDATE() and hybh=?"
                        If sjklx = "access" Then mysql = "update dj_task set czybm_zfr=" & czybm_qj & ",zfrq=Now  where zfrq>  Now and hybh=?"

                        '如果会议手工流程成立，作废通知任务和短信通知
                        If checkhydj(Trim(swbhLabel.Text), 2) Then
                            comm1.CommandText = mysql
                            comm1.Parameters.Clear()
                            comm1.Parameters.AddWithValue("@hybh", tmpswbh)
                            comm1.ExecuteNonQuery()
                        End If

                        ' CDate throws on a deadline text it cannot parse, which ends up in the
                        ' catch at the end with the record update already done.
                        blqk_date = CDate(tmpblqx)
                        ' The template swtzglgs has each {placeholder} replaced by the current
                        ' field value to form the task text.
                        dxnr = swtzglgs    '通知管理记载的事务提醒内容
                        dxnr = Replace(dxnr, "{事务名称}", tmpswmc)
                        dxnr = Replace(dxnr, "{事务来源}", tmpswly)
                        dxnr = Replace(dxnr, "{办理期限}", tmpblqx)
                        dxnr = Replace(dxnr, "{事务内容}", tmpswnr)
                        dxnr = Replace(dxnr, "{办理要求}", tmpblyq)
                        dxnr = Replace(dxnr, "{办理人员}", tmpblry)
                        ' Finds the largest lead, from swtqtsbl days down to 0, whose reminder
                        ' date is not in the past. Example: swtqtsbl 3 and a deadline 2 days 1
                        ' hour away gives deadline-3 in the past, deadline-2 one hour ahead, so
                        ' data_loop ends at 2. If the deadline itself has passed, the loop
                        ' finishes with data_loop at -1.
                        For data_loop = swtqtsbl To 0 Step -1    '循环设置提醒时间
                            If blqk_date.AddDays(-data_loop) >= Now() Then Exit For

                        Next
                        ' Parameters go in placeholder order: hybh, then rwmc, then the person
                        ' names from addczyparams for the IN list.
                        comm1.Parameters.Clear()
                        comm1.Parameters.AddWithValue("@hybh", tmpswbh)
                        comm1.Parameters.AddWithValue("@rwmc", If(dxnr, ""))
                        Dim czyin As String = addczyparams(comm1, getstringczyxx(tmpblry))
                        ' Inserts one task per active bm_czy person whose name is in the list;
                        ' qsrq is the deadline minus data_loop days and zzrq one hour later.
                        ' Example: deadline 10:00 with data_loop 2 gives 10:00 two days earlier to
                        ' 11:00. The dates are written as text in the current culture's format.
                        If sjklx = "sql" Then mysql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq) select '" & Now() & "'," & czybm_qj & ",?,a.czy,a.sjhm,?,'" & blqk_date.AddDays(-data_loop) & "','" & blqk_date.AddDays(-data_loop).AddHours(1) & "','d',1,'9999-12-31' from bm_czy a where a.czy in(" & czyin & ")  and a.qybj=1 "
                        If sjklx = "access" Then mysql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq) select  Now," & czybm_qj & ",?,a.czy,a.sjhm,?,cdate('" & blqk_date.AddDays(-data_loop) & "'),cdate('" & blqk_date.AddDays(-data_loop).AddHours(1) & "'),'d',1,cdate('9999-12-31') from bm_czy a where a.czy in(" & czyin & ")  and a.qybj=1 "
                        comm1.CommandText = mysql
                        comm1.ExecuteNonQuery()
                    End If

                    ' swblqkbox is editable only for a new record or after a double-click cleared
                    ' it, so only newly typed text is stored as an entry; read-only history is
                    ' never inserted again.
                    If tmpblqk <> "" And Not swblqkbox.ReadOnly Then     '新增的办理情况

                        If sjklx = "sql" Then mysql = "insert into dj_swblqkb(swbh,czybm,czrq,zfrq,blqk) values(?," & czybm_qj & ",getdate(),'9999-12-31',?)"
                        If sjklx = "access" Then mysql = "insert into dj_swblqkb(swbh,czybm,czrq,zfrq,blqk) values(?," & czybm_qj & ",now,cdate('9999/12/31'),?)"
                        comm1.CommandText = mysql
                        comm1.Parameters.Clear()
                        comm1.Parameters.AddWithValue("@swbh", tmpswbh)
                        comm1.Parameters.AddWithValue("@blqk", tmpblqk)
                        comm1.ExecuteNonQuery()
                    End If
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示信息")
                    ' After saving, the box is refilled with the full history from getswblqk and
                    ' locked until the next double-click.
                    swblqkbox.Text = getswblqk(tmpswbh)    '保存后，放置所有办理情况在文本框
                    swblqkbox.ReadOnly = True
                    writetolog(czy_qj & "办理事务处理单" & tmpswbh)
                    djnrxgbj = False   '标记登记内容未修改状态

                End If

                myread.Close()

            Catch ex As Exception
                MsgBox("保存出错。" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints the shown record after two prompts, one to confirm and one to save first when
    ''' djnrxgbj is set.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        '打印事务办理单
        Dim myyn As MsgBoxResult
        If swbhLabel.Text = "" Then
            MsgBox("无需要打印的事务单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        myyn = MsgBox("是否打印单号（" & tmpswbh & "）事务单？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
        If myyn = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim myyn1 As MsgBoxResult
        If djnrxgbj = True Then
            myyn1 = MsgBox("登记内容已修改，是否保存？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "保存提示")
            If myyn1 = MsgBoxResult.Yes Then
                ' Invoke from the UI thread runs the save handler synchronously, so any save
                ' finishes before printing starts.
                Me.Invoke(New System.EventHandler(AddressOf PictureBox8_Click))
            End If
        End If

        Try
            ' Removing before adding keeps exactly one subscription from this button however many
            ' times it is clicked.
            RemoveHandler PrintDoc.PrintPage, AddressOf Me.PrintDocument1_PrintPage
            AddHandler PrintDoc.PrintPage, AddressOf Me.PrintDocument1_PrintPage
            PrintDoc.Print()
            writetolog(czy_qj & "打印事务办理单" & swbhLabel.Text)
        Catch ex As Exception
            MsgBox("打印单号（" & tmpswbh & "）事务办理单出错，请重新再试！" & ex.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub
    ''' <summary>
    ''' Runs once per printed page. A normal call draws the whole form from the bm_dygs layout;
    ''' while overflow text is pending, a call prints only continuation pages. The controls are read
    ''' again on every call.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        setprnunit(sender, e)
        Dim charsFitted, linesFilled As Integer
        Dim mycomm As New OleDb.OleDbCommand
        Dim myread As OleDb.OleDbDataReader
        Dim ismore As Boolean
        Dim wz_font_djjg, dwmc_font_y, bag_djry, bag_djry_y, bag_djrq, bag_djrq_y, bag_swbh, bag_swbh_y, bag_swmc, bag_swmc_y, bag_swlx, bag_swlx_y As Integer
        Dim bag_swly, bag_swly_y, bag_blqx, bag_blqx_y, bag_swnr, bag_swnr_y, bag_blyq, bag_blyq_y, bag_blry, bag_blry_y, bag_swblqk, bag_swblqk_y As Integer
        Dim wz_font_djr As Integer

        linesFilled = 0
        charsFitted = 0
        Dim gdFont As Font

        gdFont = New Font("宋体", 12)   '设置正文字体
        '设置登记内容
        tmpswbh = Trim(swbhLabel.Text)
        tmpswmc = Trim(swmcbox.Text)
        tmpczrq = djrqLabel.Text
        tmpswly = Trim(swlybox.Text)
        tmpdjry = czyLabel.Text
        tmpswlx = Trim(swlxbox.Text)
        tmpswnr = Trim(swnrbox.Text)
        tmpblyq = Trim(blyqbox.Text)
        tmpblry = Trim(blrybox.Text)
        tmpblqx = Trim(blqxbox.Text)
        tmpblqk = Trim(swblqkbox.Text)

        Try
            '从打印格式表中读取设定的位置等信息
            conntosql()
            mycomm.Connection = oleDbConnection1
            ' dygsbm 4 rows for czybm 0 or the current operator are sorted by czybm descending, so
            ' an operator-specific layout (with a positive czybm) is read before the shared one.
            mycomm.CommandText = "select * from bm_dygs where dygsbm=4 and (czybm=0 or czybm=" & czybm_qj & ") order by czybm desc"
            myread = mycomm.ExecuteReader
            If myread.HasRows Then
                myread.Read()
                wz_font_djr = myread("mb")

                ' Each stored coordinate is multiplied by 3.93701 and rounded to an Integer;
                ' example: a c1x of 20 gives 78.74, stored as 79.
                wz_font_djjg = myread("c1x") * 3.93701     '单位名称标题位置
                dwmc_font_y = myread("c1y") * 3.93701
                bag_djry = myread("c2x") * 3.93701     '登记人员位置
                bag_djry_y = myread("c2y") * 3.93701
                bag_djrq = myread("c3x") * 3.93701     '登记时间位置
                bag_djrq_y = myread("c3y") * 3.93701
                bag_swbh = myread("c4x") * 3.93701     '事务编号位置
                bag_swbh_y = myread("c4y") * 3.93701
                bag_swmc = myread("c5x") * 3.93701     '事务名称位置
                bag_swmc_y = myread("c5y") * 3.93701
                bag_swlx = myread("c6x") * 3.93701     '事务类型位置
                bag_swlx_y = myread("c6y") * 3.93701
                bag_swly = myread("c7x") * 3.93701     '事务来源位置
                bag_swly_y = myread("c7y") * 3.93701
                bag_blqx = myread("c8x") * 3.93701     '办理期限位置
                bag_blqx_y = myread("c8y") * 3.93701
                bag_swnr = myread("c9x") * 3.93701     '事务内容位置
                bag_swnr_y = myread("c9y") * 3.93701
                bag_blyq = myread("c10x") * 3.93701    '办理要求位置
                bag_blyq_y = myread("c10y") * 3.93701
                bag_blry = myread("c11x") * 3.93701    '办理人员位置
                bag_blry_y = myread("c11y") * 3.93701
                bag_swblqk = myread("c12x") * 3.93701  '办理情况位置
                bag_swblqk_y = myread("c12y") * 3.93701

                '事务内容或办理情况超出打印区域的处理
                If nextpagestr <> "" Or nextpagestr1 <> "" Then
                    If nextpagestr <> "" Then
                        nextpage = nextpage + 1
                        e.Graphics.DrawString("【办理情况】" + "附加打印页第" + Str(nextpage) + "页", New Font("宋体", 14), Brushes.Black, e.MarginBounds.X, 20, StringFormat.GenericTypographic)
                        ' charsFitted returns how many characters fit in the margin rectangle, and
                        ' the Substring below removes exactly those from the pending text.
                        e.Graphics.MeasureString(nextpagestr, gdFont, e.MarginBounds.Size, StringFormat.GenericTypographic, charsFitted, linesFilled)
                        e.Graphics.DrawString(nextpagestr, gdFont, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
                        nextpagestr = nextpagestr.Substring(charsFitted)
                        ismore = nextpagestr.Length > 0
                    End If
                    ' ismore stays False when no activity overflow was printed in this call, so
                    ' the content steps below run.
                    If ismore Then
                        e.HasMorePages = True  '办理情况还有更多页面需要打印时，不打印下一项
                        Exit Sub
                    End If

                    If nextpage > 0 And nextpagestr1 <> "" Then            '办理情况附加页打印后，事务内容附加页另起新页打印
                        e.HasMorePages = True
                        nextpage = 0
                        Exit Sub
                    End If
                    If nextpagestr1 <> "" Then
                        nextpage1 = nextpage1 + 1
                        e.Graphics.DrawString("【事务内容】" + "附加打印页第" + Str(nextpage1) + "页", New Font("宋体", 14), Brushes.Black, e.MarginBounds.X, 20, StringFormat.GenericTypographic)
                        e.Graphics.MeasureString(nextpagestr1, gdFont, e.MarginBounds.Size, StringFormat.GenericTypographic, charsFitted, linesFilled)
                        e.Graphics.DrawString(nextpagestr1, gdFont, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
                        nextpagestr1 = nextpagestr1.Substring(charsFitted)
                        ' nextpage1 returns to 0 once the content overflow is used up, so the next
                        ' print job numbers its pages from 1 again.
                        e.HasMorePages = nextpagestr1.Length > 0
                        If Not e.HasMorePages Then
                            nextpage1 = 0
                        End If
                    End If
                    Exit Sub
                End If

                Dim srcImage As Image
                Try
                    ' A swd.png next to the executable replaces the built-in background; any
                    ' failure to load it falls back to the embedded resource.
                    srcImage = Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "swd.png"))  '载入背景图片
                Catch ex2 As Exception
                    srcImage = My.Resources.swd    '载入背景图片
                End Try
                ' PaperSize dimensions are in hundredths of an inch; the background is stretched
                ' over the whole 827×1169 rectangle from the page origin, ignoring margins.
                Me.PrintDocument1.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
                Dim m_PageWidth As Integer = PrintDocument1.DefaultPageSettings.PaperSize.Width
                Dim m_PageHeight As Integer = PrintDocument1.DefaultPageSettings.PaperSize.Height
                Dim myPageRectangle As New Rectangle
                myPageRectangle.X = 0
                myPageRectangle.Y = 0
                myPageRectangle.Width = m_PageWidth
                myPageRectangle.Height = m_PageHeight
                e.Graphics.DrawImage(srcImage, myPageRectangle)   '打印背景图片

                Dim myhead As Font
                myhead = New Font("宋体", 22, FontStyle.Bold)
                Dim myselectsize As New Size, contentsize, contentsize1 As Size
                myselectsize = System.Windows.Forms.TextRenderer.MeasureText(dwmc & "事务办理单", myhead)
                ' Example: with a name 400 wide and the title 200 wide, the title is drawn 100 to
                ' the right of the name's x and the name's height plus 10 below it, so it sits
                ' centred on the name.
                If Len(dwmc) < 10 Then
                    e.Graphics.DrawString(dwmc & "事务办理单", myhead, Brushes.Black, wz_font_djjg, dwmc_font_y)  '单位名称<10，单行打印
                    myselectsize = Nothing
                Else
                    contentsize = System.Windows.Forms.TextRenderer.MeasureText(dwmc, myhead)
                    contentsize1 = System.Windows.Forms.TextRenderer.MeasureText("事务办理单", myhead)
                    e.Graphics.DrawString(dwmc, myhead, Brushes.Black, wz_font_djjg, dwmc_font_y)   '单位名称>=10，两行打印
                    e.Graphics.DrawString("事务办理单", myhead, Brushes.Black, wz_font_djjg + contentsize.Width / 2 - contentsize1.Width / 2, dwmc_font_y + contentsize.Height + 10)
                    contentsize = Nothing
                    contentsize1 = Nothing
                End If

                e.Graphics.DrawString(tmpdjry, gdFont, Brushes.Black, bag_djry, bag_djry_y)      '打印登记人员信息
                e.Graphics.DrawString(tmpczrq, gdFont, Brushes.Black, bag_djrq, bag_djrq_y)   '打印登记时间
                e.Graphics.DrawString(tmpswbh, gdFont, Brushes.Black, bag_swbh, bag_swbh_y)   '打印事务编号
                ' Names and sources longer than 20 characters are wrapped by myPrintingArea in a
                ' 300×100 box at 11 pt; shorter ones are drawn on one line at 12 pt.
                If Len(tmpswmc) > 20 Then
                    myPrintingArea(tmpswmc, bag_swmc, bag_swmc_y, 300, 100, 11, e)   '打印事务单名称
                Else
                    e.Graphics.DrawString(tmpswmc, gdFont, Brushes.Black, bag_swmc, bag_swmc_y)   '打印事务单名称
                End If
                e.Graphics.DrawString(tmpswlx, gdFont, Brushes.Black, bag_swlx, bag_swlx_y)     '打印事务类型
                If Len(tmpswly) > 20 Then
                    myPrintingArea(tmpswly, bag_swly, bag_swly_y, 300, 100, 11, e)
                Else
                    e.Graphics.DrawString(tmpswly, gdFont, Brushes.Black, bag_swly, bag_swly_y)     '打印事务来源
                End If
                e.Graphics.DrawString(tmpblqx, gdFont, Brushes.Black, bag_blqx, bag_blqx_y)   '打印办理期限

                ' Content prints in a 500 × 150 box, and the unfitted rest waits in nextpagestr1.
                nextpagestr1 = tmpswnr    '打印事务内容
                e.Graphics.MeasureString(nextpagestr1, gdFont, New SizeF(500.0F, 150.0F), StringFormat.GenericTypographic, charsFitted, linesFilled)
                e.Graphics.DrawString(nextpagestr1.Substring(0, charsFitted), gdFont, Brushes.Black, New RectangleF(bag_swnr, bag_swnr_y, 500, 150), StringFormat.GenericTypographic)
                nextpagestr1 = nextpagestr1.Substring(charsFitted)
                ' This value is overwritten at the end of the layout, where both pending texts are
                ' considered.
                e.HasMorePages = nextpagestr1.Length > 0

                ' These areas are 500×300; text that does not fit is dropped rather than carried
                ' to another page.
                myPrintingArea(tmpblyq, bag_blyq, bag_blyq_y, 500, 300, 11, e)  '打印办理要求
                myPrintingArea(tmpblry, bag_blry, bag_blry_y, 500, 300, 11, e)  '打印办理人员

                nextpagestr = tmpblqk    '打印办理情况情况
                ' The activity text gets a 500×200 box; what does not fit stays in nextpagestr for
                ' the continuation pages.
                e.Graphics.MeasureString(nextpagestr, gdFont, New SizeF(500.0F, 200.0F), StringFormat.GenericTypographic, charsFitted, linesFilled)
                e.Graphics.DrawString(nextpagestr.Substring(0, charsFitted), gdFont, Brushes.Black, New RectangleF(bag_swblqk, bag_swblqk_y, 500, 200), StringFormat.GenericTypographic)
                nextpagestr = nextpagestr.Substring(charsFitted)
                ' Either pending text requests another page; that next call takes the continuation
                ' branch above.
                e.HasMorePages = nextpagestr.Length > 0 Or nextpagestr1.Length > 0

            End If
            ' When bm_dygs has no matching row, nothing is drawn and HasMorePages stays False, so
            ' the job ends after one empty page.
            myread.Close()
        Catch ex As Exception
            MsgBox("打印单号（" & tmpswbh & "）事务单出错，请重新再试！" & ex.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub
    ''' <summary>
    ''' Draws text into a fixed rectangle at the given font size; LineLimit draws only whole lines
    ''' that fit, and any further text is dropped. Errors are swallowed, so a bad area just prints
    ''' nothing.
    ''' </summary>
    Private Sub myPrintingArea(ByVal dynr As String, ByVal Areax As Integer, ByVal Areay As Integer, ByVal Areawidth As Integer, ByVal Areaheight As Integer, _
                   ByVal Areafontsize As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim myCharsFitted, linesFilled As Integer
        Dim strFont As Font
        Dim mydyrect As RectangleF
        Dim myformat As StringFormat

        Try
            strFont = New Font("宋体", Areafontsize)   '设置正文字体
            mydyrect = New RectangleF(Areax, Areay, Areawidth, Areaheight)  ' 打印区域
            myformat = New StringFormat(StringFormatFlags.LineLimit)   '设置打印区域格式
            e.Graphics.MeasureString(dynr, strFont, New SizeF(Areawidth, Areaheight), myformat, myCharsFitted, linesFilled)
            e.Graphics.DrawString(dynr, strFont, Brushes.Black, mydyrect, myformat)  '有格式的打印字符串
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' These TextChanged handlers all set djnrxgbj; they fire for user typing and for code
    ''' assignments alike.
    ''' </summary>
    Private Sub swmcbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles swmcbox.TextChanged
        djnrxgbj = True

    End Sub

    Private Sub swlybox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles swlybox.TextChanged
        djnrxgbj = True

    End Sub
    Private Sub swnrbox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swnrbox.TextChanged
        djnrxgbj = True

    End Sub

    Private Sub blyqbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles blyqbox.TextChanged
        djnrxgbj = True

    End Sub

    Private Sub blqxbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blqxbox.TextChanged
        djnrxgbj = True

    End Sub

    Private Sub blrybox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles blrybox.TextChanged
        djnrxgbj = True

    End Sub

    ''' <summary>
    ''' Clears the history display and unlocks the box, so that text typed now is stored as a new
    ''' dj_swblqkb entry on the next save.
    ''' </summary>
    Private Sub swblqkbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles swblqkbox.DoubleClick
        swblqkbox.ReadOnly = False
        swblqkbox.Text = ""

    End Sub

    Private Sub blqkbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles swblqkbox.TextChanged
        djnrxgbj = True

    End Sub

    ''' <summary>
    ''' Preview uses PrintDocument1, which runs the same PrintPage handler and its continuation
    ''' logic as printing.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        '打印预览
        If swbhLabel.Text = "" Then
            MsgBox("无选择的事务单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        Try
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("打印预览错误!", MsgBoxStyle.OkOnly, "打印预览")
        End Try
    End Sub

    Private Sub PictureBox14_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseEnter
        PictureBox14.BackgroundImage = My.Resources.prn3

    End Sub

    Private Sub PictureBox14_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseLeave
        PictureBox14.BackgroundImage = My.Resources.prn2

    End Sub

    Private Sub PictureBox15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub PictureBox15_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseEnter
        PictureBox15.BackgroundImage = My.Resources.mix2
    End Sub
    Private Sub PictureBox15_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseLeave
        PictureBox15.BackgroundImage = My.Resources.mix11
    End Sub

    Private Sub PictureBox16_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseEnter
        PictureBox16.BackgroundImage = My.Resources.btunew6
    End Sub

    Private Sub PictureBox16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseLeave
        PictureBox16.BackgroundImage = My.Resources.btunew5
    End Sub

    Private Sub PictureBox17_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseEnter
        PictureBox17.BackgroundImage = My.Resources.btureset2
    End Sub

    Private Sub PictureBox17_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseLeave
        PictureBox17.BackgroundImage = My.Resources.btureset1
    End Sub

    Private Sub PictureBox18_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseEnter
        PictureBox18.BackgroundImage = My.Resources.fasongdx7
    End Sub

    Private Sub PictureBox18_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseLeave
        PictureBox18.BackgroundImage = My.Resources.fasongdx6
    End Sub

    ''' <summary>
    ''' Clears the form for a new entry: Yes saves first and then clears, No clears without saving,
    ''' Cancel keeps everything as it is.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        '重置窗体，以便输入新的登记
        Dim myyn As MsgBoxResult
        Try

            If djnrxgbj = True Then
                myyn = MsgBox("登记内容已修改，是否保存？", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, "保存提示")
                If myyn = MsgBoxResult.Yes Then
                    Me.Invoke(New System.EventHandler(AddressOf PictureBox8_Click))
                End If
                If myyn = MsgBoxResult.Cancel Then Exit Sub
            End If

            ' These assignments raise TextChanged and set djnrxgbj, which is why it is cleared
            ' again at the end.
            swbhLabel.Text = ""
            swmcbox.Text = ""
            djrqLabel.Text = Format(Now(), "yyyy-MM-dd")
            swlybox.Text = ""
            swlxbox.SelectedIndex = 0
            swnrbox.Text = ""
            blyqbox.Text = ""
            blrybox.Text = ""
            blqxbox.Text = Format(Now(), "yyyy-MM-dd HH:mm")
            swblqkbox.Text = ""
            swblqkbox.ReadOnly = False

            tmpswbh = ""
            tmpswmc = ""
            tmpczrq = Now
            tmpswly = ""
            tmpswlx = Trim(swlxbox.Text)
            tmpswnr = ""
            tmpblyq = ""
            tmpblry = ""
            tmpblqx = Trim(blqxbox.Text)
            ' Clearing the shared key means the next save looks up an empty swbh, finds no row,
            ' and inserts a new record.
            curselectswbh = ""

            PictureBox7.Visible = True
            PictureBox17.Visible = False
            djnrxgbj = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new record under a fresh key from getcurswbh, using the tmp fields filled by
    ''' PictureBox8_Click, then adds reminder tasks and a first activity entry. No transaction is
    ''' used, so the record stays saved if a later step throws.
    ''' </summary>
    Private Sub saveswdj()    '保存事务登记
        Dim comm, comm1 As New OleDb.OleDbCommand
        Dim mysql, dxnr As String
        Dim tmpdate As Date

        Try

            tmpswbh = getcurswbh()
            swbhLabel.Text = tmpswbh
            conntosql()
            ' A new record starts with ztbj 0 and the 9999-12-31 value in zfrq and xgrq, the same
            ' value other code tests to treat a record as not voided; the Access form wraps dates
            ' in cdate.
            If sjklx = "sql" Then mysql = "insert into dj_swdjb(swbh,czybm,czrq,swmc,swly,swlx,swnr,blyq,blry,blqx,ztbj,zfrq,xgrq) values(?," & czybm_qj & ",?,?,?,?,?,?,?,?,0,'9999-12-31','9999-12-31')"
            If sjklx = "access" Then mysql = "insert into dj_swdjb(swbh,czybm,czrq,swmc,swly,swlx,swnr,blyq,blry,blqx,ztbj,zfrq,xgrq) values(?," & czybm_qj & ",cdate(?),?,?,?,?,?,?,cdate(?),0,cdate('9999-12-31'),cdate('9999-12-31'))"
            comm1.Connection = oleDbConnection1
            comm1.CommandText = mysql
            comm1.Parameters.AddWithValue("@swbh", tmpswbh)
            comm1.Parameters.AddWithValue("@czrq", tmpczrq)
            comm1.Parameters.AddWithValue("@swmc", tmpswmc)
            comm1.Parameters.AddWithValue("@swly", tmpswly)
            comm1.Parameters.AddWithValue("@swlx", tmpswlx)
            comm1.Parameters.AddWithValue("@swnr", tmpswnr)
            comm1.Parameters.AddWithValue("@blyq", tmpblyq)
            comm1.Parameters.AddWithValue("@blry", tmpblry)
            comm1.Parameters.AddWithValue("@blqx", tmpblqx)
            comm1.ExecuteNonQuery()
            djnrxgbj = False   '标记登记内容未修改状态
            writetolog(czy_qj & "新建事务单:" & tmpswbh)
            ' Tasks are made only when people are listed and the deadline is still ahead. Each
            ' starts exactly swtqtsbl days before the deadline, with no loop like the one in the
            ' update path, so its start can lie in the past.
            If tmpblry <> "" And CDate(tmpblqx) > Now() Then
                tmpdate = CDate(tmpblqx)
                dxnr = swtzglgs    '通知管理记载的事务提醒内容
                dxnr = Replace(dxnr, "{事务名称}", tmpswmc)
                dxnr = Replace(dxnr, "{事务来源}", tmpswly)
                dxnr = Replace(dxnr, "{办理期限}", tmpblqx)
                dxnr = Replace(dxnr, "{事务内容}", tmpswnr)
                dxnr = Replace(dxnr, "{办理要求}", tmpblyq)
                dxnr = Replace(dxnr, "{办理人员}", tmpblry)
                ' The insert's parameters are cleared, then hybh, rwmc and the person names are
                ' added in placeholder order.
                comm1.Parameters.Clear()
                comm1.Parameters.AddWithValue("@hybh", tmpswbh)
                comm1.Parameters.AddWithValue("@rwmc", If(dxnr, ""))
                Dim czyin As String = addczyparams(comm1, getstringczyxx(tmpblry))
                If sjklx = "sql" Then mysql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq) select '" & Now() & "'," & czybm_qj & ",?,a.czy,a.sjhm,?,'" & tmpdate.AddDays(-swtqtsbl) & "','" & tmpdate.AddDays(-swtqtsbl).AddHours(1) & "','d',1,'9999-12-31' from bm_czy a where a.czy in(" & czyin & ")  and a.qybj=1 "
                If sjklx = "access" Then mysql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq) select  Now," & czybm_qj & ",?,a.czy,a.sjhm,?,cdate('" & tmpdate.AddDays(-swtqtsbl) & "'),cdate('" & tmpdate.AddDays(-swtqtsbl).AddHours(1) & "'),'d',1,cdate('9999-12-31') from bm_czy a where a.czy in(" & czyin & ")  and a.qybj=1 "
                comm1.Connection = oleDbConnection1
                comm1.CommandText = mysql
                comm1.ExecuteNonQuery()
            End If
            ' Any text typed into the activity box becomes the first entry, and the box is then
            ' locked against being saved twice.
            If Trim(swblqkbox.Text) <> "" Then      '当有办理情况时，同时插入处理信息
                If sjklx = "sql" Then mysql = "insert into dj_swblqkb(swbh,czybm,czrq,zfrq,blqk) values(?," & czybm_qj & ",getdate(),'9999-12-31',?)"
                If sjklx = "access" Then mysql = "insert into dj_swblqkb(swbh,czybm,czrq,zfrq,blqk) values(?," & czybm_qj & ",now,cdate('9999/12/31'),?)"
                comm1.CommandText = mysql
                comm1.Parameters.Clear()
                comm1.Parameters.AddWithValue("@swbh", tmpswbh)
                comm1.Parameters.AddWithValue("@blqk", Trim(swblqkbox.Text))
                comm1.ExecuteNonQuery()
                swblqkbox.ReadOnly = True
            End If
            MsgBox("事务登记保存成功！", MsgBoxStyle.Information, "提示信息")
        Catch ex As Exception
            MsgBox("事务新增保存失败，原因：" & ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")

        End Try

    End Sub


    ''' <summary>
    ''' Splits czylist at each "','" sequence, adds one parameter per piece and returns a matching
    ''' "?" list; example: "A','B" adds two parameters and returns "?,?". Names come from the
    ''' current count so they stay distinct, and because OleDb binds by position, this must be
    ''' called after the parameters for all earlier placeholders.
    ''' </summary>
    Private Function addczyparams(ByVal comm As OleDb.OleDbCommand, ByVal czylist As String) As String
        '将人员列表逐项作为参数加入命令，返回对应的占位符
        Dim marks As New System.Text.StringBuilder
        For Each czyname As String In Split(czylist, "','")
            If marks.Length > 0 Then marks.Append(",")
            marks.Append("?")
            comm.Parameters.AddWithValue("@czy" & comm.Parameters.Count, czyname)
        Next
        Return marks.ToString
    End Function

    ''' <summary>
    ''' Restores a voided record after a prompt. Only rows with ztbj -1 change; the affected-row
    ''' count is not checked, and no tasks or messages are recreated.
    ''' </summary>
    Private Sub PictureBox17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        Dim myyn As MsgBoxResult
        Dim mysql As String
        If Trim(swbhLabel.Text) = "" Then
            Exit Sub
        End If

        ' The server form sets czybm_zf to '' while the Access form sets it to null.
        If sjklx = "sql" Then mysql = "update dj_swdjb set ztbj=0,zfrq= '9999-12-31' ,czybm_zf=''  where ztbj=-1 and swbh=?"

        If sjklx = "access" Then mysql = "update dj_swdjb set ztbj=0,zfrq= cdate( '9999-12-31') ,czybm_zf=null  where ztbj=-1 and  swbh=?"
        myyn = MsgBox("是否恢复已作废的（" & swbhLabel.Text & "）事务登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
        If myyn = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim comm As New OleDb.OleDbCommand
        Try
            conntosql()
            comm.Connection = oleDbConnection1
            comm.CommandText = mysql
            comm.Parameters.AddWithValue("@swbh", Trim(swbhLabel.Text))
            comm.ExecuteNonQuery()
            ' Swapping the buttons back re-enables saving, since PictureBox8_Click refuses while
            ' PictureBox17 is visible.
            PictureBox7.Visible = True
            PictureBox17.Visible = False
            zfhfhybh = Trim(swbhLabel.Text)

            MsgBox("事务登记单编号" & swbhLabel.Text & "已恢复正常，请及时保存！", MsgBoxStyle.Information, "操作提示")
            writetolog(czy_qj & "恢复事务登记单状态为正常：" & swbhLabel.Text)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Queues one dj_dxtz message per active listed person for the shown record. A voided record
    ''' asks which template to use, an active one asks for confirmation, and errors are swallowed
    ''' silently.
    ''' </summary>
    Private Sub PictureBox18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        Dim comm As New OleDb.OleDbCommand
        Dim mysql, myqxdxtd, myfsdxtd As String
        Dim myqxdx As String = ""
        Dim myyn, myyn1 As MsgBoxResult
        Try

            tmpswbh = Trim(swbhLabel.Text)
            tmpswmc = Trim(swmcbox.Text)
            tmpczrq = Now
            tmpswly = Trim(swlybox.Text)

            tmpswlx = Trim(swlxbox.Text)
            tmpswnr = Trim(swnrbox.Text)
            tmpblyq = Trim(blyqbox.Text)
            tmpblry = Trim(blrybox.Text)
            tmpblqx = Trim(blqxbox.Text)
            tmpblqk = Trim(swblqkbox.Text)

            If swbhLabel.Text = "" Then
                MsgBox("无当前事务单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
                Exit Sub
            End If
            If tmpblry = "" Then
                MsgBox("该事务参加人未指定。", MsgBoxStyle.Information, "提示信息")
                Exit Sub
            End If
            If PictureBox17.Visible Then
                ' Yes sends the normal reminder, No sends the cancellation text built from
                ' qxswtzglgs, and Cancel stops.
                myyn = MsgBox("该事务已作废，请确认短信提示类型：" + vbCrLf + vbCrLf + "是----发送事务办理短信提醒；" + vbCrLf + "否----发送取消事务办理短信提醒；" + vbCrLf + "取消--不发送短信。", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "提示信息")
                If myyn = MsgBoxResult.No Then
                    myqxdx = qxswtzglgs    '通知管理记载的事务取消提醒内容
                    myqxdx = Replace(myqxdx, "{事务名称}", tmpswmc)
                    myqxdx = Replace(myqxdx, "{事务来源}", tmpswly)
                    myqxdx = Replace(myqxdx, "{办理期限}", tmpblqx)
                    myqxdx = Replace(myqxdx, "{事务内容}", tmpswnr)
                    myqxdx = Replace(myqxdx, "{办理要求}", tmpblyq)
                    myqxdx = Replace(myqxdx, "{办理人员}", tmpblry)
                End If
                If myyn = MsgBoxResult.Cancel Then Exit Sub

            Else
                myyn1 = MsgBox("请确认立即发送短信给相关人员？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "提示信息")
                If myyn1 = MsgBoxResult.No Then Exit Sub
            End If
            conntosql()
            comm.Connection = oleDbConnection1

            myfsdxtd = swtzglgs    '通知管理记载的事务提醒内容
            myfsdxtd = Replace(myfsdxtd, "{事务名称}", tmpswmc)
            myfsdxtd = Replace(myfsdxtd, "{事务来源}", tmpswly)
            myfsdxtd = Replace(myfsdxtd, "{办理期限}", tmpblqx)
            myfsdxtd = Replace(myfsdxtd, "{事务内容}", tmpswnr)
            myfsdxtd = Replace(myfsdxtd, "{办理要求}", tmpblyq)
            myfsdxtd = Replace(myfsdxtd, "{办理人员}", tmpblry)

            ' myqxdx is non-empty only after a No on a voided record; an empty qxswtzglgs
            ' therefore falls back to the normal reminder.
            If myqxdx <> "" Then     '如果是已作废的事务单，则发送取消通知。

                myfsdxtd = myqxdx

            End If
            ' Parameters in placeholder order: hybh, dxnr, then the names from addczyparams for
            ' the IN list.
            comm.Parameters.AddWithValue("@hybh", tmpswbh)
            comm.Parameters.AddWithValue("@dxnr", If(myfsdxtd, ""))
            Dim czyin As String = addczyparams(comm, getstringczyxx(tmpblry))
            ' Each inserted row has rwid 0 and fszt 0; the void handler cancels rows whose fszt is
            ' between -1 and 0.
            If sjklx = "sql" Then mysql = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt) select 0,?," & czybm_qj & ",'" & Now() & "',a.czy,a.sjhm,?,0 from bm_czy a where a.czy in(" & czyin & ")  and a.qybj=1 "
            If sjklx = "access" Then mysql = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt) select 0,?," & czybm_qj & ",now,a.czy,a.sjhm,?,0 from bm_czy a where a.czy in(" & czyin & ")  and a.qybj=1 "
            comm.CommandText = mysql
            comm.ExecuteNonQuery()

            MsgBox("已发送短信给办理人员。", MsgBoxStyle.Information, "发送提示")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks every item, department rows included, so applying the selection also puts department
    ''' names into blrybox.
    ''' </summary>
    Private Sub PictureBox19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        '全选
        Dim a As Integer
        Try
            For a = 0 To ryxzdgv.Items.Count() - 1
                ryxzdgv.SetItemChecked(a, True)
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PictureBox20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        '清空已选
        Dim a As Integer
        Try
            For a = 0 To ryxzdgv.Items.Count() - 1
                ryxzdgv.SetItemChecked(a, False)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reuses the form's drag fields for the person panel. The cursor is in screen coordinates
    ''' while Left and Top are relative to the form, but the offset is taken and applied the same
    ''' way, so the panel follows the cursor's movement.
    ''' </summary>
    Private Sub ryxzGroupBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseDown, PictureBox12.MouseDown, ryxzGroupBox.MouseDown

        drag = True  '标记鼠标按下控件，可移动人员选择面板
        mousex = System.Windows.Forms.Cursor.Position.X - ryxzGroupBox.Left     '获取鼠标位置
        mousey = System.Windows.Forms.Cursor.Position.Y - ryxzGroupBox.Top

    End Sub

    Private Sub ryxzGroupBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseMove, PictureBox12.MouseMove, ryxzGroupBox.MouseMove

        If drag Then  '可移动人员选择面板

            ryxzGroupBox.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            ryxzGroupBox.Left = System.Windows.Forms.Cursor.Position.X - mousex
        End If

    End Sub

    Private Sub ryxzGroupBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseUp, PictureBox12.MouseUp, ryxzGroupBox.MouseUp

        drag = False  '标记鼠标松开


    End Sub
    ''' <summary>
    ''' Enter (code 13) moves focus to the next control in tab order, wrapping around at the end.
    ''' </summary>
    Private Sub focusmove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles swmcbox.KeyPress, swlybox.KeyPress, swlxbox.KeyPress, blqxbox.KeyPress
        If Asc(e.KeyChar) = 13 Then

            Me.SelectNextControl(sender, True, True, True, False)
        End If
    End Sub

    Private Sub PictureBox21_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseEnter
        PictureBox21.BackgroundImage = My.Resources.tuichu6

    End Sub

    Private Sub PictureBox21_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseLeave
        PictureBox21.BackgroundImage = My.Resources.tuichu5

    End Sub

    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the record for good after a prompt. ztbj 10 blocks later saves; tasks whose zzrq is
    ''' still ahead are voided, and an entry is added to the history. Errors after the prompt are
    ''' swallowed.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim myyn As MsgBoxResult
        Dim comm As OleDb.OleDbCommand
        Dim i As Integer
        Dim mysql As String
        If swbhLabel.Text = "" Then
            MsgBox("无选择的事务单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If

        myyn = MsgBox("是否办结事务单？" + vbCrLf + vbCrLf + "办结后该事务单将无法修改，请确认！", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "办结提示")
        If myyn = MsgBoxResult.No Then
            Exit Sub
        End If
        If myyn = MsgBoxResult.Yes Then   '办结事务，办结后不能再修改登记内容。
            comm = New OleDb.OleDbCommand
            Try
                conntosql()
                comm.Connection = oleDbConnection1

                If sjklx = "sql" Then mysql = "update dj_swdjb set ztbj=10,xgrq=getdate(),czybm_xgr=" & czybm_qj & "  where ztbj<>10 and swbh=?"
                If sjklx = "access" Then mysql = "update dj_swdjb set ztbj=10,xgrq=now,czybm_xgr=" & czybm_qj & "  where ztbj<>10 and swbh=?"
                comm.CommandText = mysql
                comm.Parameters.AddWithValue("@swbh", Trim(swbhLabel.Text))
                ' Zero affected rows means the record was already closed or no longer exists, and
                ' the later steps are skipped.
                i = comm.ExecuteNonQuery()
                If i <= 0 Then
                    MsgBox("事务办结失败，请检查事务状态！", MsgBoxStyle.Information, "操作提示")

                    Exit Sub
                End If
                If sjklx = "sql" Then mysql = "update dj_task set zfrq= getdate() ,czybm_zfr=" & czybm_qj & " where zzrq>=getdate() and zfrq='9999-12-31' and hybh=?"
                If sjklx = "access" Then mysql = "update dj_task set zfrq= Now ,czybm_zfr=" & czybm_qj & " where zzrq>=now and zfrq=cdate('9999/12/31') and hybh=?"
                comm.CommandText = mysql
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("@hybh", Trim(swbhLabel.Text))
                comm.ExecuteNonQuery()
                If sjklx = "sql" Then mysql = "insert into dj_swblqkb(swbh,czybm,czrq,zfrq,blqk) values(?," & czybm_qj & ",getdate(),'9999-12-31','办结事务。')"
                If sjklx = "access" Then mysql = "insert into dj_swblqkb(swbh,czybm,czrq,zfrq,blqk) values(?," & czybm_qj & ",now,cdate('9999/12/31'),'办结事务。')"
                comm.CommandText = mysql
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("@swbh", Trim(swbhLabel.Text))
                comm.ExecuteNonQuery()
                MsgBox("事务登记单" & swbhLabel.Text & "已办结！", MsgBoxStyle.Information, "操作提示")
                writetolog(czy_qj & "办结事务登记单：" & swbhLabel.Text)

            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Scrolls the person list so the chosen department's row is at the top; departments are stored
    ''' unindented, so the trimmed text matches, and "未选择" matches nothing.
    ''' </summary>
    Private Sub bmbmbox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bmbmbox.SelectedIndexChanged
        Dim a As Integer
        Try
            For a = 0 To ryxzdgv.Items.Count() - 1
                If Trim(ryxzdgv.Items.Item(a).ToString) = Trim(bmbmbox.Text) Then
                    ryxzdgv.TopIndex = a
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first item is a fixed placeholder, followed by the active departments in px order;
    ''' selecting index 0 raises SelectedIndexChanged, which finds no match and scrolls nothing.
    ''' </summary>
    Private Sub getbmlist()
        Dim comm As New OleDb.OleDbCommand
        bmbmbox.Items.Clear()
        Try
            conntosql()
            comm.Connection = oleDbConnection1
            comm.CommandText = "select * from bm_bm where qybj=1 order by px"
            Dim myread As OleDb.OleDbDataReader = comm.ExecuteReader
            bmbmbox.Items.Add("未选择")
            If myread.HasRows Then

                While myread.Read()
                    bmbmbox.Items.Add(myread("bmmc"))
                End While


            End If
            myread.Close()

            bmbmbox.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub getqzlist()
        Dim comm As New OleDb.OleDbCommand
        qzbox.Items.Clear()
        Try
            conntosql()
            comm.Connection = oleDbConnection1
            ' Lists active groups that are either marked gybj=1 or owned by the current operator.
            comm.CommandText = "select * from bm_qz where qybj=1 and (gybj=1 or czybm=" & czybm_qj & ")"
            Dim myread As OleDb.OleDbDataReader = comm.ExecuteReader
            qzbox.Items.Add("未选择")
            If myread.HasRows Then

                While myread.Read()
                    qzbox.Items.Add(myread("qzmc"))
                End While


            End If
            myread.Close()

            qzbox.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Try

            ' The check box switches between picking by group and by department; switching to
            ' groups resets the group box to its placeholder.
            If CheckBox1.Checked Then
                CheckBox1.Text = "群组"
                qzbox.Visible = True
                bmbmbox.Visible = False
                qzbox.SelectedIndex = 0
            Else
                CheckBox1.Text = "部门"
                qzbox.Visible = False
                bmbmbox.Visible = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the chosen group's members, taken from getqzryxx as a comma-separated list, to the
    ''' existing checks without clearing any; an empty list changes nothing.
    ''' </summary>
    Private Sub qzbox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qzbox.SelectedIndexChanged
        Dim a As Integer
        Dim b As Integer
        Dim str_qzryxx As String
        Dim tmpblry() As String
        Dim m As Integer
        Try
            str_qzryxx = getqzryxx(Trim(qzbox.Text))
            If str_qzryxx = "" Then
                Exit Sub
            End If
            tmpblry = Split(str_qzryxx, ",")
            m = UBound(tmpblry)
            For a = 0 To ryxzdgv.Items.Count() - 1
                For b = 0 To m
                    If Trim(ryxzdgv.Items.Item(a).ToString) = Trim(tmpblry(b)) Then
                        ryxzdgv.SetItemChecked(a, True)
                        Exit For
                    End If
                Next
            Next

        Catch ex As Exception

        End Try

    End Sub
End Class
