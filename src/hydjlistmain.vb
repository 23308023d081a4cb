' Lists registered meetings from the joined tables bm_czy and dj_hydjb in a grid, filtered by a
' date range, a search text and a chosen column, and exports the grid to Excel. getdatadridview
' builds one of eight SELECT texts (two sjklx values, all-columns or one column, czrq or hysj as
' the date field), fills a DataTable through an OleDbDataAdapter and binds it to DataGridView1.
' Both the load handler and the PictureBox2 click call it. PictureBox6 copies whatever the grid
' holds into a new workbook, so it depends on the column layout that getdatadridview sets. The
' remaining handlers swap hover images, close or minimise the form, fade it in with Timer1 and let
' PictureBox1 drag the form through the shared drag, mousex and mousey fields.
Imports System.Data.OleDb
Public Class hydjlistmain

    ''' <summary>
    ''' Builds the query from the two date pickers, TextBox1, ComboBox2 and RadioButton1, runs it,
    ''' and rebinds DataGridView1 to the result. Any exception from conntosql onward is shown in a
    ''' message box rather than raised.
    ''' </summary>
    Private Sub getdatadridview()
        Dim sql, str11 As String
        Dim diy1 As New OleDbDataAdapter
        Dim dataset11 As New DataSet
        Dim table11 As New DataTable

        ' Dates are taken as the pickers' displayed text and spliced into the SQL as literals, so
        ' the comparison depends on that text being in a form the database parses as a date.
        Dim stdate As String = DateTimePicker1.Text
        ' The end date gets " 23:59:59" so that BETWEEN covers the whole last day. A picker showing
        ' yyyy-MM-dd would otherwise mean midnight at the start of that day, and meetings later
        ' that day would drop out.
        Dim enddate As String = DateTimePicker2.Text & " 23:59:59"

        Dim findstr As String
        ' Trim drops surrounding spaces, and each single quote is doubled so it stays inside the
        ' quoted LIKE literal, e.g. O'Neil becomes O''Neil. Empty text yields '%%', which matches
        ' any non-null value.
        findstr = Trim(TextBox1.Text).Replace("'", "''")

 
        ' Maps the ComboBox2 caption to one column name for the single-column search; only the
        ' branches where SelectedIndex is not 0 use it.
        If ComboBox2.Text = "会议编号" Then sql = "b.hybh"
        If ComboBox2.Text = "登记人" Then sql = "a.czy"
        If ComboBox2.Text = "会议名称" Then sql = "b.hymc"
        If ComboBox2.Text = "通知单位" Then sql = "b.tzdw"
        If ComboBox2.Text = "会议内容" Then sql = "b.hynr"
        If ComboBox2.Text = "接话人" Then sql = "b.jhr"
        If ComboBox2.Text = "会议地址" Then sql = "b.hydz"
        If ComboBox2.Text = "主持领导" Then sql = "b.zcld"
        If ComboBox2.Text = "领导批示" Then sql = "b.ldps"
        If ComboBox2.Text = "参加人" Then sql = "b.cjr"

        ' Every branch selects the same 17 columns in the same order, which the fixed column
        ' indexes in the grid setup and the a:q range in the export rely on. Only rows whose
        ' b.zfrq is later than the server's current time are kept.
        If sjklx = "sql" Then
            ' Index 0 ORs a LIKE test over ten columns, so a row appears if the search text occurs
            ' in any one of them.
            If Me.ComboBox2.SelectedIndex = 0 Then
                ' RadioButton1 picks b.czrq as the field checked against the date range; otherwise
                ' b.hysj is used.
                If RadioButton1.Checked = True Then
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                    " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.zfrq>GETDATE()  and b.czrq between  '" & stdate & "' and '" & enddate & "' " & _
                    "and (b.hybh like '%" & findstr & "%' " & _
                    "or a.czy like '%" & findstr & "%' " & _
                    "or b.hymc like '%" & findstr & "%' " & _
                    "or b.tzdw like '%" & findstr & "%' " & _
                    "or b.jhr like '%" & findstr & "%' " & _
                    "or b.zcld like '%" & findstr & "%' " & _
                    "or b.ldps like '%" & findstr & "%' " & _
                    "or b.cjr like '%" & findstr & "%' " & _
                    "or b.hydz  like '%" & findstr & "%' " & _
                    "or b.hynr  like '%" & findstr & "%')  order by b.hyid desc"
                Else
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                    " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.zfrq>GETDATE()  and b.hysj between  '" & stdate & "' and  '" & enddate & "' " & _
                    "and (b.hybh like '%" & findstr & "%' " & _
                    "or a.czy like '%" & findstr & "%' " & _
                    "or b.hymc like '%" & findstr & "%' " & _
                    "or b.tzdw like '%" & findstr & "%' " & _
                    "or b.jhr like '%" & findstr & "%' " & _
                    "or b.zcld like '%" & findstr & "%' " & _
                    "or b.ldps like '%" & findstr & "%' " & _
                    "or b.cjr like '%" & findstr & "%' " & _
                    "or b.hydz  like '%" & findstr & "%' " & _
                    "or b.hynr  like '%" & findstr & "%')  order by b.hyid desc"
                End If
            Else
                If RadioButton1.Checked = True Then
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                    " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.zfrq>GETDATE()   and b.czrq between  '" & stdate & "' and '" & enddate & "' and  " & sql & " like '%" & findstr & "%'   order by b.hyid desc "

                Else
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                        " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.zfrq>GETDATE()   and b.hysj between  '" & stdate & "' and '" & enddate & "' and  " & sql & " like '%" & findstr & "%'   order by b.hyid desc "
                End If
            End If
        End If

        ' Same four query shapes as above, but Access has no GETDATE, so Now is used instead, and
        ' each date string is wrapped in cdate() so it is compared as a date rather than as text.
        If Module1.sjklx = "access" Then
            If Me.ComboBox2.SelectedIndex = 0 Then
                If RadioButton1.Checked = True Then
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                    " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.zfrq> Now  and b.czrq between  cdate('" & stdate & "') and  cdate('" & enddate & "')  " & _
                "and (b.hybh like '%" & findstr & "%' " & _
                "or a.czy like '%" & findstr & "%' " & _
                "or b.hymc like '%" & findstr & "%' " & _
                "or b.tzdw like '%" & findstr & "%' " & _
                "or b.jhr like '%" & findstr & "%' " & _
                "or b.zcld like '%" & findstr & "%' " & _
                "or b.ldps like '%" & findstr & "%' " & _
                "or b.cjr like '%" & findstr & "%' " & _
                "or b.hydz  like '%" & findstr & "%' " & _
                "or b.hynr  like '%" & findstr & "%')  order by b.hyid desc"
                Else
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                    " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.zfrq>  Now  and b.hysj between  cdate('" & stdate & "')  and  cdate('" & enddate & "') " & _
                "and (b.hybh like '%" & findstr & "%' " & _
                "or a.czy like '%" & findstr & "%' " & _
                "or b.hymc like '%" & findstr & "%' " & _
                "or b.tzdw like '%" & findstr & "%' " & _
                "or b.jhr like '%" & findstr & "%' " & _
                "or b.zcld like '%" & findstr & "%' " & _
                "or b.ldps like '%" & findstr & "%' " & _
                "or b.cjr like '%" & findstr & "%' " & _
                "or b.hydz  like '%" & findstr & "%' " & _
                "or b.hynr  like '%" & findstr & "%')  order by b.hyid desc"
                End If
            Else
                If RadioButton1.Checked = True Then
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                    " from bm_czy a,dj_hydjb b where a.czybm=b.czybm  and b.zfrq>now   and b.czrq between  cdate('" & stdate & "') and  cdate('" & enddate & "')  and  " & sql & " like '%" & findstr & "%'   order by b.hyid desc "
                Else
                    str11 = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj  " & _
                        " from bm_czy a,dj_hydjb b where a.czybm=b.czybm  and b.zfrq>now   and b.hysj between  cdate('" & stdate & "')  and  cdate('" & enddate & "')  and " & sql & " like '%" & findstr & "%'   order by b.hyid desc "
                End If
            End If
        End If


        Try
            ' conntosql is called before the command is built on oleDbConnection1.
            conntosql()
            Dim Sqlcommand_dbf_data As New OleDbCommand(str11, oleDbConnection1)
            diy1.SelectCommand = Sqlcommand_dbf_data
            ' Fill creates the table named czy inside dataset11; table11 then points to it.
            diy1.Fill(dataset11, "czy")
            table11 = dataset11.Tables("czy")
            ' DataSource must be cleared before Rows.Clear, because a bound DataGridView refuses
            ' to clear its rows. SuspendLayout and ResumeLayout bracket the rebinding so the grid
            ' lays out once.
            Me.DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            Me.DataGridView1.Rows.Clear()
            Me.DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True '设置可以导入表头
            DataGridView1.DataSource = table11
            Me.DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Header indexes follow the SELECT order: column 0 is hyid, 1 is hybh, and so on
            ' through 16, which is pssj.
            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "会议编号"
            DataGridView1.Columns(2).HeaderText = "登记日期"
            DataGridView1.Columns(3).HeaderText = "登记人"
            DataGridView1.Columns(4).HeaderText = "通知单位"
            DataGridView1.Columns(5).HeaderText = "会议名称"
            DataGridView1.Columns(6).HeaderText = "会议时间"
            DataGridView1.Columns(7).HeaderText = "会议地址"
            DataGridView1.Columns(8).HeaderText = "通知方式"
            DataGridView1.Columns(9).HeaderText = "主持领导"
            DataGridView1.Columns(10).HeaderText = "来电号码"
            DataGridView1.Columns(11).HeaderText = "接话人"
            DataGridView1.Columns(12).HeaderText = "会议内容"
            DataGridView1.Columns(13).HeaderText = "作废日期"
            DataGridView1.Columns(14).HeaderText = "领导批示"
            DataGridView1.Columns(15).HeaderText = "参加人"
            DataGridView1.Columns(16).HeaderText = "批示日期"

            ' Columns 8, 10, 11 and 16 get no width because they are hidden just below.
            DataGridView1.Columns(0).Width = 40	'写入 
            DataGridView1.Columns(1).Width = 60	'写入 
            DataGridView1.Columns(2).Width = 110
            DataGridView1.Columns(3).Width = 60	'写入 
            DataGridView1.Columns(4).Width = 100	'写入 
            DataGridView1.Columns(5).Width = 110	'写入 
            DataGridView1.Columns(6).Width = 100	'写入 
            DataGridView1.Columns(7).Width = 100	'写入 
            DataGridView1.Columns(9).Width = 60	'写入 
            DataGridView1.Columns(12).Width = 100	'写入
            DataGridView1.Columns(13).Width = 80	'写入 
            DataGridView1.Columns(14).Width = 100	'写入 
            DataGridView1.Columns(15).Width = 100	'写入 

            ' Hidden columns stay in the grid and are still exported to Excel, because the export
            ' loops over ColumnCount without checking Visible.
            DataGridView1.Columns(8).Visible = False
            DataGridView1.Columns(10).Visible = False
            DataGridView1.Columns(11).Visible = False
            DataGridView1.Columns(16).Visible = False


            ' Replaces column 0 (hyid) in each row with a running number starting at 1. Since rows
            ' come ordered by hyid descending, the newest record gets 1. The loop runs to
            ' table11.Rows.Count, so an extra new-row line in the grid is not touched.
            For xh1 = 1 To table11.Rows.Count
                DataGridView1.Rows(xh1 - 1).Cells(0).Value = xh1
            Next

            ' Logs the search with the czy_qj prefix only after the grid has been bound without
            ' error.
            Call writetolog(Module1.czy_qj & "查询会议登记情况")
            DataGridView1.ResumeLayout()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
  
    ''' <summary>
    ''' The search button reruns the whole query with the current filter values.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview()
    End Sub

    ''' <summary>
    ''' Hover handlers swap each picture button between two resource images; MouseLeave restores the
    ''' first.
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

    Private Sub PictureBox6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.daochu4
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.daochu3
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
  
    End Sub
    ''' <summary>
    ''' Copies the grid, header texts included, into a new visible Excel workbook: the title goes in
    ''' row 1, headers in row 2, and data from row 3 on.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        ' Stops with a notice when the grid has no rows to export.
        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox("无查询结果，请确认。", MsgBoxStyle.Information, "提示信息")
            Exit Sub
        End If

        Dim i, j, c As Integer
        Try
            ' Cells and Range calls on Eapp write into the active sheet of the new workbook; the
            ' Excel window is left open for the user after the loop.
            Dim Eapp As New Excel.Application   '首先引用Eapp，这是一个Excel应用程序

            Eapp.Workbooks.Add(True)   '新建Workbooks集合中的Workbook，相当于Excel中新建一个工作簿
            Eapp.Visible = True        '要使新建的工作簿可见，将对象Eapp的Visible属性设为True

            Eapp.Cells(1, 1) = "会议登记清册"
            ' a1:q1 spans 17 columns, one per selected field, so the title is centred over the
            ' whole table.
            Eapp.Range("a1:q1").MergeCells = True
            Eapp.Range("a1:q1").Font.Bold = True
            Eapp.Range("a1:q1").Font.Size = 18
            Eapp.Range("a1:q1").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            Eapp.Range("a1:q1").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

            For c = 0 To DataGridView1.ColumnCount - 1
                Eapp.Cells(2, c + 1) = DataGridView1.Columns(c).HeaderText   '第一行为DataGridView的columns的HeaderText属性
            Next

            Eapp.Range("a2:q2").Font.Bold = True
            Eapp.Range("a2:q2").Font.Size = 12
            Eapp.Range("a2:q2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            Eapp.Range("a2:q2").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            Eapp.Range("a2:q2").Borders.LineStyle = 1


            ' Grid row i goes to sheet row i + 3 and grid column j to sheet column j + 1. DBNull
            ' values become empty cells; all others are written as their ToString text.
            For i = 0 To DataGridView1.RowCount - 1
                For j = 0 To DataGridView1.ColumnCount - 1
                    If Me.DataGridView1.Item(j, i).Value Is DBNull.Value Then
                        Eapp.Cells(i + 3, j + 1) = ""
                    Else
                        Eapp.Cells(i + 3, j + 1) = Me.DataGridView1.Item(j, i).Value.ToString
                    End If

                Next
                ' Trim turns the row number into text for the address, e.g. i = 0 gives a3:a3.
                ' Column a holds the running number and is centred, and a:q of that row gets
                ' borders.
                Eapp.Range("a" & Trim(i + 3) & ":a" & Trim(i + 3)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                Eapp.Range("a" & Trim(i + 3) & ":a" & Trim(i + 3)).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                Eapp.Range("a" & Trim(i + 3) & ":q" & Trim(i + 3)).Borders.LineStyle = 1
            Next
            Call writetolog(czy_qj & "导出会议登记情况表")
        Catch ex As Exception
            ' Any error while driving Excel is reported and ends the export without writing the
            ' log entry.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")

            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Places the form through setwinpostion, starts it fully transparent for the Timer1 fade-in,
    ''' then selects ComboBox2 index 0 so the first query searches all ten columns.
    ''' </summary>
    Private Sub hydjlistmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call setwinpostion(Me)
        Me.Opacity = 0.0      '设置透明度为0即完全透明
        Timer1.Interval = 100 '设置时间为100毫秒
        Timer1.Enabled = True '开始计时
        ComboBox2.SelectedIndex = 0
        getdatadridview()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Raises opacity by 0.1 every 100 ms, so the form is fully shown after about ten ticks
        ' (roughly one second). The timer then stops itself.
        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.1 '将窗体透明度增加0.1
        Else
            Timer1.Enabled = False '停止计时
        End If

    End Sub
    ''' <summary>
    ''' Drag state shared by the PictureBox1 mouse handlers: drag is true between MouseDown and
    ''' MouseUp, and mousex and mousey hold the cursor's offset from the form's top-left corner.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex, mousey As Integer
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        ' The offset is taken in screen coordinates, e.g. form Left 100 and cursor X 150 give
        ' mousex 50.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            ' Keeps that offset constant: with mousex 50, a cursor at X 300 puts Left at 250, so
            ' the form follows the cursor without jumping.
            Top = Windows.Forms.Cursor.Position.Y - mousey
            Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' Closes the form in the same way PictureBox3 does.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Me.Close()
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.tuichu3
    End Sub
End Class
