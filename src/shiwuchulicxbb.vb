''' <summary>
''' Searches the registered-task records for a chosen period and keyword, shows them in a grid and
''' can copy the grid into a new Excel workbook. getdatadridview builds one of eight SELECT
''' statements from three choices: the database kind in sjklx, whether the period filters the
''' registration date or the deadline, and whether the keyword is matched against every field or
''' only the one picked in ComboBox2. It runs on load and on each click of PictureBox2. The export
''' handler reads back what that method left in DataGridView1, so an export reflects the last query
''' shown. The rest fades the form in, drags it by PictureBox1 and swaps button images on hover.
''' </summary>
Public Class shiwuchulicxbb
    '窗体拖动
    Dim drag As Boolean '拖动
    ''' <summary>
    ''' Holds the cursor's offset from the form's left edge, taken at MouseDown; with mousey it
    ''' keeps the grab point fixed under the cursor while dragging.
    ''' </summary>
    Dim mousex As Integer '表示鼠标的x,y 坐标
    Dim mousey As Integer
    '窗体拖动结束
    Private Sub getdatadridview()
        Dim aa As String
        Dim sqlstr As String
        Dim mycommand As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
        Dim mycommand1 As OleDb.OleDbCommand
        Dim mydataset1 As DataSet = New DataSet
        Dim mytable1 As DataTable = New DataTable
        Dim ksrq, jsrq, gjz As String
        ksrq = DateTimePicker1.Text
        ' Appending " 23:59:59" makes the end day count: a task registered at 15:30 on the picked end
        ' day still falls inside BETWEEN.
        jsrq = DateTimePicker2.Text + " 23:59:59"
        ' The keyword is trimmed and later wrapped as %keyword%, so an empty box gives %% and LIKE
        ' matches any non-null text.
        gjz = Trim(TextBox1.Text)

        ' Maps the visible ComboBox2 caption to the column spliced into the single-field queries;
        ' captions must match exactly, including the spaces in 登 记 人.
        If ComboBox2.Text = "事务编号" Then aa = "b.swbh"
        If ComboBox2.Text = "登 记 人" Then aa = "a.czy"
        If ComboBox2.Text = "事务名称" Then aa = "b.swmc"
        If ComboBox2.Text = "事务来源" Then aa = "b.swly"
        If ComboBox2.Text = "事务类型" Then aa = "b.swlx"
        If ComboBox2.Text = "事务内容" Then aa = "b.swnr"
        If ComboBox2.Text = "事务要求" Then aa = "b.blyq"
        If ComboBox2.Text = "办理人员" Then aa = "b.blry"
        ' A progress note that holds the word: the subquery takes the word too.
        If ComboBox2.Text = "办理情况" Then aa = "(select max(c.blqk) from dj_swblqkb c where c.swbh=b.swbh and c.blqk like ?)"
        ' The Access branch below has the same four shapes, but it wraps both date parameters in
        ' cdate so the picker text is converted to a date before BETWEEN.
        If sjklx = "sql" Then
            ' Index 0 means search all fields: the keyword is ORed across eight columns, which is
            ' why eight keyword parameters are bound later.
            If ComboBox2.SelectedIndex = 0 Then
                ' RadioButton1 filters the period on the registration date czrq; otherwise the
                ' period filters the deadline blqx.
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "  and b.czrq between  ? and ? and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? ) " _
                             & " order by b.swid desc"
                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "  and b.blqx between  ? and ? and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? ) " _
                             & " order by b.swid desc"
                End If
            Else
                If RadioButton1.Checked Then
                    ' aa is concatenated as SQL text rather than bound, and its only values are
                    ' the fixed strings assigned above.
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "     and b.czrq between  ? and ? and  " + aa + " like ?  " _
                             & " order by b.swid desc "
                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "     and b.blqx between  ? and ? and  " + aa + " like ?  " _
                             & " order by b.swid desc "
                End If
            End If
        End If

        If sjklx = "access" Then
            If ComboBox2.SelectedIndex = 0 Then
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "  and b.czrq between  cdate(?) and  cdate(?) and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? ) " _
                             & " order by b.swid desc"
                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "  and b.blqx between  cdate(?) and  cdate(?) and (b.swbh like ? or a.czy like ? or b.swmc like ? or b.swly like ? or b.swlx like ? or b.swnr like ? or b.blyq like ? or b.blry like ? ) " _
                             & " order by b.swid desc"
                End If
            Else
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "     and b.czrq between  cdate(?) and  cdate(?) and  " + aa + " like ?  " _
                             & " order by b.swid desc "
                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj  from bm_czy a,dj_swdjb b where a.czybm=b.czybm " _
                             & "     and b.blqx between  cdate(?) and  cdate(?) and  " + aa + " like ?  " _
                             & " order by b.swid desc "
                End If
            End If
        End If
        Try
            conntosql()
            ' OleDb binds ? markers by position and ignores the parameter names, so parameters
            ' must be added in marker order: start date, end date, then each keyword marker.
            mycommand1 = New OleDb.OleDbCommand(sqlstr, oleDbConnection1)
            mycommand1.Parameters.AddWithValue("@ksrq", ksrq)
            mycommand1.Parameters.AddWithValue("@jsrq", jsrq)
            ' Keyword markers per query shape: 8 for the all-fields OR list, 1 for a single
            ' column, and 2 for 办理情况, where both the subquery and the outer LIKE take the keyword.
            ' Adding a searchable column means changing this count too.
            Dim gjzcount As Integer = If(ComboBox2.SelectedIndex = 0, 8, 1)
            If ComboBox2.Text = "办理情况" Then gjzcount = 2
            For k As Integer = 1 To gjzcount
                mycommand1.Parameters.AddWithValue("@gjz" & k, "%" & gjz & "%")
            Next
            mycommand.SelectCommand = mycommand1
            mycommand.Fill(mydataset1, "swd")
            mytable1 = mydataset1.Tables("swd")
            ' Unbinding comes first because Rows.Clear throws on a data-bound DataGridView.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            ' Columns are generated from the table's 14 fields, so the index-based headers and
            ' widths below follow the order of the select list.
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = mytable1
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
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
            ' Column 13 holds the raw ztbj code. It stays hidden, but the loop below reads it, and
            ' the Excel export skips it.
            DataGridView1.Columns(13).Visible = False
            ' Rows are numbered from 1. With 3 rows, cell 0 gets 1, 2 and 3 in place of swid; the
            ' query sorts by swid descending, so the highest swid gets 1.
            Dim recordbegin As Integer = 1
            Dim recordend As Integer = mytable1.Rows.Count
            For i As Integer = recordbegin To recordend
                DataGridView1.Rows(i - 1).Cells(0).Value = i
                ' Translates the status code into column 11: 10 becomes 已办结, 0 becomes 办理中 and -1
                ' becomes 已作废. Any other code leaves the column empty.
                If Trim(DataGridView1.Rows(i - 1).Cells(13).Value.ToString) = "10" Then
                    DataGridView1.Rows(i - 1).Cells(11).Value = "已办结"
                End If
                If DataGridView1.Rows(i - 1).Cells(13).Value = "0" Then
                    DataGridView1.Rows(i - 1).Cells(11).Value = "办理中"
                End If
                If DataGridView1.Rows(i - 1).Cells(13).Value = "-1" Then
                    DataGridView1.Rows(i - 1).Cells(11).Value = "已作废"
                End If

                DataGridView1.Rows(i - 1).Selected = False '取消行选中（背景不变灰）
            Next
            '写入日志
            writetolog(czy_qj + "查询事务登记情况")
            DataGridView1.ResumeLayout()
        Catch ex As Exception
            ' A failed query is only reported in a message box. No log entry is written, because
            ' writetolog runs only after the grid has been filled and formatted.
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        '按照查询条件筛选查询
        getdatadridview()
    End Sub

    ''' <summary>
    ''' Each hover pair swaps the button image between two resource versions, and the matching Leave
    ''' handler restores the idle image.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.startcx2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.startcx1
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub
    Private Sub PictureBox4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        PictureBox4.BackgroundImage = My.Resources.mix2
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.BackgroundImage = My.Resources.mix11
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PictureBox3 and PictureBox8 both close the form.
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Private Sub hydjlistmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting at zero opacity with the timer running gives the fade-in that Timer1_Tick
        ' carries out.
        setwinpostion(Me)
        Me.Opacity = 0
        Timer1.Interval = 100
        Timer1.Enabled = True
        ' Index 0 is selected before the first query, so the initial load is an all-fields search
        ' with the pickers' starting dates and an empty keyword.
        ComboBox2.SelectedIndex = 0
        getdatadridview()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Opacity rises by 0.1 every 100 ms, so it reaches full after about ten ticks, roughly one
        ' second, and then the timer stops itself.
        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        '拖动窗体
        drag = True '鼠标左键按下时，标记为可拖动
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left '当前鼠标的 x 轴座标－窗体的左边缘 x 座标
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top '同上
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then '若可以拖动时
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey '窗体的上边缘座标＝鼠标目前的 y 座标－前面所记录的 y 座标
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex '窗体的左边缘座标＝鼠标目前的 x 座标－前面所记录的 x 座标
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False '鼠标左键放开时，标记为不可拖动
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Me.Close()
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.tuichu3
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        '将datagridview单元格里的数据导出到excel表里
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("无查询结果，请确认。", MsgBoxStyle.Information, "提示信息")
            Return
        End If
        ' Excel is driven through COM interop, so Excel must be installed. The workbook is made
        ' visible to the user, and nothing here saves it.
        Try
            Dim xlApp As Excel.Application
            xlApp = New Excel.ApplicationClass
            xlApp.Application.Workbooks.Add(True)
            xlApp.Visible = True
            xlApp.Cells(1, 1) = "事务登记清册"

            ' a1:m1 spans 13 columns, which matches grid columns 0 to 12 written below.
            With xlApp.Range("a1:m1")
                .MergeCells = True
                .Font.Bold = True
                .Font.Size = 18
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
            End With
            '写标题
            For i As Integer = 0 To DataGridView1.ColumnCount - 2
                ' The loop stops at ColumnCount - 2, before the hidden zt column, so headers fill
                ' row 2 from A to M.
                xlApp.Cells(2, i + 1) = DataGridView1.Columns(i).HeaderText
            Next
            With xlApp.Range("a2:m2")
                .Font.Bold = True
                .Font.Size = 12
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Borders.LineStyle = 1
            End With
            '写数据 
            For i As Integer = 0 To DataGridView1.RowCount - 1
                ' Grid row i goes to sheet row i + 3, below the title in row 1 and the headers in
                ' row 2; grid row 0 lands in row 3.
                For j As Integer = 0 To DataGridView1.ColumnCount - 2
                    ' DBNull cells are written as empty text.
                    If DataGridView1(j, i).Value Is System.DBNull.Value Then
                        xlApp.Cells(i + 3, j + 1) = ""
                    Else
                        xlApp.Cells(i + 3, j + 1) = DataGridView1(j, i).Value.ToString()
                    End If
                Next
                ' Trim on the Integer turns it into text, which builds addresses such as a3:a3 for
                ' the first data row. Only the row-number column is centered, while borders span A
                ' to M.
                With xlApp.Range("a" & Trim(i + 3) & ":a" & Trim(i + 3))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                End With
                With xlApp.Range("a" & Trim(i + 3) & ":m" & Trim(i + 3))
                    .Borders.LineStyle = 1
                End With
            Next
            ' The export is logged only after every row has been written; a failure partway
            ' through goes to the message box instead.
            writetolog(czy_qj & "导出事务登记情况表")
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    Private Sub PictureBox9_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        PictureBox9.BackgroundImage = My.Resources.daochu4
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.BackgroundImage = My.Resources.daochu3
    End Sub
End Class
