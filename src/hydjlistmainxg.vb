''' <summary>
''' Lists meeting registrations from dj_hydjb joined to bm_czy in a grid, filtered by a date range
''' and a keyword, and lets the user void, open or export the listed rows. getdatadridview builds
''' the query, fills DataGridView1 and colours voided rows, and it runs on load, on the search
''' button and after every void. The void handler and the Excel export both read the grid, so they
''' work on whatever the last search produced. The global sjklx picks between two SQL dialects
''' ("sql" and "access"), and conntosql must run before oleDbConnection1 is used.
''' </summary>
Public Class hydjlistmainxg
    ''' <summary>
    ''' Rebuilds the grid from scratch; the SELECT always returns the same 17 columns in a fixed
    ''' order, which the header, width and visibility code below indexes by position.
    ''' </summary>
    Private Sub getdatadridview()
        Dim sql As String
        Dim select_seh As String
        Dim oleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter
        Dim ds As New System.Data.DataSet
        Dim dt1 As New DataTable
        Dim oleDbCommand1 As System.Data.OleDb.OleDbCommand
        Dim dtime1, dtime2, select_word As String
        dtime1 = DateTimePicker1.Text
        ' Appending the end-of-day time makes the range inclusive of the whole last day: if both
        ' pickers show the same day, rows from 00:00:00 through 23:59:59 of that day match.
        dtime2 = DateTimePicker2.Text + " 23:59:59"
        ' Single quotes are doubled because the keyword is spliced into a quoted literal, so ab'c
        ' becomes ab''c and stays inside the LIKE pattern.
        select_word = Trim(TextBox1.Text).Replace("'", "''")
        ' Maps the chosen field label to one column, qualified by its table alias (a for bm_czy, b
        ' for dj_hydjb); a label not in this list leaves select_seh unset, and that case is only
        ' reached outside index 0.
        If ComboBox2.Text = "会议编号" Then
            select_seh = "b.hybh"
        End If
        If ComboBox2.Text = "登记人" Then
            select_seh = "a.czy"
        End If
        If ComboBox2.Text = "会议名称" Then
            select_seh = "b.hymc"
        End If
        If ComboBox2.Text = "通知单位" Then
            select_seh = "b.tzdw"
        End If
        If ComboBox2.Text = "会议内容" Then
            select_seh = "b.hynr"
        End If
        If ComboBox2.Text = "接话人" Then
            select_seh = "b.jhr"
        End If
        If ComboBox2.Text = "会议地址" Then
            select_seh = "b.hydz"
        End If
        If ComboBox2.Text = "主持领导" Then
            select_seh = "b.zcld"
        End If
        If ComboBox2.Text = "领导批示" Then
            select_seh = "b.ldps"
        End If
        If ComboBox2.Text = "参加人" Then
            select_seh = "b.cjr"
        End If


        ' Four query shapes per dialect: index 0 searches the keyword across ten columns with OR,
        ' any other index searches only select_seh; RadioButton1 filters on registration date
        ' czrq, otherwise on meeting time hysj.
        If sjklx = "sql" Then
            If ComboBox2.SelectedIndex = 0 Then
                If RadioButton1.Checked Then
                    ' An empty keyword gives LIKE '%%', which matches every non-null value, so
                    ' only the date range then limits the result.
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm   and b.czrq between  '" & dtime1 & "' and '" & dtime2 & "' and (b.hybh like '%" & select_word & "%' or a.czy like '%" & select_word & "%' or b.hymc like '%" & select_word & "%' or b.tzdw like '%" & select_word & "%' or b.jhr like '%" & select_word & "%' or b.zcld like '%" & select_word & "%' or b.ldps like '%" & select_word & "%' or b.cjr like '%" & select_word & "%' or b.hydz  like '%" & select_word & "%' or b.hynr  like '%" & select_word & "%')  order by b.hyid desc"

                Else
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm   and b.hysj between  '" & dtime1 & "' and  '" & dtime2 & "' and (b.hybh like '%" & select_word & "%' or a.czy like '%" & select_word & "%' or b.hymc like '%" & select_word & "%' or b.tzdw like '%" & select_word & "%' or b.jhr like '%" & select_word & "%' or b.zcld like '%" & select_word & "%' or b.ldps like '%" & select_word & "%' or b.cjr like '%" & select_word & "%' or b.hydz  like '%" & select_word & "%' or b.hynr  like '%" & select_word & "%')  order by b.hyid desc"

                End If
            Else


                If RadioButton1.Checked Then
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm     and b.czrq between  '" & dtime1 & "' and '" & dtime2 & "' and  " & select_seh & " like '%" & select_word & "%'   order by b.hyid desc "
                Else
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm     and b.hysj between  '" & dtime1 & "' and '" & dtime2 & "' and  " & select_seh & " like '%" & select_word & "%'   order by b.hyid desc "

                End If
            End If


        End If


        ' Same four queries for the "access" dialect, differing only in wrapping the date strings
        ' in cdate() so they compare as dates rather than text.
        If sjklx = "access" Then
            If ComboBox2.SelectedIndex = 0 Then
                If RadioButton1.Checked Then
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm   and b.czrq between  cdate('" & dtime1 & "') and  cdate('" & dtime2 & "')  and (b.hybh like '%" & select_word & "%' or a.czy like '%" & select_word & "%' or b.hymc like '%" & select_word & "%' or b.tzdw like '%" & select_word & "%' or b.jhr like '%" & select_word & "%' or b.zcld like '%" & select_word & "%' or b.ldps like '%" & select_word & "%' or b.cjr like '%" & select_word & "%' or b.hydz  like '%" & select_word & "%' or b.hynr  like '%" & select_word & "%')  order by b.hyid desc"
                Else
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm   and b.hysj between  cdate('" & dtime1 & "')  and  cdate('" & dtime2 & "') and (b.hybh like '%" & select_word & "%' or a.czy like '%" & select_word & "%' or b.hymc like '%" & select_word & "%' or b.tzdw like '%" & select_word & "%' or b.jhr like '%" & select_word & "%' or b.zcld like '%" & select_word & "%' or b.ldps like '%" & select_word & "%' or b.cjr like '%" & select_word & "%' or b.hydz  like '%" & select_word & "%' or b.hynr  like '%" & select_word & "%')  order by b.hyid desc"

                End If
            Else
                If RadioButton1.Checked Then
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm     and b.czrq between  cdate('" & dtime1 & "') and  cdate('" & dtime2 & "')  and  " & select_seh & " like '%" & select_word & "%'   order by b.hyid desc "
                Else
                    sql = "select b.hyid,b.hybh,b.czrq,a.czy,b.tzdw,b.hymc,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.cjr,b.pssj   from bm_czy a,dj_hydjb b where a.czybm=b.czybm     and b.hysj between  cdate('" & dtime1 & "')  and  cdate('" & dtime2 & "')  and " & select_seh & " like '%" & select_word & "%'   order by b.hyid desc "

                End If
            End If
        End If

        Try

            conntosql()
            oleDbCommand1 = New System.Data.OleDb.OleDbCommand(sql, oleDbConnection1)

            oleDbDataAdapter1.SelectCommand = oleDbCommand1
            ' The DataSet is new on each call, so the "czy" table holds only this query's rows.
            oleDbDataAdapter1.Fill(ds, "czy")
            dt1 = ds.Tables("czy")
            ' Detaching the old source before clearing rows avoids clearing a bound grid;
            ' AutoGenerateColumns then recreates the 17 columns from the new table.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = dt1

            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Column 0 holds hyid in the data but is relabelled as a row number, because the loop
            ' below overwrites its cells with 1, 2, 3 and so on.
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

            DataGridView1.Columns(0).Width = 40
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(2).Width = 110
            DataGridView1.Columns(3).Width = 60
            DataGridView1.Columns(4).Width = 100
            DataGridView1.Columns(5).Width = 110
            DataGridView1.Columns(6).Width = 100
            DataGridView1.Columns(7).Width = 100
            ' Column 8 gets no width because it is hidden just below, along with 10, 11 and 16.
            DataGridView1.Columns(9).Width = 60
            DataGridView1.Columns(12).Width = 100
            DataGridView1.Columns(13).Width = 80
            DataGridView1.Columns(14).Width = 100
            DataGridView1.Columns(15).Width = 100

            DataGridView1.Columns(8).Visible = False
            DataGridView1.Columns(10).Visible = False
            DataGridView1.Columns(11).Visible = False
            DataGridView1.Columns(16).Visible = False
            DataGridView1.ResumeLayout()


            Dim i_tmp As Integer
            ' Grid row i_tmp-1 corresponds to table row i_tmp; the count comes from dt1, so an
            ' empty result skips the loop.
            For i_tmp = 1 To dt1.Rows.Count
                DataGridView1.Rows(i_tmp - 1).Cells(0).Value = i_tmp
                ' Column 13 is zfrq; rows whose date is anything other than 9999-12-31 are painted
                ' red. The void handler sets zfrq to the current time, and dj_task treats
                ' 9999-12-31 as "not voided", so red marks voided registrations.
                If Trim(Format(DataGridView1.Rows(i_tmp - 1).Cells(13).Value, "yyyy-MM-dd")) <> "9999-12-31" Then
                    DataGridView1.Rows(i_tmp - 1).DefaultCellStyle.BackColor = Color.Red
                End If
                ' Clears the default selection so a later void does not hit a row the user never
                ' picked.
                DataGridView1.Rows(i_tmp - 1).Selected = False
            Next
            ' Logged only when the query and grid setup succeed; any failure is shown in a message
            ' box and nothing is logged.
            writetolog(czy_qj & "查询会议登记情况")

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Call getdatadridview()
    End Sub

    ''' <summary>
    ''' Hover handlers below swap each button's background image on enter and restore it on leave.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.startcx2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.startcx1
    End Sub
    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        PictureBox4.BackgroundImage = My.Resources.mix2
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.BackgroundImage = My.Resources.mix11
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.zf1
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.zf2
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Opens the registration form for the double-clicked row; the form is handed the meeting
    ''' number through the shared curselecthybh, which is set before Show so it is in place when the
    ''' form opens.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            ' Setting djblckdafs = 1 reuses the single default hydjnew instance, closing it first
            ' if it is already showing; any other value opens a new independent window on each
            ' double-click.
            If My.Settings.Item("djblckdafs") = 1 Then
                If hydjnew.Visible = True Then hydjnew.Close()
                curselecthybh = Trim(DataGridView1.CurrentRow.Cells(1).Value.ToString)
                hydjnew.Show()

            Else
                Dim hn As New hydjnew
                curselecthybh = Trim(DataGridView1.CurrentRow.Cells(1).Value.ToString)
                hn.Show()

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Starts fully transparent and fades in via Timer1 while the first search runs.
    ''' </summary>
    Private Sub hydjlistmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        Me.Opacity = 0
        Timer1.Interval = 100
        Timer1.Enabled = True
        ' Index 0 must be set before the first search so getdatadridview takes the all-columns
        ' keyword branch.
        ComboBox2.SelectedIndex = 0
        getdatadridview()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Adds 0.1 every 100 ms, so the form reaches full opacity after about ten ticks, roughly
        ' one second, and the timer then stops itself.
        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Drag state for moving the form by PictureBox1: mousex and mousey store the cursor's offset
    ''' from the form's top-left corner at mouse-down.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Keeps that offset constant while the button is held, so the form follows the cursor without
    ''' jumping.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Me.Close()
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.tuichu3
    End Sub

    ''' <summary>
    ''' Voids every selected grid row after a Yes/No confirmation, then reloads the list so voided
    ''' rows show in red.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Dim i As Integer

        Dim czzf As Integer
        Dim sql_zf As String
        Dim oleDbCommand1 As New System.Data.OleDb.OleDbCommand
        Dim result As MsgBoxResult
        czzf = 0
        Try
            conntosql()
            result = MsgBox("请确认是否作废所选会议登记？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "提示信息")
            ' conntosql has already run before this prompt, so answering No exits with the
            ' connection opened but no changes made.
            If result = MsgBoxResult.No Then Exit Sub
            oleDbCommand1.Connection = oleDbConnection1
            ' Rows are matched by Selected rather than CurrentRow, so a multi-row selection voids
            ' each selected meeting; cell 1 is the meeting number hybh used as the key.
            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Selected = True Then
                    Dim hybh_zf As String = DataGridView1.Rows(i).Cells(1).Value.ToString
                    If sjklx = "sql" Then
                        ' The "sql" dialect stamps the time with getdate(), the "access" one with
                        ' now; the operator code czybm_qj is spliced in, while hybh is passed as a
                        ' positional "?" parameter.
                        sql_zf = "update dj_hydjb set zfrq=getdate(),czybm_zf=" & czybm_qj & " where hybh=?"
                    End If
                    If sjklx = "access" Then
                        sql_zf = "update dj_hydjb set zfrq=now,czybm_zf=" & czybm_qj & " where hybh=?"
                    End If
                    oleDbCommand1.CommandText = sql_zf
                    ' One command object is reused for all three statements per row, so parameters
                    ' are cleared each time to keep exactly one "?" value bound.
                    oleDbCommand1.Parameters.Clear()
                    oleDbCommand1.Parameters.AddWithValue("?", hybh_zf)
                    oleDbCommand1.ExecuteNonQuery()

                    ' Linked dj_dxtz rows whose fszt is -1 or 0 are moved to -3; rows with any
                    ' other fszt are left unchanged.
                    sql_zf = "update dj_dxtz set fszt=-3  where fszt>=-1 and fszt<=0 and hybh=?"
                    oleDbCommand1.CommandText = sql_zf
                    oleDbCommand1.Parameters.Clear()
                    oleDbCommand1.Parameters.AddWithValue("?", hybh_zf)
                    oleDbCommand1.ExecuteNonQuery()

                    If sjklx = "sql" Then
                        ' Only dj_task rows still carrying the 9999-12-31 zfrq are voided, so
                        ' tasks already voided keep their original date and operator.
                        sql_zf = "update dj_task set zfrq= getdate() ,czybm_zfr=" & czybm_qj & " where zfrq='9999-12-31'  and hybh=?"
                    End If
                    If sjklx = "access" Then
                        sql_zf = "update dj_task set zfrq= Now ,czybm_zfr=" & czybm_qj & " where zfrq=cdate('9999/12/31')  and hybh=?"
                    End If
                    oleDbCommand1.CommandText = sql_zf
                    oleDbCommand1.Parameters.Clear()
                    oleDbCommand1.Parameters.AddWithValue("?", hybh_zf)
                    oleDbCommand1.ExecuteNonQuery()
                    ' Counts meetings processed, not rows changed; a hybh with no matching rows
                    ' still adds one.
                    czzf = czzf + 1

                End If
            Next
            ' An exception inside the loop skips this summary, the log entry and the reload, while
            ' rows handled before the failure keep their updates.
            MsgBox("成功作废了 " + Str(czzf) + " 个会议登记！", MsgBoxStyle.Information, "作废提示")
            writetolog(czy_qj & "作废了 " & Str(czzf) & " 个会议登记")
            getdatadridview()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid to a new, visible Excel workbook through COM interop: title in row 1,
    ''' headers in row 2, data from row 3.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Dim i, n, curcolumncount As Integer
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("无查询结果，请确认。", MsgBoxStyle.Information, "提示信息")

        Else
            Try
                Dim xlsapp As New Excel.Application
                xlsapp.Application.Workbooks.Add(True)
                xlsapp.Visible = True
                xlsapp.Cells(1, 1) = "会议登记清册"
                ' The range a1:q1 spans 17 columns, matching the 17 query columns, so the title
                ' centres across the whole table.
                xlsapp.Range("a1:q1").MergeCells = True
                xlsapp.Range("a1:q1").Font.Bold = True
                xlsapp.Range("a1:q1").Font.Size = 18
                xlsapp.Range("a1:q1").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '水平居中
                xlsapp.Range("a1:q1").VerticalAlignment = Excel.XlHAlign.xlHAlignCenter      '垂直居中

                ' Loops over all grid columns, including the four hidden ones, so the sheet
                ' carries every field and header.
                For i = 0 To DataGridView1.ColumnCount - 1
                    xlsapp.Cells(2, i + 1) = DataGridView1.Columns(i).HeaderText
                Next

                xlsapp.Range("a2:q2").Font.Bold = True
                xlsapp.Range("a2:q2").Font.Size = 12
                xlsapp.Range("a2:q2").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '水平居中
                xlsapp.Range("a2:q2").VerticalAlignment = Excel.XlHAlign.xlHAlignCenter      '垂直居中
                xlsapp.Range("a2:q2").Borders.LineStyle = 1


                ' Grid row i goes to sheet row i+3 because rows 1 and 2 hold the title and
                ' headers; for i = 0 the border range below becomes "a3:q3".
                For i = 0 To DataGridView1.RowCount - 1
                    For n = 0 To DataGridView1.ColumnCount - 1
                        ' DBNull cells are written as empty strings, since calling ToString on
                        ' them would give the same text but the explicit check keeps null handling
                        ' visible.
                        If DataGridView1.Item(n, i).Value Is System.DBNull.Value Then
                            xlsapp.Cells(i + 3, n + 1) = ""
                        Else
                            xlsapp.Cells(i + 3, n + 1) = DataGridView1.Item(n, i).Value.ToString
                        End If

                    Next
                    ' Only column a, the sequence number written by getdatadridview, is centred;
                    ' other data cells keep Excel's default alignment.
                    xlsapp.Range("a" + Trim(i + 3) + ":a" + Trim(i + 3)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    xlsapp.Range("a" + Trim(i + 3) + ":a" + Trim(i + 3)).VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                    xlsapp.Range("a" + Trim(i + 3) + ":q" + Trim(i + 3)).Borders.LineStyle = 1


                Next
                ' Logged only after every row has been written; an interop failure shows its
                ' message and skips the log entry.
                Call writetolog(czy_qj & "导出会议登记情况表")
            Catch ex As Exception
                MsgBox(ex.Message.ToString, vbExclamation, "提示信息")
            End Try
        End If


    End Sub

    Private Sub PictureBox9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        PictureBox9.BackgroundImage = My.Resources.daochu4
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.BackgroundImage = My.Resources.daochu3
    End Sub

End Class
