''' <summary>
''' A window for searching, voiding and exporting registered work items. getdatadridview builds a
''' query over dj_swdjb joined to bm_czy and fills DataGridView1, and most actions end by calling it
''' again so the grid stays current. The filter comes from the date range, from the radio button
''' that picks which date column is tested, and from the keyword with its field chosen in ComboBox2.
''' The query text has two dialects, chosen by the shared sjklx flag. Voiding and the Excel export
''' both read the grid rather than the database, so they depend on its column layout: 13 visible
''' columns plus a hidden status column at index 13.
''' </summary>
Public Class shiwuchulixg
    ''' <summary>
    ''' Set while the left mouse button is held on PictureBox1, so MouseMove only moves the form
    ''' during a drag.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' The cursor's offset from the form's top-left corner, taken at MouseDown and kept fixed while
    ''' dragging.
    ''' </summary>
    Dim mousex, mousey As Integer
    ''' <summary>
    ''' Rebuilds the result grid: it chooses the WHERE field, builds the dialect-specific SQL, binds
    ''' one "%keyword%" parameter per placeholder, fills a DataTable and then relabels and colours
    ''' each row by its status.
    ''' </summary>
    Private Sub getdatadridview()
        Dim tiaojianstr, sqlstr As String
        Dim swdadp = New OleDb.OleDbDataAdapter
        Dim swdds = New DataSet
        Dim swdtbl As DataTable = New DataTable
        Dim startrqtj, endrqtj As String
        Dim guanjianzi As String
        ' The picker's display text goes straight into the SQL as a date literal, so the database
        ' must be able to parse that format.
        startrqtj = DateTimePicker1.Text
        ' The end date gets " 23:59:59" so that the whole last day falls inside BETWEEN. Without it,
        ' the range would stop at midnight at the start of that day.
        endrqtj = DateTimePicker2.Text & " 23:59:59"
        guanjianzi = Trim(Me.TextBox1.Text)
        ' Maps the visible label of the search field to a column expression; for index 0 this
        ' value is not used, because the all-fields query lists its own columns.
        If ComboBox2.Text = "事务编号" Then tiaojianstr = "b.swbh"
        If ComboBox2.Text = "登 记 人" Then tiaojianstr = "a.czy"
        If ComboBox2.Text = "事务名称" Then tiaojianstr = "b.swmc"
        If ComboBox2.Text = "事务来源" Then tiaojianstr = "b.swly"
        If ComboBox2.Text = "事务类型" Then tiaojianstr = "b.swlx"
        If ComboBox2.Text = "事务内容" Then tiaojianstr = "b.swnr"
        If ComboBox2.Text = "事务要求" Then tiaojianstr = "b.blyq"
        If ComboBox2.Text = "办理人员" Then tiaojianstr = "b.blry"
        ' A progress note that holds the word: the subquery takes the word too.
        If ComboBox2.Text = "办理情况" Then tiaojianstr = "(select max(c.blqk) from dj_swblqkb c where c.swbh=b.swbh and c.blqk like ?)"

        ' SQL Server dialect: dates are compared as quoted strings. RadioButton1 tests the
        ' registration date czrq, and otherwise the deadline blqx is tested.
        If sjklx = "sql" Then
            ' Index 0 searches eight columns at once with OR, which gives eight positional
            ' placeholders that must all be bound below.
            If ComboBox2.SelectedIndex = 0 Then
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
                " from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.czrq between  '" & startrqtj & "' and '" & endrqtj & "'" & _
                " and (b.swbh like ? or a.czy like ?" & _
                " or b.swmc like ? or b.swly like ?" & _
                " or b.swlx like ? or b.swnr like ?" & _
                " or b.blyq like ? or b.blry like ? )" & _
                " order by b.swid desc"

                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
               " from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.blqx between  '" & startrqtj & "' and '" & endrqtj & "'" & _
                  " and (b.swbh like ? or a.czy like ?" & _
               " or b.swmc like ? or b.swly like ?" & _
               " or b.swlx like ? or b.swnr like ?" & _
               " or b.blyq like ? or b.blry like ? )" & _
               " order by b.swid desc"
                End If

            Else
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
                " from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.czrq between  '" & startrqtj & "' and '" & endrqtj & "' and  " & tiaojianstr & " like ?  " & _
                " order by b.swid desc "
                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
                  " from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.blqx between  '" & startrqtj & "' and '" & endrqtj & "' and  " & tiaojianstr & " like ?  " & _
                  " order by b.swid desc "
                End If

            End If

        End If


        ' Access dialect: the same four queries, with the date strings wrapped in cdate() so
        ' Access compares them as dates and not as text.
        If sjklx = "access" Then
            If ComboBox2.SelectedIndex = 0 Then
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
                " from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.czrq between  cdate('" & startrqtj & "') and  cdate('" & endrqtj & "') and (b.swbh like ? or a.czy like ?" & _
                " or b.swmc like ? or b.swly like ?" & _
                " or b.swlx like ? or b.swnr like ?" & _
                " or b.blyq like ? or b.blry like ? )" & _
                " order by b.swid desc"

                Else

                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
              " from bm_czy a,dj_swdjb b where a.czybm=b.czybm   and b.blqx between  cdate('" & startrqtj & "') and  cdate('" & endrqtj & "') and (b.swbh like ? or a.czy like ?" & _
                " or b.swmc like ? or b.swly like ?" & _
                " or b.swlx like ? or b.swnr like ?" & _
                " or b.blyq like ? or b.blry like ? )" & _
                " order by b.swid desc"

                End If
            Else
                If RadioButton1.Checked Then
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
               " from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.czrq between  cdate('" & startrqtj & "') and  cdate('" & endrqtj & "') and  " & tiaojianstr & " like ?  " & _
              " order by b.swid desc "

                Else
                    sqlstr = "select b.swid,b.swbh,b.czrq,a.czy,b.swmc,b.swly,b.swlx,b.swnr,b.blyq,b.blry,b.blqx,'',b.zfrq,b.ztbj " & _
             " from bm_czy a,dj_swdjb b where a.czybm=b.czybm      and b.blqx between  cdate('" & startrqtj & "') and  cdate('" & endrqtj & "') and  " & tiaojianstr & " like ?  " & _
            " order by b.swid desc "

                End If
            End If

        End If
        Try
            Call conntosql()
            Dim sqlcommand = New OleDb.OleDbCommand(sqlstr, oleDbConnection1)
            ' OleDb placeholders are positional, so the number of bound values must match the "?"
            ' count in the chosen query: 8 for the all-fields search, 2 for progress notes (one in
            ' the subquery, one in the outer LIKE), and 1 otherwise.
            Dim canshushu As Integer = 1
            If ComboBox2.SelectedIndex = 0 Then canshushu = 8
            If ComboBox2.Text = "办理情况" Then canshushu = 2
            For ip As Integer = 1 To canshushu
                ' Each parameter gets the same value; for keyword "abc" all of them are "%abc%",
                ' and an empty keyword gives "%%", which matches any non-null value.
                sqlcommand.Parameters.AddWithValue("?", "%" & guanjianzi & "%")
            Next
            swdadp.SelectCommand = sqlcommand
            swdadp.Fill(swdds, "swd")
            swdtbl = swdds.Tables("swd")

            ' The old data source must be detached first, because Rows.Clear throws on a bound
            ' grid.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()

            ' The columns come from the query's 14 selected fields, so the index-based headers and
            ' widths below follow the SELECT order exactly.
            DataGridView1.AutoGenerateColumns = True

            DataGridView1.DataSource = swdtbl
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
            ' Column 11 is the empty '' literal from the query, kept as a slot that the row loop
            ' fills with a status label.
            DataGridView1.Columns(11).HeaderText = "状态"
            DataGridView1.Columns(12).HeaderText = "作废日期"
            ' Column 13 holds ztbj, the raw status code. It stays hidden but is read by the row
            ' loop, and the export leaves it out.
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

            ' The loop counter runs from 1 and the row index is iz - 1, so the first row gets
            ' sequence number 1 in place of its swid.
            For iz As Integer = 1 To swdtbl.Rows.Count Step 1

                Me.DataGridView1.Rows(iz - 1).Cells(0).Value = iz
                ' The code maps ztbj 10, 0 and -1 to three labels and colours the last two rows;
                ' any other value keeps a blank status cell.
                If Trim(DataGridView1.Rows(iz - 1).Cells(13).Value.ToString) = "10" Then DataGridView1.Rows(iz - 1).Cells(11).Value = "已办结"
                If DataGridView1.Rows(iz - 1).Cells(13).Value = "0" Then
                    DataGridView1.Rows(iz - 1).Cells(11).Value = "办理中"
                    DataGridView1.Rows(iz - 1).DefaultCellStyle.BackColor = Color.SkyBlue
                End If
                If DataGridView1.Rows(iz - 1).Cells(13).Value = "-1" Then
                    DataGridView1.Rows(iz - 1).Cells(11).Value = "已作废"
                    DataGridView1.Rows(iz - 1).DefaultCellStyle.BackColor = Color.Red
                End If
                ' Clears the selection the grid makes by default, so voiding acts only on rows the
                ' user picks.
                DataGridView1.Rows(iz - 1).Selected = False

            Next

            ' The log entry is written only after the grid has filled without error.
            writetolog(czy_qj & "查询事务登记情况")
            DataGridView1.ResumeLayout()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)

        End Try
    End Sub

   
    ''' <summary>
    ''' Runs the search with the current filter values.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview()
    End Sub

    ''' <summary>
    ''' The hover handlers below swap each picture button's background between two images, one on
    ''' enter and one on leave.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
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

    ''' <summary>
    ''' PictureBox3 and PictureBox8 both close the form.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

  
    ''' <summary>
    ''' Opens the detail window for the double-clicked item. Its number from column 1 goes into the
    ''' shared curselectswbh, which that window reads. An open window is closed first so it is shown
    ''' again for the new item. Any error, such as having no current row, is ignored silently.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try

            If shiwuchuli.Visible Then shiwuchuli.Close()
            curselectswbh = Trim(DataGridView1.CurrentRow.Cells(1).Value.ToString)
            shiwuchuli.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets up the fade-in, makes the all-fields search the default, moves the start date three
    ''' months back and loads the first results.
    ''' </summary>
    Private Sub hydjlistmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        ' Starts fully transparent; Timer1 adds 0.1 every 100 ms, so the form reaches full opacity
        ' after about ten ticks (roughly one second).
        Me.Opacity = 0.0
        Timer1.Interval = 100
        Timer1.Enabled = True
        ComboBox2.SelectedIndex = 0
        Dim t As Date = Now.AddMonths(-3)
        DateTimePicker1.Value = t
        getdatadridview()
        ' This sets the shared swxgqxbj flag to True whenever the form loads.
        If swxgqxbj = False Then swxgqxbj = True

    End Sub

 
    ''' <summary>
    ''' Stops itself once opacity reaches 1, so the timer runs only during the fade-in.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1 Then
            Me.Opacity += 0.1

        Else
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' PictureBox1 acts as a title bar for dragging the form.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Keeps the grab offset fixed: with the form at Left 100 and the cursor at 130, the offset is
    ''' 30, so moving the cursor to 200 puts Left at 170.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Cursor.Position.Y - mousey
            Me.Left = Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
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
    ''' Voids every selected row that passes the database conditions and counts the successes in c.
    ''' Only when the registration update changes a row does it also update the linked dj_dxtz and
    ''' dj_task rows. It then reloads the grid, even after an error.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Dim sqlstr As String
        Dim cmd = New OleDb.OleDbCommand
        Dim i, c As Integer
        c = 0
        Try

            Call conntosql()
            ' The connection is opened before the confirmation, so choosing No leaves the method
            ' with the connection already opened.
            Dim xz As MsgBoxResult = MsgBox("请确认是否作废所选事务登记？", vbYesNo + MsgBoxStyle.Exclamation, "提示信息")

            If xz = MsgBoxResult.No Then Exit Sub
            cmd.Connection = oleDbConnection1

            For iz As Integer = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(iz).Selected Then
                    ' The WHERE clause leaves out items whose ztbj is -1 or 10 and those whose
                    ' zfrq is not later than now, so such rows report 0 changed rows and are
                    ' skipped.
                    If sjklx = "sql" Then sqlstr = "update dj_swdjb set ztbj=-1,zfrq=getdate(),czybm_zf=" & czybm_qj & " where zfrq>getdate() and ztbj<>-1 and  ztbj<>10 and swbh=?"

                    If sjklx = "access" Then sqlstr = "update dj_swdjb set ztbj=-1,zfrq=now,czybm_zf=" & czybm_qj & " where zfrq>now and ztbj<>-1 and ztbj<>10 and swbh=?"
                    cmd.CommandText = sqlstr
                    cmd.Parameters.Clear()
                    ' Parameters are cleared for each row, so the single "?" is always bound to
                    ' the current row's item number from column 1.
                    cmd.Parameters.AddWithValue("?", DataGridView1.Rows(iz).Cells(1).Value.ToString)
                    i = cmd.ExecuteNonQuery()
                    If i > 0 Then
                        ' The parameter from the first update is still bound, so both follow-up
                        ' updates match hybh against the same item number.
                        sqlstr = "update dj_dxtz set fszt=-3  where fszt>=-1 and fszt<=0 and hybh=?"
                        cmd.CommandText = sqlstr
                        cmd.ExecuteNonQuery()
                        ' Only task rows whose zfrq still equals 9999-12-31 get the void date and
                        ' the operator code.
                        If sjklx = "sql" Then sqlstr = "update dj_task set zfrq= getdate() ,czybm_zfr=" & czybm_qj & " where zfrq='9999-12-31'  and hybh=?"
                        If sjklx = "access" Then sqlstr = "update dj_task set zfrq= Now ,czybm_zfr=" & czybm_qj & " where zfrq=cdate('9999/12/31')  and hybh=?"
                        cmd.CommandText = sqlstr
                        cmd.ExecuteNonQuery()

                        ' c counts only rows where the first update changed something, so the
                        ' message reports real voids and not the number of selected rows.
                        c += 1
                        i = 0
                    End If

                End If

            Next
            MsgBox("成功作废了 " & Str(c) & " 个事务登记！", vbInformation, "作废提示")
            writetolog(czy_qj & "作废了 " & Str(c) & " 个事务登记")
            getdatadridview()

        Catch ex As Exception
            ' Updates are not rolled back, so the message and log report how many items were
            ' already voided before the failure.
            MsgBox(ex.Message.ToString & vbCrLf & "已作废 " & Str(c) & " 个事务登记", MsgBoxStyle.Exclamation, "提示信息")
            writetolog(czy_qj & "作废事务登记出错，已作废 " & Str(c) & " 个事务登记")
            getdatadridview()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the grid into a new visible Excel workbook: a merged title in row 1, headers in row 2
    ''' and data from row 3. Cells are written one at a time through the Excel interop.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        If DataGridView1.Rows.Count = 0 Then

            MsgBox("无查询结果，请确认。", vbInformation, "提示信息")
            Exit Sub
        End If
        Try
            Dim xlapp As Excel.Application = New Excel.ApplicationClass
            ' 创建一个Excel进程,注：可引用APPLICATION
            xlapp.Workbooks.Add(True)

            ' VisiBLE属性表示是否显示该进程
            xlapp.Visible = True

            '直接使用单元的Cells 属性赋值
            xlapp.Cells(1, 1) = "事务登记清册"

            xlapp.Range("a1:m1").MergeCells = True
            xlapp.Range("a1:m1").Font.Bold = True
            xlapp.Range("a1:m1").Font.Size = 18
            xlapp.Range("a1:m1").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            xlapp.Range("a1:m1").VerticalAlignment = Excel.XlHAlign.xlHAlignCenter

            ' ColumnCount - 2 stops before the hidden status column, so 13 columns are written,
            ' matching the A:M ranges used for formatting.
            For ix As Integer = 0 To DataGridView1.ColumnCount - 2

                xlapp.Cells(2, ix + 1) = DataGridView1.Columns(ix).HeaderText

            Next

            xlapp.Range("a2:m2").Font.Bold = True ' 设置标题加粗

            xlapp.Range("a2:m2").Font.Size = 12
            xlapp.Range("a2:m2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            xlapp.Range("a2:m2").VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
            xlapp.Range("a2:m2").Borders.LineStyle = 1

            For ix As Integer = 0 To DataGridView1.RowCount - 1

                For iy As Integer = 0 To DataGridView1.ColumnCount - 2

                    ' Database nulls are written as empty strings; every other value is written as
                    ' its ToString text.
                    If (DataGridView1(iy, ix).Value Is System.DBNull.Value) Then

                        xlapp.Cells(ix + 3, iy + 1) = ""

                    Else

                        ' Grid row ix goes to sheet row ix + 3, so grid row 0 lands on sheet row
                        ' 3, below the title and header rows.
                        xlapp.Cells(ix + 3, iy + 1) = DataGridView1(iy, ix).Value.ToString()

                    End If

                Next


                ' Trim turns the row number into a string to build addresses such as "a3:a3"; this
                ' centres the sequence-number column and draws borders across A to M for each row.
                xlapp.Range("a" & Trim(ix + 3) & ":a" & Trim(ix + 3)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                xlapp.Range("a" & Trim(ix + 3) & ":a" & Trim(ix + 3)).VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                xlapp.Range("a" & Trim(ix + 3) & ":m" & Trim(ix + 3)).Borders.LineStyle = 1

            Next
            writetolog(czy_qj & "导出事务登记情况表")

        Catch ex As Exception
            MsgBox(ex.Message.ToString, vbExclamation, "提示信息")
        End Try

    End Sub


    Private Sub PictureBox9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        Me.PictureBox9.BackgroundImage = My.Resources.daochu4
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        Me.PictureBox9.BackgroundImage = My.Resources.daochu3
    End Sub
End Class
