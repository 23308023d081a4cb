''' <summary>
''' System log: the dj_log lines between two dates whose operator or content holds the keyword,
''' newest first.
''' </summary>
Public Class syslog
    ''' <summary>
    ''' Drag state for the title picture only. mousex and mousey hold the cursor's offset from the
    ''' form's top-left corner.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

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

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Minimizes rather than closes; PictureBox3 and PictureBox6 both close the window.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Fades the form in. Load starts it at opacity 0 with a 100 ms tick, so about ten ticks of 0.1
    ''' reach full opacity, and then the timer stops itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1.0 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Me.Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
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

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns the query with the current dates and keyword.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview1()
    End Sub

    Private Sub getdatadridview1()
        Dim sql As String
        Dim oledbda As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        Dim sqlstring1 As String
        Dim sqlstring2 As String
        Dim gjz As String
        Dim oledbcm As OleDb.OleDbCommand

        ' The end date gets " 23:59:59" appended. Because between is inclusive, lines logged at
        ' any time on that last day are included.
        sqlstring1 = DateTimePicker1.Text
        sqlstring2 = DateTimePicker2.Text & " 23:59:59"
        gjz = Trim(TextBox1.Text)

        ' A line logged without an operator (a failed login) keeps an empty operator name.
        If sjklx = "sql" Then
            sql = "select b.czrq,a.czy,b.nr from dj_log b left join bm_czy a on a.czybm=b.czybm" & _
                " where b.czrq between ? and ? and (a.czy like ? or b.nr like ?) order by b.czrq desc"
        End If
        ' Access gets the same query, with cdate turning the text parameters into dates.
        If sjklx = "access" Then
            sql = "select b.czrq,a.czy,b.nr from dj_log b left join bm_czy a on a.czybm=b.czybm" & _
                " where b.czrq between cdate(?) and cdate(?) and (a.czy like ? or b.nr like ?) order by b.czrq desc"
        End If

        Try

            conntosql()
            oledbcm = New OleDb.OleDbCommand(sql, oleDbConnection1)
            ' The four "?" are bound by position: start, end, then the same keyword pattern for
            ' the operator and for the content.
            oledbcm.Parameters.AddWithValue("?", sqlstring1)
            oledbcm.Parameters.AddWithValue("?", sqlstring2)
            ' An empty keyword gives "%%". That matches every line in the range whose content is
            ' not null, even when the operator name is null.
            oledbcm.Parameters.AddWithValue("?", "%" & gjz & "%")
            oledbcm.Parameters.AddWithValue("?", "%" & gjz & "%")
            oledbda.SelectCommand = oledbcm
            oledbda.Fill(ds, "rz")
            dt = ds.Tables("rz")
            ' The DataSource is cleared first because Rows.Clear is not allowed on a grid that is
            ' still bound.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            ' Columns are generated from the query, so indexes 0 to 2 are czrq, czy and nr in
            ' select order.
            DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns(0).HeaderText = "操作日期"
            DataGridView1.Columns(1).HeaderText = "操作人"
            DataGridView1.Columns(2).HeaderText = "操作内容"
            ' The three widths split the grid in the ratio 140:90:450 out of 700. At width 700
            ' that gives 140, 90 and 450; at width 1050 it gives 210, 135 and 675.
            DataGridView1.Columns(0).Width = 140 * DataGridView1.Width / 700
            DataGridView1.Columns(1).Width = 90 * DataGridView1.Width / 700
            DataGridView1.Columns(2).Width = 450 * DataGridView1.Width / 700
            DataGridView1.ResumeLayout()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    Private Sub syslog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        ' The form starts invisible and Timer1 fades it in, while the first query runs at once
        ' with the pickers' initial dates and an empty keyword.
        Me.Opacity = 0.0
        Me.Timer1.Interval = 100
        Me.Timer1.Enabled = True
        getdatadridview1()
    End Sub

End Class
