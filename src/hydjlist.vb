Imports System.Data.SqlClient
Imports System.Data.OleDb
''' <summary>
''' Today's registrations: the meetings whose registration date czrq falls today, docked under
''' hydjmain (or under hydjlist2) and refreshed every minute. The twin of hydjlist2, which lists
''' the meetings held today.
''' </summary>
Public Class hydjlist
    ''' <summary>
    ''' drag is True only between a mouse-down and a mouse-up on PictureBox1. mousex and mousey hold
    ''' the cursor's offset from the window's top-left corner, so the window keeps the point that
    ''' was grabbed.
    ''' </summary>
    Private drag As Boolean
    Private mousex, mousey As Integer
    Private Sub hydjlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox5.Visible = False
        PictureBox4.Visible = False
        Call getdatadridview()
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer2.Interval = 60000
        Timer2.Enabled = True
        ' Timer3 starts off. Each drag move arms it, and its tick makes one snapping pass and then
        ' disarms itself.
        Timer3.Interval = 100
        Timer3.Enabled = False
    End Sub

    Private Sub getdatadridview()
        Dim strSQl As String
        Dim oleDbDataAdapter1 As New OleDbDataAdapter
        Dim dataset1 As New DataSet
        Dim mydatatable As New DataTable
        Dim szDqrq, szDqrq1 As String
        szDqrq = Format(Now, "yyyy-MM-dd")
        szDqrq1 = Format(Now, "yyyy-MM-dd") + " " + "23:59:59"
        ' Every variant joins bm_czy to dj_hydjb on czybm and keeps rows whose czrq falls in
        ' today's range, newest first. With xsbbmhydj = 1 it also keeps only rows whose
        ' bm_czy.bmid matches one bound value.
        If sjklx = "sql" Then
            strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm    and b.czrq between  ? and  ? order by b.czrq desc"
            If xsbbmhydj = 1 Then
                strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm  and a.bmid=?  and b.czrq between  ? and  ? order by b.czrq desc"
            End If
        End If
        If sjklx = "access" Then
            ' The Access forms differ only in the CDate around the date placeholders. If sjklx is
            ' neither value, strSQl stays Nothing and the Fill fails into the message box.
            strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm   and b.czrq between  CDate(?) and  CDate(?) order by b.czrq desc"
            If xsbbmhydj = 1 Then
                strSQl = "select b.hybh,b.hymc,b.tzdw,b.hysj,b.pssj,b.cjr,b.zfrq  from bm_czy a,dj_hydjb b where  a.czybm=b.czybm and a.bmid=?  and b.czrq between  CDate(?) and  CDate(?) order by b.czrq desc"
            End If
        End If
        Try

            Call conntosql()
            Dim oleDbCommand1 As New OleDbCommand(strSQl, oleDbConnection1)
            ' The placeholders are bound in order: the department first, then the two dates.
            If xsbbmhydj = 1 Then
                ' Example: with the filter on, the three ? marks take czybmid_qj, the start of
                ' today and 23:59:59, in that order. Without the filter, only the two dates are
                ' added.
                oleDbCommand1.Parameters.AddWithValue("@bmid", czybmid_qj)
            End If
            oleDbCommand1.Parameters.AddWithValue("@ksrq", szDqrq)
            oleDbCommand1.Parameters.AddWithValue("@jsrq", szDqrq1)
            oleDbDataAdapter1.SelectCommand = oleDbCommand1
            oleDbDataAdapter1.Fill(dataset1, "czy")
            mydatatable = dataset1.Tables("czy")
            ' A beep tells of a registration added since the last refresh.
            If mydatatable.Rows.Count > newhydjts Then
                Beep()
            End If
            ' newhydjts lives outside this form and carries the count between refreshes. A smaller
            ' count, as after midnight, is stored silently. Example: 4 then 5 beeps; 5 then 0 does
            ' not.
            newhydjts = mydatatable.Rows.Count
            ' The arrows are only ever shown here. When the count falls to 7 or fewer, they stay
            ' visible but are disabled below.
            If newhydjts > 7 Then
                PictureBox5.Visible = True
                PictureBox4.Visible = True
            End If
            ' Str puts a leading space before a non-negative number, so Trim is needed for the
            ' label.
            Label1.Text = Trim(Str(newhydjts))
            If mydatatable.Rows.Count > 7 Then
                PictureBox5.Enabled = True
                PictureBox4.Enabled = True
            Else
                PictureBox5.Enabled = False
                PictureBox4.Enabled = False
            End If
            ' The grid is unbound before Rows.Clear, which a data-bound grid does not allow.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = mydatatable
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter '列标题居中
            ' Headers go by index, so they depend on the select's column order: hybh, hymc, tzdw,
            ' hysj, pssj, cjr, zfrq.
            DataGridView1.Columns(0).HeaderText = "编号"
            DataGridView1.Columns(1).HeaderText = "会议名称"
            DataGridView1.Columns(2).HeaderText = "通知单位"
            DataGridView1.Columns(3).HeaderText = "会议时间"
            DataGridView1.Columns(4).HeaderText = "批示日期"
            DataGridView1.Columns(5).HeaderText = "参加人"
            DataGridView1.Columns(6).HeaderText = "作废日期"
            ' The four visible columns share the 370 px design width: 80+80+110+100 = 370.
            ' Example: a grid 555 px wide gives 120, 120, 165 and 150.
            DataGridView1.Columns(0).Width = 80 * DataGridView1.Width / 370
            DataGridView1.Columns(1).Width = 80 * DataGridView1.Width / 370
            DataGridView1.Columns(2).Width = 110 * DataGridView1.Width / 370
            DataGridView1.Columns(3).Width = 100 * DataGridView1.Width / 370
            ' Columns 4 to 6 stay hidden; the colouring below reads them.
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
                ' Approved: LightYellow; with participants: LightSeaGreen; voided: IndianRed.
                If Not Trim(Format(DataGridView1.Rows(x).Cells(4).Value, "yyyy-MM-dd")) = "9999-12-31" Then
                    ' Only a pssj of exactly 9999-12-31 leaves this colour off; any other date
                    ' marks the row.
                    DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.LightYellow
                End If
                ' An empty cjr cell keeps the colour from the check above. A null one counts as
                ' empty, since DBNull.ToString gives an empty string.
                If Not Trim(DataGridView1.Rows(x).Cells(5).Value.ToString) = "" Then
                    DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.LightSeaGreen
                End If
                ' This check runs last, so a voided row is IndianRed whatever the two checks above
                ' set. Example: an approved row with participants and a zfrq of 9999-12-31 stays
                ' LightSeaGreen.
                If Not Trim(Format(DataGridView1.Rows(x).Cells(6).Value, "yyyy-MM-dd")) = "9999-12-31" Then
                    DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.IndianRed
                End If
                ' Clearing Selected on every row leaves no row highlighted after each reload.
                DataGridView1.Rows(x).Selected = False
            Next
        Catch ex As Exception
            ' Any failure, from the connection through the colouring loop, ends the refresh in
            ' this message box.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each 100 ms tick adds 0.1 until Opacity reaches 1, then the timer stops itself.
        If Me.Opacity < 1 Then Me.Opacity += 0.1 Else Timer1.Enabled = False
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            ' Example: grabbed with the cursor 30 px right of Left, a cursor at x 200 puts Left at
            ' 170.
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
            ' Enabling a timer that is already running does not restart it. The snap pass
            ' therefore follows within about 100 ms of a move, not only after the drag ends.
            Timer3.Enabled = True
            ' The window follows hydjmain while it lies over hydjmain or over hydjlist2.
            If (Me.Top >= hydjmain.Top - Me.Height And Me.Top <= hydjmain.Top + hydjmain.Height And Me.Left >= hydjmain.Left - Me.Width And Me.Left <= hydjmain.Left + hydjmain.Width) Or _
               (Me.Top >= hydjlist2.Top - Me.Height And Me.Top <= hydjlist2.Top + hydjlist2.Height And Me.Left >= hydjlist2.Left - Me.Width And Me.Left <= hydjlist2.Left + hydjlist2.Width) Then
                ' The test asks whether this window's rectangle touches or overlaps the other one.
                ' Example: with hydjmain at Top 100 and Height 400, and this window 300 high, any
                ' Top from -200 to 500 passes the vertical half.
                dragwithhydjlist = True
            Else
                ' Dropped clear of both windows, the flag goes False, unless Timer3 later finds an
                ' edge within 20 px and sets it again.
                dragwithhydjlist = False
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
        ' A click reloads at once, outside the minute cycle; it does not reset Timer2.
        Call getdatadridview()
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.refresh2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.refresh0
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Disabling the timer for the reload keeps a slow query or an open error box from letting
        ' further ticks start overlapping refreshes.
        Timer2.Enabled = False
        Call getdatadridview()
        Timer2.Enabled = True
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        findtoprow(DataGridView1)
        ' Index 0 means the top row is already first, so the click does nothing.
        If Not DataGridView1.FirstDisplayedScrollingRowIndex < 1 Then
            DataGridView1.FirstDisplayedScrollingRowIndex -= 1
            showfromrow(DataGridView1, DataGridView1.FirstDisplayedScrollingRowIndex)
        End If
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        findtoprow(DataGridView1)
        ' The rows that the grid shows: 7 as designed, more where the window is scaled up.
        If DataGridView1.FirstDisplayedScrollingRowIndex + DataGridView1.DisplayedRowCount(False) < DataGridView1.Rows.Count Then
            ' Example: first row 3, with 7 rows displayed and 10 rows in all, gives 10, which is
            ' not below 10, so the grid stays put.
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

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            ' hydjnew is the default instance. Closing it makes the next reference create a fresh
            ' form; a current row of Nothing throws and is swallowed below.
            If hydjnew.Visible = True Then
                hydjnew.Close()
            End If
            ' curselecthybh gets the row's hybh before Show, so it is already set when hydjnew
            ' loads.
            curselecthybh = Trim(DataGridView1.CurrentRow.Cells(0).Value.ToString)
            hydjnew.Show()

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub PictureBox5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel, PictureBox5.MouseWheel
        Try
            If e.Delta > 0 Then
                If DataGridView1.FirstDisplayedScrollingRowIndex >= 1 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex -= 1
                End If
            Else
                ' Unlike the down arrow, the wheel uses a fixed 7 rows. Example: with 10 rows,
                ' first row 2 moves to 3, since 9 < 10; at 3 it stops.
                If DataGridView1.FirstDisplayedScrollingRowIndex + 7 < DataGridView1.Rows.Count Then
                    DataGridView1.FirstDisplayedScrollingRowIndex += 1
                End If

            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        ' The shouqi images go with the expanded window and the huifu images with the folded one.
        ' The 1 images show on hover, the 0 images otherwise.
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

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If Panel1.Visible = True Then
            Panel1.Visible = False
            ' The form is dimmed to 0.5 before shrinking, and the loop then steps Opacity back up
            ' by 0.1.
            Me.Opacity = 0.5
            ' Folded, only the title panel remains.
            Me.Height = Panel2.Height
            For i As Double = 0.5 To 1 Step 0.1
                Me.Opacity = i
            Next
            PictureBox6.BackgroundImage = My.Resources.huifu0
        Else
            Panel1.Visible = True
            ' Unfolding starts from 0.1, restores both panels' height, and steps Opacity up by
            ' 0.1.
            Me.Opacity = 0.1
            Me.Height = Panel1.Height + Panel2.Height
            For i As Double = 0.1 To 1 Step 0.1
                Me.Opacity = i
            Next
            PictureBox6.BackgroundImage = My.Resources.shouqi0
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Disarmed first, so each arming gives a single pass. No check below clears
        ' dragwithhydjlist: with no edge within 20 px, it keeps the value the last mouse move gave
        ' it.
        Timer3.Enabled = False
        ' Snaps to an edge of hydjmain within 20 px, then to hydjlist2 while it is docked.
        If hydjmain.Top + hydjmain.Height - Me.Top >= -20 And hydjmain.Top + hydjmain.Height - Me.Top <= 20 Then
            ' Example: a hydjmain bottom at 500 and a Top of 512 give -12, which is within range,
            ' so Top becomes 500 and the window sits under hydjmain.
            Me.Top = hydjmain.Top + hydjmain.Height
            dragwithhydjlist = True
        End If
        ' This compares hydjmain's right edge with this window's left edge, placing the window to
        ' its right.
        If hydjmain.Left + hydjmain.Width - Me.Left >= -20 And hydjmain.Left + hydjmain.Width - Me.Left <= 20 Then
            Me.Left = hydjmain.Left + hydjmain.Width
            dragwithhydjlist = True
        End If
        ' The gap here is hydjmain.Left minus this window's right edge, Left + Width, placing the
        ' window to hydjmain's left.
        If hydjmain.Left - Me.Left - Me.Width >= -20 And hydjmain.Left - Me.Left - Me.Width <= 20 Then
            Me.Left = hydjmain.Left - Me.Width
            dragwithhydjlist = True
        End If
        ' This compares this window's bottom with hydjmain's top, placing the window above it.
        If hydjmain.Top - Me.Height - Me.Top >= -20 And hydjmain.Top - Me.Height - Me.Top <= 20 Then
            Me.Top = hydjmain.Top - Me.Height
            dragwithhydjlist = True
        End If
        ' dragwithhydjlist2 is a flag kept outside this form; while it is False, the hydjlist2
        ' edges are ignored. These checks run after hydjmain's, so where both match, hydjlist2's
        ' position wins.
        If hydjlist2.Top + hydjlist2.Height - Me.Top >= -20 And hydjlist2.Top + hydjlist2.Height - Me.Top <= 20 And dragwithhydjlist2 = True Then
            Me.Top = hydjlist2.Top + hydjlist2.Height
            dragwithhydjlist = True
        End If
        If hydjlist2.Left + hydjlist2.Width - Me.Left >= -20 And hydjlist2.Left + hydjlist2.Width - Me.Left <= 20 And dragwithhydjlist2 = True Then
            Me.Left = hydjlist2.Left + hydjlist2.Width
            dragwithhydjlist = True
        End If
        If hydjlist2.Left - Me.Left - Me.Width >= -20 And hydjlist2.Left - Me.Left - Me.Width <= 20 And dragwithhydjlist2 = True Then
            Me.Left = hydjlist2.Left - Me.Width
            dragwithhydjlist = True
        End If
        ' This compares this window's bottom with hydjlist2's top, placing the window above
        ' hydjlist2.
        If hydjlist2.Top - Me.Height - Me.Top >= -20 And hydjlist2.Top - Me.Height - Me.Top <= 20 And dragwithhydjlist2 = True Then
            Me.Top = hydjlist2.Top - Me.Height
            dragwithhydjlist = True
        End If
    End Sub
End Class
