' Lists the dj_hydjb rows joined to bm_czy whose hysj falls on the current day, reloading them on
' load, on PictureBox2 clicks and every 60 seconds through Timer2. getdatadridview picks a query
' for the database type in sjklx, optionally narrows it to one bmid, fills the grid, names and
' sizes the columns and colours each row from its last three fields. Dragging PictureBox1 moves
' the window, and each move arms the one-shot Timer3, which snaps the window to a nearby edge of
' hydjmain or hydjlist and sets the shared flag dragwithhydjlist2. Arrow boxes and the wheel
' scroll one row at a time, a double-click passes the row's first cell to hydjnew through
' curselecthybh, and PictureBox6 folds the window down to Panel2.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class hydjlist2
    ''' <summary>
    ''' drag is true only between a MouseDown and a MouseUp on PictureBox1; mousex and mousey hold
    ''' the cursor's offset from the window's top-left corner, taken at MouseDown.
    ''' </summary>
    Private drag As Boolean
    Private mousex, mousey As Integer
    ''' <summary>
    ''' The scroll arrows start hidden and getdatadridview reveals them once more than 7 rows load;
    ''' Timer1 fades the window in, Timer2 reloads each minute, and Timer3 stays off until a drag
    ''' arms it.
    ''' </summary>
    Private Sub hydjlist2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox5.Visible = False
        PictureBox4.Visible = False
        Call getdatadridview()
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer2.Interval = 60000
        Timer2.Enabled = True
        Timer3.Interval = 100
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs the day's query, records the new row count in newhydjts2, rebinds DataGridView1 and
    ''' restyles every row. Any failure, including an unreachable database, ends in a message box
    ''' and leaves the grid as it was.
    ''' </summary>
    Private Sub getdatadridview()
        Dim strSQl As String
        Dim oleDbDataAdapter1 As New OleDbDataAdapter
        Dim dataset1 As New DataSet
        Dim mydatatable As New DataTable
        Dim szDqrq, szDqrq1 As String
        ' The range runs from the start of today, a date with no time, to 23:59:00 on the same
        ' day, so a row timed 23:59:30 falls outside it.
        szDqrq = Format(Now, "yyyy-MM-dd")
        szDqrq1 = Format(Now, "yyyy-MM-dd") + " " + "23:59:00"
        ' Both dialects select the same seven columns in the same order, because the column
        ' captions and indexes set below depend on that order. The Access form wraps the text
        ' dates in CDate so they compare as dates.
        If sjklx = "sql" Then
            strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm    and b.hysj between  ? and  ? order by b.czrq desc"
            If xsbbmhydj = 1 Then
                strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm  and a.bmid=?  and b.hysj between  ? and  ? order by b.czrq desc"
            End If
        End If
        If sjklx = "access" Then
            strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm   and b.hysj between  CDate(?) and  CDate(?) order by b.czrq desc"
            If xsbbmhydj = 1 Then
                strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm and a.bmid=?  and b.hysj between  CDate(?) and  CDate(?) order by b.czrq desc"
            End If
        End If
        Try

            Call conntosql()
            Dim oleDbCommand1 As New OleDbCommand(strSQl, oleDbConnection1)
            ' OleDb binds the ? placeholders by position and ignores the parameter names, so bmid
            ' has to be added first, since a.bmid=? comes before the between pair.
            If xsbbmhydj = 1 Then
                oleDbCommand1.Parameters.AddWithValue("@bmid", czybmid_qj)
            End If
            oleDbCommand1.Parameters.AddWithValue("@ksrq", szDqrq)
            oleDbCommand1.Parameters.AddWithValue("@jsrq", szDqrq1)
            oleDbDataAdapter1.SelectCommand = oleDbCommand1
            oleDbDataAdapter1.Fill(dataset1, "czy")
            mydatatable = dataset1.Tables("czy")
            ' The count is compared with the one from the previous load, so a reload that finds
            ' more rows beeps once. An equal or lower count stays silent.
            If mydatatable.Rows.Count > newhydjts2 Then
                Beep()
            End If
            newhydjts2 = mydatatable.Rows.Count
            ' Nothing here hides the arrows again, so once shown they stay visible. Only their
            ' Enabled state follows each reload's count.
            If newhydjts2 > 7 Then
                PictureBox5.Visible = True
                PictureBox4.Visible = True
            End If
            ' Str puts a leading space before a positive number, which Trim removes, so 12 rows
            ' show as "12".
            Label1.Text = Trim(Str(newhydjts2))
            If mydatatable.Rows.Count > 7 Then
                PictureBox5.Enabled = True
                PictureBox4.Enabled = True
            Else
                PictureBox5.Enabled = False
                PictureBox4.Enabled = False
            End If
            ' A grid bound to a data source rejects Rows.Clear, so it is unbound first.
            DataGridView1.DataSource = Nothing ' 一般的数据源都可以使用 DataTable   
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = mydatatable
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter '列标题居中
            DataGridView1.Columns(0).HeaderText = "编号" '      默认0列
            DataGridView1.Columns(1).HeaderText = "会议名称" '默认1列
            DataGridView1.Columns(2).HeaderText = "通知单位" '默认2列
            DataGridView1.Columns(3).HeaderText = "会议时间"
            DataGridView1.Columns(4).HeaderText = "批示日期"
            DataGridView1.Columns(5).HeaderText = "参加人"
            DataGridView1.Columns(6).HeaderText = "作废日期"
            ' Widths are scaled from a 370-pixel design, and the four visible columns add up to
            ' 370 at that size. At a width of 740 they become 160, 160, 220 and 200.
            DataGridView1.Columns(0).Width = 80 * DataGridView1.Width / 370
            DataGridView1.Columns(1).Width = 80 * DataGridView1.Width / 370
            DataGridView1.Columns(2).Width = 110 * DataGridView1.Width / 370
            DataGridView1.Columns(3).Width = 100 * DataGridView1.Width / 370
            DataGridView1.Columns(4).Visible = False
            DataGridView1.Columns(5).Visible = False
            DataGridView1.Columns(6).Visible = False
            DataGridView1.Refresh()
            DataGridView1.ResumeLayout()
            oleDbDataAdapter1.Dispose()
            oleDbCommand1.Dispose()
            For x As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Mono's rows share the template's style object; each row takes its own copy.
                DataGridView1.Rows(x).DefaultCellStyle = New DataGridViewCellStyle(DataGridView1.RowTemplate.DefaultCellStyle)
                ' The three tests run in order and each overwrites the colour set before it, so
                ' IndianRed for column 6 beats LightSeaGreen for column 5, which beats LightYellow
                ' for column 4. A row with no date other than 9999-12-31 and an empty column 5
                ' keeps the template colour.
                If Not Trim(Format(DataGridView1.Rows(x).Cells(4).Value, "yyyy-MM-dd")) = "9999-12-31" Then
                    DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.LightYellow
                End If
                If Not Trim(DataGridView1.Rows(x).Cells(5).Value.ToString) = "" Then
                    DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.LightSeaGreen
                End If
                If Not Trim(Format(DataGridView1.Rows(x).Cells(6).Value, "yyyy-MM-dd")) = "9999-12-31" Then
                    DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.IndianRed
                End If
                ' Deselecting each row stops the first row from showing as highlighted after
                ' binding.
                DataGridView1.Rows(x).Selected = False
            Next
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try


    End Sub

    ''' <summary>
    ''' Each 100 ms tick adds 0.1 opacity, so a full fade in from 0 takes about a second, and the
    ''' timer then switches itself off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1 Then Me.Opacity += 0.1 Else Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' The offset is taken in screen coordinates, so MouseMove can keep the same grip point under
    ''' the cursor wherever the window goes.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Re-enabling Timer3 on every move arms a single snap check. Timer3 turns itself off when it
    ''' fires, so the check runs once per arming.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
            Timer3.Enabled = True
            ' The hydjlist test below keeps an earlier hydjmain overlap, so after each move the
            ' flag reflects either overlap.
            If Me.Top >= hydjmain.Top - Me.Height And Me.Top <= hydjmain.Top + hydjmain.Height And Me.Left >= hydjmain.Left - Me.Width And Me.Left <= hydjmain.Left + hydjmain.Width Then
                dragwithhydjlist2 = True
            Else
                dragwithhydjlist2 = False
            End If
            If (Me.Top >= hydjlist.Top - Me.Height And Me.Top <= hydjlist.Top + hydjlist.Height And Me.Left >= hydjlist.Left - Me.Width And Me.Left <= hydjlist.Left + hydjlist.Width) Or dragwithhydjlist2 = True Then
                dragwithhydjlist2 = True
            Else
                dragwithhydjlist2 = False
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x1
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x0
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Call getdatadridview()
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.refresh2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.refresh0
    End Sub

    ''' <summary>
    ''' Stopping the timer during the reload and starting it again afterwards restarts the 60-second
    ''' count from the end of the reload. A slow query or an open error box then cannot queue a
    ''' second reload behind it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        Call getdatadridview()
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' The up arrow moves the view one row toward the top and does nothing once row 0 is the first
    ''' one shown.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        findtoprow(DataGridView1)
        If Not DataGridView1.FirstDisplayedScrollingRowIndex < 1 Then
            DataGridView1.FirstDisplayedScrollingRowIndex -= 1
            showfromrow(DataGridView1, DataGridView1.FirstDisplayedScrollingRowIndex)
        End If
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        findtoprow(DataGridView1)
        ' The grid shows 7 rows as designed, (154 - 24 header) / 18 per row = 7.2, more where the
        ' window is scaled up. Scrolling stops once the last row is in view.
        If DataGridView1.FirstDisplayedScrollingRowIndex + DataGridView1.DisplayedRowCount(False) < DataGridView1.Rows.Count Then
            DataGridView1.FirstDisplayedScrollingRowIndex += 1
            showfromrow(DataGridView1, DataGridView1.FirstDisplayedScrollingRowIndex)
        End If    
    End Sub

    Private Sub PictureBox4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        PictureBox4.BackgroundImage = My.Resources.fangx2
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.BackgroundImage = My.Resources.fangx20
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.fangx1
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.fangx10
    End Sub

    ''' <summary>
    ''' Any open hydjnew is closed before curselecthybh is set, so the Show that follows opens it
    ''' afresh after the new value is in place. A click with no current row throws, and the handler
    ''' just returns.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            If hydjnew.Visible = True Then
                hydjnew.Close()
            End If
            curselecthybh = Trim(DataGridView1.CurrentRow.Cells(0).Value.ToString)
            hydjnew.Show()

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A positive Delta means the wheel turned away from the user and scrolls up one row. The
    ''' handler covers both the grid and PictureBox5.
    ''' </summary>
    Private Sub PictureBox5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel, PictureBox5.MouseWheel
        Try
            If e.Delta > 0 Then
                If DataGridView1.FirstDisplayedScrollingRowIndex >= 1 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex -= 1
                End If
            Else
                ' This test assumes 7 visible rows. With 10 rows it allows scrolling while the
                ' first shown index is 0, 1 or 2, which leaves rows 3 to 9 in view at the end.
                If DataGridView1.FirstDisplayedScrollingRowIndex + 7 < DataGridView1.Rows.Count Then
                    DataGridView1.FirstDisplayedScrollingRowIndex += 1
                End If

            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The hover icon shows the action a click would take: fold while Panel1 is showing, restore
    ''' while it is hidden. MouseLeave switches back to the matching resting icon.
    ''' </summary>
    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        If Panel1.Visible = True Then
            PictureBox6.BackgroundImage = My.Resources.shouqi1
        Else
            PictureBox6.BackgroundImage = My.Resources.huifu1
        End If

    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        If Panel1.Visible = True Then
            PictureBox6.BackgroundImage = My.Resources.shouqi0
        Else
            PictureBox6.BackgroundImage = My.Resources.huifu0
        End If
    End Sub

   
    ''' <summary>
    ''' Folding shrinks the window to Panel2's height, and restoring sets it back to the sum of both
    ''' panels. The icon then changes to the opposite action.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If Panel1.Visible = True Then
            Panel1.Visible = False
            Me.Opacity = 0.5
            Me.Height = Panel2.Height
            For i As Double = 0.5 To 1 Step 0.1
                Me.Opacity = i
            Next
            PictureBox6.BackgroundImage = My.Resources.huifu0
        Else
            Panel1.Visible = True
            Me.Opacity = 0.1
            Me.Height = Panel1.Height + Panel2.Height
            For i As Double = 0.1 To 1 Step 0.1
                Me.Opacity = i
            Next
            PictureBox6.BackgroundImage = My.Resources.shouqi0
        End If
    End Sub

    ''' <summary>
    ''' Each test snaps the window when one of its edges lies within 20 pixels of the facing edge of
    ''' another window. For example, with hydjmain's bottom at 500 and Me.Top at 512, the difference
    ''' is -12, so Top becomes 500. A later test can override an earlier one on the same axis.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        If hydjmain.Top + hydjmain.Height - Me.Top >= -20 And hydjmain.Top + hydjmain.Height - Me.Top <= 20 Then
            Me.Top = hydjmain.Top + hydjmain.Height
            dragwithhydjlist2 = True
        End If
        If hydjmain.Left + hydjmain.Width - Me.Left >= -20 And hydjmain.Left + hydjmain.Width - Me.Left <= 20 Then
            Me.Left = hydjmain.Left + hydjmain.Width
            dragwithhydjlist2 = True
        End If
        If hydjmain.Left - Me.Left - Me.Width >= -20 And hydjmain.Left - Me.Left - Me.Width <= 20 Then
            Me.Left = hydjmain.Left - Me.Width
            dragwithhydjlist2 = True
        End If
        If hydjmain.Top - Me.Height - Me.Top >= -20 And hydjmain.Top - Me.Height - Me.Top <= 20 Then
            Me.Top = hydjmain.Top - Me.Height
            dragwithhydjlist2 = True
        End If
        ' The hydjlist edges count only while dragwithhydjlist is true, so this window snaps to
        ' hydjlist only when that flag is set.
        If hydjlist.Top + hydjlist.Height - Me.Top >= -20 And hydjlist.Top + hydjlist.Height - Me.Top <= 20 And dragwithhydjlist = True Then
            Me.Top = hydjlist.Top + hydjlist.Height
            dragwithhydjlist2 = True
        End If
        If hydjlist.Left + hydjlist.Width - Me.Left >= -20 And hydjlist.Left + hydjlist.Width - Me.Left <= 20 And dragwithhydjlist = True Then
            Me.Left = hydjlist.Left + hydjlist.Width
            dragwithhydjlist2 = True
        End If
        If hydjlist.Left - Me.Left - Me.Width >= -20 And hydjlist.Left - Me.Left - Me.Width <= 20 And dragwithhydjlist = True Then
            Me.Left = hydjlist.Left - Me.Width
            dragwithhydjlist2 = True
        End If
        If hydjlist.Top - Me.Height - Me.Top >= -20 And hydjlist.Top - Me.Height - Me.Top <= 20 And dragwithhydjlist = True Then
            Me.Top = hydjlist.Top - Me.Height
            dragwithhydjlist2 = True
        End If
    End Sub

    ''' <summary>
    ''' Opens hydjsms by making it visible rather than calling Show.
    ''' </summary>
    Private Sub 短信提醒ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 短信提醒ToolStripMenuItem.Click
        hydjsms.Visible = True
    End Sub
End Class
