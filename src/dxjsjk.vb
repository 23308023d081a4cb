Imports System.Data.OleDb
''' <summary>
''' Watches the received messages of today (dj_sms, written by the SMS service) as hydjlist2 watches
''' today's meetings: newest first, the sender's name looked up with getlxrxx, refreshed every
''' minute, with a beep when the count grows. Double-clicking a message opens it in dxxs.
''' </summary>
Public Class dxjsjk
    ''' <summary>
    ''' drag is True only between a mouse-down and a mouse-up on PictureBox1. mousex and mousey hold
    ''' the cursor's offset from the window's top-left corner, so the window keeps the point that
    ''' was grabbed.
    ''' </summary>
    Private drag As Boolean
    Private mousex, mousey As Integer
    Private Sub dxjsjk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        ' The arrows stay hidden until a refresh returns more than 7 rows.
        PictureBox5.Visible = False
        PictureBox4.Visible = False
        Call getdatadridview()
        ' Timer1 raises Opacity by 0.1 every 100 ms until it reaches 1, then stops itself. Timer2
        ' reloads the list once a minute.
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer2.Interval = 60000
        Timer2.Enabled = True
    End Sub

    Private Sub getdatadridview()
        Dim strSQl As String
        Dim oleDbDataAdapter1 As New OleDbDataAdapter
        Dim dataset1 As New DataSet
        Dim mydatatable As New DataTable
        Dim szDqrq, szDqrq1 As String
        ' The two strings bound the query to today. The range runs from the bare date, which
        ' compares as midnight, to 23:59:59 of the same date.
        szDqrq = Format(Now, "yyyy-MM-dd")
        szDqrq1 = Format(Now, "yyyy-MM-dd") + " " + "23:59:59"
        ' The empty column lxr becomes grid column 2 and is filled with the sender's name below.
        If sjklx = "sql" Then
            strSQl = "select id,fsh,'' as lxr,fsrq,dxnr from dj_sms where fsrq between ? and ? order by fsrq desc"
        End If
        ' Access needs CDate to turn the text parameters into dates. For any other sjklx value
        ' strSQl stays Nothing, so the command built from it fails inside the Try and ends in the
        ' message box.
        If sjklx = "access" Then
            strSQl = "select id,fsh,'' as lxr,fsrq,dxnr from dj_sms where fsrq between CDate(?) and CDate(?) order by fsrq desc"
        End If
        Try

            Call conntosql()
            Dim oleDbCommand1 As New OleDbCommand(strSQl, oleDbConnection1)
            ' OLE DB binds ? placeholders by position, not by name, so the start date must be
            ' added before the end date.
            oleDbCommand1.Parameters.AddWithValue("@ksrq", szDqrq)
            oleDbCommand1.Parameters.AddWithValue("@jsrq", szDqrq1)
            oleDbDataAdapter1.SelectCommand = oleDbCommand1
            oleDbDataAdapter1.Fill(dataset1, "sms")
            mydatatable = dataset1.Tables("sms")
            ' Beeps only when the count rises above the last refresh's count.
            If mydatatable.Rows.Count > newsmsts Then
                Beep()
            End If
            ' newsmsts lives outside this form and keeps the count between refreshes. A drop, as
            ' when the date changes at midnight, is stored without a beep. Example: 5 then 6 rows
            ' beeps and stores 6; 6 then 0 is silent; the next message, 1 > 0, beeps again.
            newsmsts = mydatatable.Rows.Count
            ' The arrows are only ever shown here and never hidden again. When the count later
            ' falls to 7 or fewer, they stay visible but are disabled below.
            If newsmsts > 7 Then
                PictureBox5.Visible = True
                PictureBox4.Visible = True
            End If
            ' Str puts a leading space before a non-negative number, as Str(12) gives " 12", so
            ' Trim is needed for the label.
            Label1.Text = Trim(Str(newsmsts))
            If mydatatable.Rows.Count > 7 Then
                PictureBox5.Enabled = True
                PictureBox4.Enabled = True
            Else
                PictureBox5.Enabled = False
                PictureBox4.Enabled = False
            End If
            ' The grid is unbound before Rows.Clear, which a data-bound grid does not allow. It is
            ' then bound to the new table, and its columns are generated from it.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = mydatatable
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter '列标题居中
            ' Headers and widths go by index, so they depend on the select's column order: id,
            ' fsh, lxr, fsrq, dxnr.
            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "发送号码"
            DataGridView1.Columns(2).HeaderText = "发送人"
            DataGridView1.Columns(3).HeaderText = "接收时间"
            DataGridView1.Columns(4).HeaderText = "短信内容"
            ' Widths scale from the 370 px design width: 85+65+110+110 = 370.
            DataGridView1.Columns(1).Width = 85 * DataGridView1.Width / 370
            DataGridView1.Columns(2).Width = 65 * DataGridView1.Width / 370
            DataGridView1.Columns(3).Width = 110 * DataGridView1.Width / 370
            DataGridView1.Columns(4).Width = 110 * DataGridView1.Width / 370
            ' id stays hidden and takes no share of the width. Example: a grid 740 px wide gives
            ' 170, 130, 220 and 220.
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Refresh()
            DataGridView1.ResumeLayout()
            oleDbDataAdapter1.Dispose()
            oleDbCommand1.Dispose()
            ' A null number reaches getlxrxx as an empty string, since DBNull.ToString gives one.
            ' Clearing Selected on every row leaves no row highlighted after each reload.
            For x As Integer = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(x).Cells(2).Value = getlxrxx(Trim(DataGridView1.Rows(x).Cells(1).Value.ToString))
                DataGridView1.Rows(x).Selected = False
            Next
        Catch ex As Exception
            ' Any failure, from the connection through the name lookups, ends the refresh in this
            ' message box.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each 100 ms tick adds 0.1, so a fade from 0 reaches full opacity in ten ticks, about one
        ' second.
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
        ' Stops ticks during the query and any error MsgBox, so refreshes do not stack up.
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
        ' Scrolling stops once the last row is in view.
        If DataGridView1.FirstDisplayedScrollingRowIndex + DataGridView1.DisplayedRowCount(False) < DataGridView1.Rows.Count Then
            ' Example: first row 3, with 7 rows displayed and 10 rows in all, gives 10, which is
            ' not below 10, so the grid no longer moves.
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
    ''' Opens the message in dxxs: the sender's name, or the number when no contact has it, the
    ''' number, the time and the text. A dxxs already open is closed first, so it shows afresh.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            ' With no current row, as in an empty grid, CurrentRow is Nothing. The exception is
            ' caught and the double-click does nothing.
            Dim tfsh As String = Trim(DataGridView1.CurrentRow.Cells(1).Value.ToString)
            Dim tlxr As String = Trim(DataGridView1.CurrentRow.Cells(2).Value.ToString)
            If tlxr = "" Then tlxr = tfsh
            ' dxxs is the form's default instance. Once it is closed, the next reference to it
            ' makes a fresh one, which the lines below fill before Show.
            If dxxs.Visible = True Then
                dxxs.Close()
            End If
            dxxs.Label1.Text = tlxr
            dxxs.Label2.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString
            dxxs.Label3.Text = tfsh
            dxxs.TextBox1.Text = DataGridView1.CurrentRow.Cells(4).Value.ToString
            dxxs.Show()

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles the wheel for both the grid and PictureBox5. A positive Delta scrolls up.
    ''' </summary>
    Private Sub PictureBox5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel, PictureBox5.MouseWheel
        Try
            If e.Delta > 0 Then
                If DataGridView1.FirstDisplayedScrollingRowIndex >= 1 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex -= 1
                End If
            Else
                ' Unlike the down arrow, the wheel uses a fixed 7 rows. Example: with 10 rows,
                ' first row 2 moves to 3, since 9 < 10. At 3, 10 < 10 fails, and rows 3 to 9 stay
                ' shown.
                If DataGridView1.FirstDisplayedScrollingRowIndex + 7 < DataGridView1.Rows.Count Then
                    DataGridView1.FirstDisplayedScrollingRowIndex += 1
                End If

            End If
        Catch ex As Exception
            ' If setting the scroll index throws, this wheel step is ignored.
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
        ' Folded, only the 30 px title panel remains.
        If Panel1.Visible = True Then
            Panel1.Visible = False
            Me.Height = Panel2.Height
            PictureBox6.BackgroundImage = My.Resources.huifu0
        Else
            Panel1.Visible = True
            ' Unfolding restores the grid panel and sets the height back to both panels together.
            Me.Height = Panel1.Height + Panel2.Height
            PictureBox6.BackgroundImage = My.Resources.shouqi0
        End If
    End Sub
End Class
