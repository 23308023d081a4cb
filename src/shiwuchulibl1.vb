''' <summary>
''' Shows a borderless window that lists registered tasks within a date range, filtered by a keyword
''' on one chosen field or on all fields, and lets the user void their own selected tasks or export
''' the list to Excel. getdatadridview does the query work: it builds an OleDb query whose date
''' syntax depends on sjklx, fills a DataTable, hides rows the current operator czy_qj may not see,
''' and binds and labels the grid. The load handler, the search picture and the void handler all
''' call it, so the grid is rebuilt after every change. The void and export handlers both read the
''' bound grid by column index. Dragging PictureBox1 moves the form, and Timer1 fades it in after
''' load.
''' </summary>
Public Class shiwuchulibl1
    Private drag As Boolean '-定义窗体的拖动状态
    ''' <summary>
    ''' Cursor offset from the form's top-left corner at the moment of the press, kept so the form
    ''' does not jump while dragging; e.g. Left 200 and cursor X 250 give mousex 50, and a later
    ''' cursor X of 300 sets Left to 250.
    ''' </summary>
    Private mousex, mousey As Integer '-定义窗体的拖动状态
    ''' <summary>
    ''' Rebuilds the grid from the database: it reads the two date pickers and the keyword, picks a
    ''' query shape from ComboBox2, RadioButton1 and sjklx, binds the keyword as positional
    ''' parameters, drops rows the operator may not see, then labels the columns and turns the
    ''' hidden status code into text and colours.
    ''' </summary>
    Private Sub getdatadridview()
        Dim lstxt As String = "", sqlfilter As String = "", outstr As String, lcstart As String = "", lcend As String = ""

        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter

        ' The picker's display text is spliced into the SQL as a literal, so the query depends on
        ' that text being a date format the provider can parse.
        lcstart = Me.DateTimePicker1.Text
        ' Appending " 23:59:59" stretches the end bound to the last second of the chosen day, so
        ' tasks on that day fall inside BETWEEN.
        lcend = Me.DateTimePicker2.Text + " 23:59:59"
        lstxt = Trim(Me.TextBox1.Text)

        ' The combo's display text picks the single column the keyword is matched against; these
        ' strings must equal the combo items exactly, and a text not listed here leaves sqlfilter
        ' empty.
        If ComboBox2.Text = "事务编号" Then
            sqlfilter = "b.swbh"
        End If
        If ComboBox2.Text = "登 记 人" Then
            sqlfilter = "a.czy"
        End If
        If ComboBox2.Text = "事务名称" Then
            sqlfilter = "b.swmc"
        End If
        If ComboBox2.Text = "事务来源" Then
            sqlfilter = "b.swly"
        End If
        If ComboBox2.Text = "事务类型" Then
            sqlfilter = "b.swlx"
        End If
        If ComboBox2.Text = "事务内容" Then
            sqlfilter = "b.swnr"
        End If
        If ComboBox2.Text = "事务要求" Then
            sqlfilter = "b.blyq"
        End If
        If ComboBox2.Text = "办理人员" Then
            sqlfilter = "b.blry"
        End If
        ' A progress note that holds the word: the subquery takes the word too.
        If ComboBox2.Text = "办理情况" Then
            ' This expression carries its own placeholder and is then compared with LIKE by the
            ' outer query, so this choice needs two bound parameters, which the parameter step
            ' adds for this text only.
            sqlfilter = "(select max(c.blqk) from dj_swblqkb c where c.swbh=b.swbh and c.blqk like ?)"
        End If

        Dim orderby As String = "b.blry"

        ' Both providers get the same column list and filters; SQL Server takes quoted date
        ' strings, while Access has them wrapped in cdate().
        If sjklx = "sql" Then
            ' Index 0 searches all eight text columns joined with OR, so the same keyword must be
            ' bound eight times.
            If Me.ComboBox2.SelectedIndex = 0 Then
                ' RadioButton1 filters on the registration date czrq; otherwise the range applies
                ' to the deadline blqx.
                If Me.RadioButton1.Checked = True Then
                    ' The empty literal '' reserves column 11 for the status text written later;
                    ' the grid code addresses all fourteen columns by position, so the select
                    ' order must not change.
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.czrq between  '" & lcstart & "' and '" & lcend & "' and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? )   order by b.swid desc"
                Else
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.blqx between  '" & lcstart & "' and '" & lcend & "' and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? )   order by b.swid desc"
                End If
            Else
                If Me.RadioButton1.Checked = True Then
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.czrq between  '" & lcstart & "' and '" & lcend & "' and  " & sqlfilter & " like ?  order by b.swid desc "
                Else
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.blqx between  '" & lcstart & "' and '" & lcend & "' and  " & sqlfilter & " like ?  order by b.swid desc "
                End If
            End If
        End If

        If sjklx = "access" Then
            If Me.ComboBox2.SelectedIndex = 0 Then
                If Me.RadioButton1.Checked = True Then
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.czrq between  cdate('" & lcstart & "') and  cdate('" & lcend & "') and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? )  order by b.swid desc"
                Else
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.blqx between  cdate('" & lcstart & "') and  cdate('" & lcend & "') and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? )  order by b.swid desc"
                End If
            Else
                If Me.RadioButton1.Checked = True Then
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.czrq between  cdate('" & lcstart & "') and  cdate('" & lcend & "') and  " & sqlfilter & " like ?    order by b.swid desc "
                Else
                    outstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.blqx between  cdate('" & lcstart & "') and  cdate('" & lcend & "') and  " & sqlfilter & " like ?  order by b.swid desc "
                End If
            End If
        End If
        Try

            conntosql()

            Dim cmd As New OleDb.OleDbCommand(outstr, oleDbConnection1)
            ' The keyword is wrapped in % on both sides, so "abc" becomes "%abc%", and an empty
            ' text box gives "%%", which matches any non-null value.
            Dim likestr As String = "%" & lstxt & "%"
            ' OleDb binds ? by position, not by name, so the number of values added must equal the
            ' placeholders: eight for all fields, one for a single column, two for the
            ' progress-note subquery.
            If Me.ComboBox2.SelectedIndex = 0 Then
                For p As Integer = 1 To 8
                    cmd.Parameters.AddWithValue("?", likestr)
                Next
            Else
                cmd.Parameters.AddWithValue("?", likestr)
                If ComboBox2.Text = "办理情况" Then cmd.Parameters.AddWithValue("?", likestr)
            End If
            da.SelectCommand = cmd
            da.Fill(ds, "swd")
            dt = ds.Tables("swd")

            ' A row stays visible when the operator is found in the list that getstringczyxx
            ' returns for the handler column (9) or is the registrar in column 3. Both sides are
            ' wrapped in single quotes, so InStr counts a match only where the name is bounded by
            ' quotes.
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                '处理权限，一个人不能查看其他人的信息
                If InStr("'" & getstringczyxx(Trim(dt.Rows(i).Item(9).ToString)) & "'", "'" & czy_qj & "'") <= 0 And Trim(dt.Rows(i).Item(3).ToString) <> czy_qj Then
                    ' Delete only marks the row as deleted; it stays in Rows, so index i still
                    ' points at the same row, and the bound default view leaves it out of the
                    ' grid.
                    dt.Rows(i).Delete()
                End If

            Next
            ' The data source is detached first because Rows.Clear throws on a data-bound grid.
            Me.DataGridView1.DataSource = Nothing
            Me.DataGridView1.SuspendLayout()
            Me.DataGridView1.Rows.Clear()
            Me.DataGridView1.Refresh()

            DataGridView1.AutoGenerateColumns = True
            Me.DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '设置字体居中方式
            ' Headers and widths are set by index and assume exactly the fourteen columns of the
            ' select list, in order.
            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "事务编号"
            DataGridView1.Columns(2).HeaderText = "登记日期"
            DataGridView1.Columns(3).HeaderText = "登记人"
            DataGridView1.Columns(4).HeaderText = "事务名称"
            DataGridView1.Columns(5).HeaderText = "事务来源"
            DataGridView1.Columns(6).HeaderText = "事务类型"
            DataGridView1.Columns(7).HeaderText = "事务内容"
            DataGridView1.Columns(8).HeaderText = "办理要求"
            DataGridView1.Columns(9).HeaderText = "办理人员"
            DataGridView1.Columns(10).HeaderText = "办理期限"
            DataGridView1.Columns(11).HeaderText = "状态"
            DataGridView1.Columns(12).HeaderText = "作废日期"
            DataGridView1.Columns(13).HeaderText = "zt"

            DataGridView1.Columns(0).Width = 40
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(2).Width = 110
            DataGridView1.Columns(3).Width = 60
            DataGridView1.Columns(4).Width = 100
            DataGridView1.Columns(5).Width = 110
            DataGridView1.Columns(6).Width = 100
            DataGridView1.Columns(7).Width = 100
            DataGridView1.Columns(8).Width = 100
            DataGridView1.Columns(9).Width = 60
            DataGridView1.Columns(10).Width = 80
            DataGridView1.Columns(11).Width = 40
            DataGridView1.Columns(12).Width = 80
            DataGridView1.Columns(13).Visible = False
            ' The loop runs from 1 so that cell 0, which holds swid, is overwritten with a 1-based
            ' serial number. The hidden code in cell 13 sets the status text: 10 gives finished, 0
            ' gives in progress on sky blue, and -1 gives voided on red. Any other code leaves the
            ' status cell blank.
            For i As Integer = 1 To DataGridView1.Rows.Count Step 1
                DataGridView1.Rows(i - 1).Cells(0).Value = i
                If Trim(DataGridView1.Rows(i - 1).Cells(13).Value.ToString) = "10" Then
                    DataGridView1.Rows(i - 1).Cells(11).Value = "已办结"
                End If
                If DataGridView1.Rows(i - 1).Cells(13).Value = "0" Then
                    DataGridView1.Rows(i - 1).Cells(11).Value = "办理中"
                    DataGridView1.Rows(i - 1).DefaultCellStyle.BackColor = Color.SkyBlue
                End If
                If DataGridView1.Rows(i - 1).Cells(13).Value = "-1" Then
                    DataGridView1.Rows(i - 1).Cells(11).Value = "已作废"
                    DataGridView1.Rows(i - 1).DefaultCellStyle.BackColor = Color.Red
                End If
                ' Every row is deselected, so the void handler only acts on rows the user picks
                ' after the list loads.
                DataGridView1.Rows(i - 1).Selected = False

            Next
            ' The log entry is written only when the whole query and formatting succeed.
            writetolog(czy_qj + "查询事务登记情况")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' ResumeLayout is in Finally so the grid's layout is resumed even when the query
            ' throws.
            Me.DataGridView1.ResumeLayout()
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Call getdatadridview()

    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Each picture button swaps between a pair of resource images on enter and leave to show
        ' hover.
        Me.PictureBox2.BackgroundImage = My.Resources.startcx2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.PictureBox2.BackgroundImage = My.Resources.startcx1

    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        Me.PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        Me.PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        Me.PictureBox4.BackgroundImage = My.Resources.mix2
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        Me.PictureBox4.BackgroundImage = My.Resources.mix11
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        Me.PictureBox6.BackgroundImage = My.Resources.zf1
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        Me.PictureBox6.BackgroundImage = My.Resources.zf2
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' An open detail form is closed first so that it reopens for the newly chosen task. The task
    ''' number in column 1 is handed over through curselectswbh. Any exception, such as no current
    ''' row, is swallowed silently.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            If shiwuchuli.Visible = True Then
                shiwuchuli.Close()
            End If
            curselectswbh = Trim(Me.DataGridView1.CurrentRow.Cells(1).Value.ToString)

            shiwuchuli.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub hydjlistmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts fully transparent, and Timer1 adds 0.1 opacity every 100 ms, so it fades
        ' in over about ten ticks. The start date is set three months back before the first query,
        ' and the end picker keeps its default value.
        setwinpostion(Me)
        Me.Opacity = 0
        Me.Timer1.Interval = 100
        Me.Timer1.Enabled = True

        Me.ComboBox2.SelectedIndex = 0
        Dim jtm As Date = Now.AddMonths(-3)
        Me.DateTimePicker1.Value = jtm
        getdatadridview()

        If swxgqxbj = True Then
            swxgqxbj = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Me.Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True '-窗体的拖动状态真
        ' Both offsets are in screen coordinates, matching the form's Left and Top.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left '-当前鼠标位置
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top '-当前鼠标位置
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then '-如果窗体可以拖动
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey '-窗体位置计算
            Me.Left = Windows.Forms.Cursor.Position.X - mousex '-窗体位置计算
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False '-取消拖动
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Me.Close()
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        Me.PictureBox8.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        Me.PictureBox8.BackgroundImage = My.Resources.tuichu3
    End Sub
    ''' <summary>
    ''' Voids every selected task after one confirmation. For each selected row it updates the task
    ''' record, and only if that changed a row does it also update the notice and task tables. It
    ''' then reports the count and reloads the grid.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Dim strsqlx As String
        Dim cmda As New OleDb.OleDbCommand
        Dim rtnstr, i As Integer
        rtnstr = 0
        Dim ans As MsgBoxResult
        Dim execrows As Integer
        Try
            conntosql()

            ans = MsgBox("只能作废自己登记的事务，" & vbCrLf & "请确认是否作废所选事务登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "提示信息")
            If ans = vbNo Then
                Exit Sub
            End If
            cmda.Connection = oleDbConnection1

            For i = 0 To Me.DataGridView1.Rows.Count - 1 Step 1
                If Me.DataGridView1.Rows(i).Selected = True Then '如果被选择了,

                    ' The loop stops at the first selected row registered by another operator.
                    ' Updates already run for earlier rows stay in place, and the grid is not
                    ' reloaded on this path.
                    If Trim(Me.DataGridView1.Rows(i).Cells(3).Value.ToString) <> czy_qj Then
                        MsgBox("只能作废自己登记的事务，" & vbCrLf & "请重新选择事务登记？", MsgBoxStyle.Exclamation, "提示信息")
                        Exit Sub
                    End If

                    If sjklx = "sql" Then
                        ' The guards update a task only while zfrq still lies after the current
                        ' time and its status is neither -1 nor 10, so an already voided or
                        ' finished task affects 0 rows and is not counted.
                        strsqlx = "update dj_swdjb set ztbj=-1,zfrq=getdate(),czybm_zf=? where zfrq>getdate() and ztbj<>-1 and ztbj<>10 and  swbh=?"
                    End If
                    If sjklx = "access" Then
                        strsqlx = "update dj_swdjb set ztbj=-1,zfrq=now,czybm_zf=? where zfrq>now and ztbj<>-1 and ztbj<>10 and  swbh=?"
                    End If
                    cmda.CommandText = strsqlx
                    cmda.Parameters.Clear()
                    cmda.Parameters.AddWithValue("?", czybm_qj)
                    cmda.Parameters.AddWithValue("?", Trim(Me.DataGridView1.Rows(i).Cells(1).Value.ToString))
                    execrows = cmda.ExecuteNonQuery()
                    ' The follow-up updates run only for tasks actually voided here. Notices with
                    ' fszt from -1 to 0 become -3, and tasks still holding the 9999-12-31 void
                    ' date get the current time and operator. Both match hybh against the task
                    ' number.
                    If execrows > 0 Then
                        strsqlx = "update dj_dxtz set fszt=-3  where fszt>=-1 and fszt<=0 and hybh=?"
                        cmda.CommandText = strsqlx
                        cmda.Parameters.Clear()
                        cmda.Parameters.AddWithValue("?", Trim(Me.DataGridView1.Rows(i).Cells(1).Value.ToString))
                        cmda.ExecuteNonQuery()

                        If sjklx = "sql" Then
                            strsqlx = "update dj_task set zfrq= getdate() ,czybm_zfr=? where zfrq='9999-12-31'  and hybh=?"
                        End If

                        If sjklx = "access" Then
                            strsqlx = "update dj_task set zfrq= Now ,czybm_zfr=? where zfrq=cdate('9999/12/31')  and hybh=?"
                        End If

                        cmda.CommandText = strsqlx
                        cmda.Parameters.Clear()
                        cmda.Parameters.AddWithValue("?", czybm_qj)
                        cmda.Parameters.AddWithValue("?", Trim(Me.DataGridView1.Rows(i).Cells(1).Value.ToString))
                        cmda.ExecuteNonQuery()

                        rtnstr = rtnstr + 1
                        execrows = 0
                    End If

                End If

            Next
            ' rtnstr counts only tasks whose main update changed a row; Str adds a leading space,
            ' so 3 prints as " 3".
            MsgBox("成功作废了 " & Str(rtnstr) & " 个事务登记！", MsgBoxStyle.Information, "作废提示")
            writetolog(czy_qj & "作废了 " & Str(rtnstr) & " 个事务登记")
            getdatadridview()
        Catch ex As Exception
            ' The error message reports how many tasks were voided before the failure, and the
            ' grid is reloaded so it matches the database.
            MsgBox(ex.Message.ToString & vbCrLf & "已作废 " & Str(rtnstr) & " 个事务登记", MsgBoxStyle.Exclamation, "提示信息")
            getdatadridview()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the bound grid to a new visible Excel workbook one cell at a time. The title goes in
    ''' row 1 and the headers in row 2, and grid row r goes to sheet row r+3. The Excel instance is
    ''' left open for the user.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox("无查询结果，请确认。", MsgBoxStyle.Information, "提示信息")
            Exit Sub
        End If
        Dim objApp As Excel.Application
        Dim row, col As Integer

        Try
            objApp = New Excel.Application
            objApp.Workbooks.Add(True)
            objApp.Visible = True
            objApp.Cells(1, 1) = "事务登记清册"
            objApp.Range("a1:m1").MergeCells = True
            objApp.Range("a1:m1").Font.Bold = True
            objApp.Range("a1:m1").Font.Size = 18
            objApp.Range("a1:m1").HorizontalAlignment = Excel.Constants.xlCenter
            objApp.Range("a1:m1").VerticalAlignment = Excel.Constants.xlCenter
            '列标题

            For col = 0 To Me.DataGridView1.ColumnCount - 2
                ' ColumnCount - 2 stops before the last, hidden status-code column, so thirteen
                ' columns are written, which matches the a..m ranges used for formatting.
                objApp.Cells(2, col + 1) = Me.DataGridView1.Columns(col).HeaderText
            Next
            objApp.Range("a2:m2").Font.Bold = True
            objApp.Range("a2:m2").Font.Size = 12
            objApp.Range("a2:m2").HorizontalAlignment = Excel.Constants.xlCenter
            objApp.Range("a2:m2").VerticalAlignment = Excel.Constants.xlCenter
            objApp.Range("a2:m2").Borders.LineStyle = 1
            '导出单元的值
            For row = 0 To Me.DataGridView1.RowCount - 1
                For col = 0 To Me.DataGridView1.ColumnCount - 2
                    ' DBNull cells become empty strings; every other value is written as its
                    ' ToString text.
                    If Me.DataGridView1.Item(col, row).Value Is System.DBNull.Value Then
                        objApp.Cells(row + 3, col + 1) = ""
                    Else
                        objApp.Cells(row + 3, col + 1) = DataGridView1.Item(col, row).Value.ToString
                    End If

                Next
                ' Trim turns the numeric row into text for the address; only column A, the serial
                ' number, is centred, while the borders span a through m.
                objApp.Range("a" & Trim(row + 3) & ":a" & Trim(row + 3)).HorizontalAlignment = Excel.Constants.xlCenter
                objApp.Range("a" & Trim(row + 3) & ":a" & Trim(row + 3)).VerticalAlignment = Excel.Constants.xlCenter
                objApp.Range("a" & Trim(row + 3) & ":m" & Trim(row + 3)).Borders.LineStyle = 1
            Next
            writetolog(czy_qj & "导出事务登记情况表")

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")

        End Try

    End Sub

    Private Sub PictureBox9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        Me.PictureBox9.BackgroundImage = My.Resources.daochu4
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        Me.PictureBox9.BackgroundImage = My.Resources.daochu3
    End Sub
End Class
