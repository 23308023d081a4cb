''' <summary>
''' 短信接收清册: the received messages (dj_sms) between two dates whose number or text holds the
''' keyword, newest first, with the sender's name looked up with getlxrxx. Double-clicking a
''' message opens it in dxxscxbb.
''' </summary>
Public Class dxjsbb
    ''' <summary>
    ''' Drag state for moving the form by PictureBox1: drag holds between MouseDown and MouseUp, and
    ''' mousex and mousey keep the cursor's offset from the form's corner.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    ''' <summary>
    ''' Each button swaps between two images as the pointer enters and leaves it.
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
        PictureBox6.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.tuichu3
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox6 both close the window; PictureBox4 minimizes it.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Adds 0.1 per tick and stops the timer once Opacity reaches 1.0.
        If Me.Opacity < 1.0 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Me.Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        ' Example: the cursor at x 400 with Left 150 gives mousex 250, so a cursor at x 420 puts
        ' Left at 170.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview1()
    End Sub

    ''' <summary>
    ''' Queries dj_sms for the date range and keyword, rebinds the grid, then numbers the rows and
    ''' fills each sender's name; the 查询 button and Load both call it.
    ''' </summary>
    Private Sub getdatadridview1()
        Dim sql As String
        Dim oledbda As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        Dim sqlstring1 As String
        Dim sqlstring2 As String
        Dim gjz As String
        Dim oledbcm As OleDb.OleDbCommand

        sqlstring1 = DateTimePicker1.Text
        ' The end date gets a time so BETWEEN takes in that whole day.
        sqlstring2 = DateTimePicker2.Text & " 23:59:59"
        ' An empty keyword gives %%, which LIKE matches for any non-null number or text, so every
        ' message in the range is listed.
        gjz = Trim(TextBox1.Text)

        ' The empty lxr column becomes grid column 2 and is filled with the sender's name below.
        If sjklx = "sql" Then
            sql = "select id,fsh,'' as lxr,fsrq,dxnr from dj_sms where fsrq between ? and ? and (fsh like ? or dxnr like ?) order by fsrq desc"
        End If
        If sjklx = "access" Then
            ' Access needs CDate to turn the date strings into dates; the sql branch compares the
            ' strings with fsrq directly.
            sql = "select id,fsh,'' as lxr,fsrq,dxnr from dj_sms where fsrq between cdate(?) and cdate(?) and (fsh like ? or dxnr like ?) order by fsrq desc"
        End If

        Try

            conntosql()
            oledbcm = New OleDb.OleDbCommand(sql, oleDbConnection1)
            ' Bound by position: the two dates, then the keyword for the number and for the text.
            oledbcm.Parameters.AddWithValue("@ksrq", sqlstring1)
            oledbcm.Parameters.AddWithValue("@jsrq", sqlstring2)
            ' The same pattern is bound twice because the OR tests it against the number and the
            ' text.
            oledbcm.Parameters.AddWithValue("@fsh", "%" & gjz & "%")
            oledbcm.Parameters.AddWithValue("@dxnr", "%" & gjz & "%")
            oledbda.SelectCommand = oledbcm
            oledbda.Fill(ds, "dx")
            dt = ds.Tables("dx")
            ' Unbinding and clearing first drops the previous result's columns before
            ' AutoGenerateColumns rebuilds them from dt.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Headers follow the select list: id, fsh, lxr, fsrq, dxnr.
            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "发送号码"
            DataGridView1.Columns(2).HeaderText = "发送人"
            DataGridView1.Columns(3).HeaderText = "接收时间"
            DataGridView1.Columns(4).HeaderText = "短信内容"
            ' Widths are scaled from a 700-pixel layout.
            DataGridView1.Columns(0).Width = 45 * DataGridView1.Width / 700
            DataGridView1.Columns(1).Width = 100 * DataGridView1.Width / 700
            DataGridView1.Columns(2).Width = 100 * DataGridView1.Width / 700
            DataGridView1.Columns(3).Width = 130 * DataGridView1.Width / 700
            ' For example, a 1050-pixel grid gives the text column 325 * 1050 / 700 = 487.5, which
            ' the Integer Width rounds to 488.
            DataGridView1.Columns(4).Width = 325 * DataGridView1.Width / 700
            ' Column 0 (id) shows the row number from 1, the newest message first.
            For i As Integer = 1 To dt.Rows.Count Step 1
                DataGridView1.Rows(i - 1).Cells(0).Value = i
                ' getlxrxx is called once per row with the trimmed number, where a DBNull number
                ' gives an empty string; what it returns fills column 2, which the double-click
                ' reads.
                DataGridView1.Rows(i - 1).Cells(2).Value = getlxrxx(Trim(DataGridView1.Rows(i - 1).Cells(1).Value.ToString))
                ' Rows are deselected so the refreshed grid starts with none highlighted.
                DataGridView1.Rows(i - 1).Selected = False
            Next
            ' Logged only once every row has been filled.
            writetolog(czy_qj & "查询短信接收情况")
            DataGridView1.ResumeLayout()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the message in dxxscxbb: the sender's name, or the number when no contact has it,
    ''' the number, the time and the text. A dxxscxbb already open is closed first.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            ' CurrentRow is the row that was clicked or last selected; if there is none, the
            ' exception goes to the Catch, which ends the handler without a message.
            Dim tfsh As String = Trim(DataGridView1.CurrentRow.Cells(1).Value.ToString)
            Dim tlxr As String = Trim(DataGridView1.CurrentRow.Cells(2).Value.ToString)
            If tlxr = "" Then tlxr = tfsh
            ' Closing the default instance disposes it, so the lines below fill a new dxxscxbb
            ' before Show.
            If dxxscxbb.Visible = True Then
                dxxscxbb.Close()
            End If
            dxxscxbb.Label1.Text = tlxr
            dxxscxbb.Label2.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString
            dxxscxbb.Label3.Text = tfsh
            dxxscxbb.TextBox1.Text = DataGridView1.CurrentRow.Cells(4).Value.ToString
            dxxscxbb.Show()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub dxjsbb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the window, then the query runs at once with the pickers' and keyword box's
        ' current values.
        setwinpostion(Me)
        ' Starts fully transparent; the timer fades the form in over about one second.
        Me.Opacity = 0.0
        Me.Timer1.Interval = 100
        Me.Timer1.Enabled = True
        getdatadridview1()
    End Sub

End Class
