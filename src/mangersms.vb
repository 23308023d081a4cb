''' <summary>
''' A form that lists text-message records from dj_dxtz, joined to operator names in bm_czy, for a
''' chosen date range and keyword, and lets the user void or reset the selected rows. Loading fades
''' the form in through Timer1 and runs the first query. The search, void and resend buttons all end
''' in getdatadridview1, which rebuilds the grid from a fresh query. PictureBox1 works as a drag
''' handle through the drag flag and the two cursor offsets shared by its three mouse handlers. The
''' code depends on sjklx to pick the SQL dialect, on oleDbConnection1 opened by conntosql, and on
''' czybm_qj and czy_qj for the current operator.
''' </summary>
Public Class mangersms
    ''' <summary>
    ''' True only between a MouseDown and a MouseUp on PictureBox1, so mouse moves without a pressed
    ''' button leave the form where it is.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' Horizontal distance from the form's left edge to the cursor at the moment of the press. For
    ''' example, cursor X 500 with Left 420 gives 80; when the cursor reaches 530, Left becomes 450,
    ''' so the same grip point stays under the cursor.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer

    ''' <summary>
    ''' Each Enter/Leave pair swaps a button's background to its hover image and back again.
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

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.zf1
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.zf2
    End Sub

    Private Sub PictureBox9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        PictureBox9.BackgroundImage = My.Resources.cxfs2
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.BackgroundImage = My.Resources.cxfs1
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox6 both close the form.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Load sets Opacity to 0 and the interval to 100 ms, so about ten ticks of 0.1 (roughly one
    ''' second) reach full opacity, after which the timer switches itself off.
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
        ' Offsets are measured in screen coordinates, the same coordinates Left and Top use, so
        ' MouseMove can subtract them back out.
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

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview1()
    End Sub

    ''' <summary>
    ''' Builds one of four SELECT variants. sjklx chooses the SQL Server or Access syntax, and
    ''' ComboBox2 chooses the scope: index 0 matches the keyword against five columns, while any
    ''' other entry matches only the column held in keyfield. The dates are written into the text,
    ''' and the keyword goes in as positional parameters.
    ''' </summary>
    Private Sub getdatadridview1()
        Dim keyfield As String
        Dim sql As String
        Dim oledbda As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        Dim sqlstring1 As String
        Dim sqlstring2 As String
        Dim byhy As String
        Dim oledbcm As OleDb.OleDbCommand

        ' The picker's display text is used as the date, so its format must be one the database
        ' can read as a date.
        sqlstring1 = DateTimePicker1.Text
        ' The end date gets a time so BETWEEN takes in that day up to 23:59:59. With the date alone
        ' it would stop at midnight at the start of the day.
        sqlstring2 = DateTimePicker2.Text & " 23:59:59"
        ' An empty box gives the pattern "%%", which matches every non-null value.
        byhy = Trim(hybhbox.Text)

        ' Maps the visible label to the table-qualified column used in the single-column query.
        If ComboBox2.Text = "会议编号" Then
            keyfield = "b.hybh"
        End If
        If ComboBox2.Text = "操作人" Then
            keyfield = "a.czy"
        End If
        If ComboBox2.Text = "接收人" Then
            keyfield = "b.jsr"
        End If
        If ComboBox2.Text = "接收号码" Then
            keyfield = "b.jsrsj"
        End If
        If ComboBox2.Text = "短信内容" Then
            keyfield = "b.dxnr"
        End If

        ' Content is replaced by the masked text unless xsbj is nonzero or the row was created by
        ' the current operator. The fszt range from -2 up to but not including 1 keeps sent (1)
        ' and voided (-3) rows out of the list. The empty '' column reserves slot 8 for the status
        ' text, and the newest rows come first.
        If sjklx = "sql" Then
            If ComboBox2.SelectedIndex = 0 Then
                sql = "select b.id,b.rwid,b.czrq,a.czy,b.hybh,b.jsr,b.jsrsj,(case when isnull(b.xsbj,0)=0 and b.czybm<>" & czybm_qj & " then '***内容已屏蔽***' else b.dxnr end) as dxnr,'',b.fszt " & _
                 " from bm_czy a,dj_dxtz b" & _
                 " where a.czybm=b.czybm and b.fszt>=-2 and b.fszt<1 and b.czrq between  '" & sqlstring1 & _
                 "' and  '" & sqlstring2 & "' and (b.hybh like ?" & _
                 " or a.czy like ?" & _
                 "  or b.jsr like ?" & _
                 " or b.jsrsj like ?" & _
                 " or b.dxnr like ?" & _
                 ") order by b.czrq desc"
            Else
                sql = "select b.id,b.rwid,b.czrq,a.czy,b.hybh,b.jsr,b.jsrsj,(case when isnull(b.xsbj,0)=0 and b.czybm<>" & czybm_qj & " then '***内容已屏蔽***' else b.dxnr end) as dxnr,'',b.fszt " & _
                " from bm_czy a,dj_dxtz b" & _
                " where a.czybm=b.czybm and b.fszt>=-2 and b.fszt<1 and b.czrq between  '" & sqlstring1 & _
                "' and  '" & sqlstring2 & "' and " & keyfield & " like ? order by b.czrq desc"
            End If
        End If

        ' Access has no CASE or two-argument isnull, so nested iif does the null-to-zero test and
        ' cdate turns the date strings into dates.
        If sjklx = "access" Then
            If ComboBox2.SelectedIndex = 0 Then
                sql = "select b.id,b.rwid,b.czrq,a.czy,b.hybh,b.jsr,b.jsrsj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>" & czybm_qj & ", '***内容已屏蔽***',b.dxnr) as dxnr,'',b.fszt " & _
                      " from bm_czy a,dj_dxtz b" & _
                      " where a.czybm=b.czybm and b.fszt>=-2 and b.fszt<1 and b.czrq between  cdate('" & sqlstring1 & _
                      "')  and  cdate('" & sqlstring2 & "')  and (b.hybh like ?" & _
                      " or a.czy like ?" & _
                      "  or b.jsr like ?" & _
                      " or b.jsrsj like ?" & _
                      " or b.dxnr like ?" & _
                      ") order by b.czrq desc"
            Else
                sql = "select b.id,b.rwid,b.czrq,a.czy,b.hybh,b.jsr,b.jsrsj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>" & czybm_qj & ", '***内容已屏蔽***',b.dxnr) as dxnr,'',b.fszt " & _
                                     " from bm_czy a,dj_dxtz b" & _
                                     " where a.czybm=b.czybm and b.fszt>=-2 and b.fszt<1 and b.czrq between  cdate('" & sqlstring1 & _
                                     "')  and  cdate('" & sqlstring2 & "')  and " & keyfield & " like ? order by b.czrq desc"
            End If
        End If

        Try

            conntosql()
            oledbcm = New OleDb.OleDbCommand(sql, oleDbConnection1)
            ' OleDb placeholders are matched by position, so the number of values added must equal
            ' the number of ? marks: five identical values for index 0, one otherwise.
            If ComboBox2.SelectedIndex = 0 Then
                For p As Integer = 1 To 5
                    oledbcm.Parameters.AddWithValue("?", "%" & byhy & "%")
                Next
            Else
                oledbcm.Parameters.AddWithValue("?", "%" & byhy & "%")
            End If
            oledbda.SelectCommand = oledbcm
            oledbda.Fill(ds, "dx")
            dt = ds.Tables("dx")
            ' The data source is detached first because Rows.Clear throws on a data-bound grid.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The header indices follow the SELECT column order: 8 is the blank '' column and 9 is
            ' the raw fszt value.
            DataGridView1.Columns(0).HeaderText = "短信序号"
            DataGridView1.Columns(1).HeaderText = "任务编号"
            DataGridView1.Columns(2).HeaderText = "操作日期"
            DataGridView1.Columns(3).HeaderText = "操作人"
            DataGridView1.Columns(4).HeaderText = "会议编号"
            DataGridView1.Columns(5).HeaderText = "接收人"
            DataGridView1.Columns(6).HeaderText = "接收手机"
            DataGridView1.Columns(7).HeaderText = "短信内容"
            DataGridView1.Columns(8).HeaderText = "发送状态"
            DataGridView1.Columns(9).HeaderText = "发送状态1"
            ' Widths are set as shares of a 700-pixel design. For example, with a grid 1400 pixels
            ' wide, column 2 gets 110*1400/700 = 220.
            DataGridView1.Columns(0).Width = 45 * DataGridView1.Width / 700
            DataGridView1.Columns(1).Width = 45 * DataGridView1.Width / 700
            DataGridView1.Columns(2).Width = 110 * DataGridView1.Width / 700
            DataGridView1.Columns(3).Width = 60 * DataGridView1.Width / 700
            DataGridView1.Columns(4).Width = 85 * DataGridView1.Width / 700
            DataGridView1.Columns(5).Width = 60 * DataGridView1.Width / 700
            DataGridView1.Columns(6).Width = 85 * DataGridView1.Width / 700
            DataGridView1.Columns(7).Width = 150 * DataGridView1.Width / 700
            DataGridView1.Columns(8).Width = 60 * DataGridView1.Width / 700
            DataGridView1.Columns(9).Visible = False
            ' Fills the visible status text from the hidden fszt code: 1 sent, 0 unsent, -3
            ' voided, -2 failed. The grid rows are read by the same index as the table rows, so
            ' the grid must not be sorted before this loop runs.
            For i As Integer = 1 To dt.Rows.Count Step 1
                If DataGridView1.Rows(i - 1).Cells(9).Value = "1" Then
                    DataGridView1.Rows(i - 1).Cells(8).Value = "已发送"
                End If
                If DataGridView1.Rows(i - 1).Cells(9).Value = "0" Then
                    DataGridView1.Rows(i - 1).Cells(8).Value = "未发送"
                End If
                If DataGridView1.Rows(i - 1).Cells(9).Value = "-3" Then
                    DataGridView1.Rows(i - 1).Cells(8).Value = "已作废"
                End If
                If DataGridView1.Rows(i - 1).Cells(9).Value = "-2" Then
                    DataGridView1.Rows(i - 1).Cells(8).Value = "发送失败"
                End If
            Next
            DataGridView1.ResumeLayout()

        Catch ex As Exception
            ' A failure at any step, from connecting through formatting the grid, is only shown as
            ' a message, so the grid may be left half updated.
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Voids the selected rows by setting fszt to -3, one UPDATE per row keyed by the id in column
    ''' 0. It then counts the rows, logs the count and requeries, and the voided rows drop out of
    ''' the list because of the fszt filter.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Dim rn As Integer
        Dim myCommand As New OleDb.OleDbCommand
        Dim cn As Integer = 0

        Try

            ' The connection is opened before the question is asked, so it is opened even when the
            ' user answers No.
            conntosql()
            Dim result As MsgBoxResult = MsgBox("请确认是否作废所选未发送短信？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示信息")

            If result = MsgBoxResult.No Then
                Exit Sub
            End If

            myCommand.Connection = oleDbConnection1

            For rn = 0 To DataGridView1.Rows.Count - 1 Step 1
                If DataGridView1.Rows(rn).Selected = True Then
                    myCommand.CommandText = "update dj_dxtz set fszt=-3 where id=" & DataGridView1.Rows(rn).Cells(0).Value
                    myCommand.ExecuteNonQuery()
                    cn = cn + 1
                End If
            Next

            ' Str puts a leading space before a positive number, so 3 becomes " 3" in the message
            ' and in the log text.
            MsgBox("成功作废了 " & Str(cn) & " 条短信！", MsgBoxStyle.Information, "作废提示")
            writetolog(czy_qj & "作废了 " & Str(cn) & " 条短信")
            getdatadridview1()

        Catch ex As Exception
            ' The updates run with no transaction, so an error partway through the loop leaves the
            ' earlier rows already changed.
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the selected rows to fszt 0. This is the same loop as the void handler, and the reset
    ''' rows stay visible after the refresh because 0 lies inside the query's range.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Dim rn As Integer
        Dim myCommand As New OleDb.OleDbCommand
        Dim cn As Integer = 0

        Try

            conntosql()
            Dim result As MsgBoxResult = MsgBox("请确认是否重新发送短信？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示信息")

            If result = MsgBoxResult.No Then
                Exit Sub
            End If

            myCommand.Connection = oleDbConnection1

            For rn = 0 To DataGridView1.Rows.Count - 1 Step 1
                If DataGridView1.Rows(rn).Selected = True Then
                    myCommand.CommandText = "update dj_dxtz set fszt=0 where id=" & DataGridView1.Rows(rn).Cells(0).Value
                    myCommand.ExecuteNonQuery()
                    cn = cn + 1
                End If
            Next

            MsgBox("成功重置了 " & Str(cn) & " 条短信！", MsgBoxStyle.Information, "重发提示")
            writetolog(czy_qj & "成功重置了 " & Str(cn) & " 条短信")
            getdatadridview1()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Opacity is set to 0 before the form first appears so the fade starts from invisible.
    ''' SelectedIndex 0 makes the first query the five-column search, using the default dates and
    ''' whatever is in hybhbox.
    ''' </summary>
    Private Sub mangersms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        Me.Opacity = 0.0
        Me.Timer1.Interval = 100
        Me.Timer1.Enabled = True
        ComboBox2.SelectedIndex = 0
        getdatadridview1()
    End Sub

End Class
