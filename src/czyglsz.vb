' Builds a borderless window for linking one enabled operator to another in the table bm_czy_gl.
' On load, the same operator list fills grids 1 and 2, and the stored links fill grid 3, while a
' timer fades the form in. To add a link, pick a row in each of the first two grids, then
' double-click either grid or click PictureBox6. Clicking PictureBox2 deletes every selected link
' in grid 3. Each database method calls conntosql before using the shared oleDbConnection1, and
' any change reloads grid 3.
Imports System.Data.OleDb

Public Class czyglsz
    ''' <summary>
    ''' drag is true only between a mouse-down and mouse-up on PictureBox5. mousex and mousey hold
    ''' the cursor's offset from the form's top-left corner while dragging.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Close()
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        drag = True
        ' Storing the offset keeps the grab point under the cursor. With the cursor at (500,300)
        ' and the form at (420,260), the offset is (80,40). Moving the cursor to (600,350) then
        ' puts the form at (520,310).
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        ' MouseMove also fires with no button held, so without this check the form would follow a
        ' plain hover.
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' Each button here swaps between two resource images on enter and leave to show hover.
    ''' PictureBox2, PictureBox3 and PictureBox6 each have such a pair.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.zf2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.zf1
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.tuichu3
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.fangx20
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.fangx2
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox4 both just close the form.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub czyglsz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        ' The form stays fully transparent until Timer1 raises the opacity, so the three grids are
        ' filled before anything shows.
        Me.Opacity = 0

        '设置datagridview数据
        getdatadridview1()
        getdatadridview2()
        getdatadridview3()
        ' Each 100 ms tick adds 0.1 to the opacity, so the fade takes about ten ticks. The tick
        ' handler turns the timer off on the first tick where Opacity is no longer below 1.
        Timer1.Interval = 100
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1 Then
            Me.Opacity += 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Joins operators to their departments and keeps only rows where both qybj flags are 1. Rows
    ''' are ordered by department px and then operator px. On any error, a message box is shown and
    ''' the grid keeps its previous contents.
    ''' </summary>
    Private Sub getdatadridview1()
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim sql As String = "select a.czy,b.bmmc,a.sjhm from bm_czy a,bm_bm b where a.bmid=b.bmid and a.qybj=1 and b.qybj=1 order by b.px,a.px"
        Dim command As OleDbCommand
        Try
            conntosql()
            command = New OleDbCommand(sql, oleDbConnection1)
            da.SelectCommand = command
            da.Fill(ds, "czy")
            dt = ds.Tables("czy")
            Me.DataGridView1.AutoGenerateColumns = True
            Me.DataGridView1.DataSource = dt
            Me.DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Column indexes follow the select list: 0 is czy, 1 is bmmc, 2 is sjhm.
            Me.DataGridView1.Columns(0).HeaderText = "姓名"
            Me.DataGridView1.Columns(1).HeaderText = "部门"
            Me.DataGridView1.Columns(2).HeaderText = "手机"
            Me.DataGridView1.Columns(0).Width = 100
            Me.DataGridView1.Columns(1).Width = 100
            ' The phone column is hidden but still bound, because the link handlers read it from
            ' Cells(2).
            Me.DataGridView1.Columns(2).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try


    End Sub
    ''' <summary>
    ''' Runs the same query as getdatadridview1 into grid 2, which supplies the other person of each
    ''' pair.
    ''' </summary>
    Private Sub getdatadridview2()
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim sql As String = "select a.czy,b.bmmc,a.sjhm from bm_czy a,bm_bm b where a.bmid=b.bmid and a.qybj=1 and b.qybj=1 order by b.px,a.px"
        Dim command As OleDbCommand
        Try
            conntosql()
            command = New OleDbCommand(sql, oleDbConnection1)
            da.SelectCommand = command
            da.Fill(ds, "czy")
            dt = ds.Tables("czy")
            Me.DataGridView2.AutoGenerateColumns = True
            Me.DataGridView2.DataSource = dt
            Me.DataGridView2.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView2.Columns(0).HeaderText = "姓名"
            Me.DataGridView2.Columns(1).HeaderText = "部门"
            Me.DataGridView2.Columns(2).HeaderText = "手机"
            Me.DataGridView2.Columns(0).Width = 100
            Me.DataGridView2.Columns(1).Width = 100
            Me.DataGridView2.Columns(2).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try


    End Sub
    ''' <summary>
    ''' Selects id twice. Column 0 is later overwritten with a running number for display, while
    ''' column 5 keeps the real id hidden. PictureBox2_Click deletes by that hidden column.
    ''' </summary>
    Private Sub getdatadridview3()
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim sql As String = "select id,czy,czy_sj,czy_dy,czy_dy_sj,id from bm_czy_gl"
        Dim command As OleDbCommand
        Try
            conntosql()
            command = New OleDbCommand(sql, oleDbConnection1)
            da.SelectCommand = command
            da.Fill(ds, "czy")
            dt = ds.Tables("czy")
            ' A grid bound to a data source does not allow Rows.Clear, so the source is detached
            ' first.
            Me.DataGridView3.DataSource = Nothing
            Me.DataGridView3.SuspendLayout()
            Me.DataGridView3.Rows.Clear()
            Me.DataGridView3.Refresh()
            Me.DataGridView3.AutoGenerateColumns = True
            Me.DataGridView3.DataSource = dt
            Me.DataGridView3.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView3.Columns(0).HeaderText = "序号"
            Me.DataGridView3.Columns(1).HeaderText = "姓名"
            Me.DataGridView3.Columns(2).HeaderText = "手机"
            Me.DataGridView3.Columns(3).HeaderText = "关联人"
            Me.DataGridView3.Columns(4).HeaderText = "手机"
            Me.DataGridView3.Columns(5).HeaderText = "id"
            Me.DataGridView3.Columns(0).Width = 60
            Me.DataGridView3.Columns(1).Width = 80
            Me.DataGridView3.Columns(2).Width = 80
            Me.DataGridView3.Columns(3).Width = 80
            Me.DataGridView3.Columns(4).Width = 80
            Me.DataGridView3.Columns(5).Visible = False
            ' Numbers the rows 1 to n in display order. Rows with ids 7, 9 and 15 show 1, 2 and 3,
            ' while column 5 still holds 7, 9 and 15. The overwrite only changes the in-memory
            ' table and is never saved. The loop is bounded by dt.Rows.Count, so it stops before
            ' any new-row placeholder.
            For i As Integer = 1 To dt.Rows.Count
                Me.DataGridView3.Rows(i - 1).Cells(0).Value = i
            Next
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        Finally
            ' Placing this in Finally means layout resumes even when the fill or column setup
            ' throws.
            Me.DataGridView3.ResumeLayout()
        End Try


    End Sub

    ''' <summary>
    ''' Both grids' double-clicks share this handler. It needs a selected row in each grid, but it
    ''' reads the values from each grid's CurrentRow. Names come from Cells(0) and phones from
    ''' Cells(2).
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick, DataGridView2.MouseDoubleClick
        Try
            If DataGridView1.SelectedRows.Count = 0 Or DataGridView2.SelectedRows.Count = 0 Then
                MsgBox("请选择相关人员", MsgBoxStyle.Critical, "提示信息")
                Exit Sub
            Else
                Dim czy As String = Me.DataGridView1.CurrentRow.Cells(0).Value.ToString
                Dim czy_sj As String = Me.DataGridView1.CurrentRow.Cells(2).Value.ToString
                Dim czy_dy As String = Me.DataGridView2.CurrentRow.Cells(0).Value.ToString
                Dim czy_dy_sj As String = Me.DataGridView2.CurrentRow.Cells(2).Value.ToString
                ' People are compared by name only, so two different operators who share a name
                ' are also refused.
                If czy = czy_dy Then
                    MsgBox("相同人员无法关联，请重新选择！", MsgBoxStyle.Critical, "提示信息")
                    Exit Sub
                End If
                Dim command1 As New OleDbCommand
                Dim command2 As New OleDbCommand
                conntosql()
                command1.Connection = oleDbConnection1
                command1.CommandText = "select * from bm_czy_gl where czy=? and czy_dy=?"
                command1.Parameters.AddWithValue("?", czy)
                command1.Parameters.AddWithValue("?", czy_dy)
                ' Matches the ordered pair (czy, czy_dy). The reversed pair counts as a separate
                ' link and can still be added.
                Dim reader As OleDbDataReader = command1.ExecuteReader
                If Not reader.HasRows Then
                    command2.Connection = oleDbConnection1
                    command2.CommandText = "insert into bm_czy_gl(czy,czy_sj,czy_dy,czy_dy_sj) values(?,?,?,?)"
                    command2.Parameters.AddWithValue("?", czy)
                    command2.Parameters.AddWithValue("?", czy_sj)
                    ' The linked person's name is stored with one space appended.
                    command2.Parameters.AddWithValue("?", czy_dy & " ")
                    command2.Parameters.AddWithValue("?", czy_dy_sj)
                    command2.ExecuteNonQuery()
                    MsgBox("人员关联添加成功！", MsgBoxStyle.Information, "提示信息")
                    ' Reloads grid 3 so the new link appears with updated running numbers.
                    getdatadridview3()
                Else
                    MsgBox("已存在对应关联设置！", MsgBoxStyle.Exclamation, "提示信息")
                End If
                reader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the double-click steps exactly: check the selections, refuse the same name, look up
    ''' the pair, then insert and reload grid 3.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Try
            If DataGridView1.SelectedRows.Count = 0 Or DataGridView2.SelectedRows.Count = 0 Then
                MsgBox("请选择相关人员", MsgBoxStyle.Critical, "提示信息")
                Exit Sub
            Else
                Dim czy As String = Me.DataGridView1.CurrentRow.Cells(0).Value.ToString
                Dim czy_sj As String = Me.DataGridView1.CurrentRow.Cells(2).Value.ToString
                Dim czy_dy As String = Me.DataGridView2.CurrentRow.Cells(0).Value.ToString
                Dim czy_dy_sj As String = Me.DataGridView2.CurrentRow.Cells(2).Value.ToString
                If czy = czy_dy Then
                    MsgBox("相同人员无法关联，请重新选择！", MsgBoxStyle.Critical, "提示信息")
                    Exit Sub
                End If
                Dim command1 As New OleDbCommand
                Dim command2 As New OleDbCommand
                conntosql()
                command1.Connection = oleDbConnection1
                command1.CommandText = "select * from bm_czy_gl where czy=? and czy_dy=?"
                command1.Parameters.AddWithValue("?", czy)
                command1.Parameters.AddWithValue("?", czy_dy)
                Dim reader As OleDbDataReader = command1.ExecuteReader
                If Not reader.HasRows Then
                    command2.Connection = oleDbConnection1
                    command2.CommandText = "insert into bm_czy_gl(czy,czy_sj,czy_dy,czy_dy_sj) values(?,?,?,?)"
                    command2.Parameters.AddWithValue("?", czy)
                    command2.Parameters.AddWithValue("?", czy_sj)
                    command2.Parameters.AddWithValue("?", czy_dy & " ")
                    command2.Parameters.AddWithValue("?", czy_dy_sj)
                    command2.ExecuteNonQuery()
                    MsgBox("人员关联添加成功！", MsgBoxStyle.Information, "提示信息")
                    getdatadridview3()
                Else
                    MsgBox("已存在对应关联设置！", MsgBoxStyle.Exclamation, "提示信息")
                End If
                reader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim command As New OleDbCommand
        Dim exe As Integer = 0
        Try
            Dim choice As MsgBoxResult
            conntosql()
            ' Only the No button returns early. Answering Yes goes on to delete.
            choice = MsgBox("是否确认取消所选人员关联设置？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "提示信息")
            If choice = MsgBoxResult.No Then
                Exit Sub
            End If
            command.Connection = oleDbConnection1
            ' Every row of grid 3 is checked, and each selected row is deleted by its own
            ' statement. exe counts the deletions, and it stays 0 when nothing is selected, which
            ' is still reported and logged.
            For i As Integer = 0 To DataGridView3.Rows.Count - 1
                If Me.DataGridView3.Rows(i).Selected = True Then
                    ' CInt turns the hidden id into a number, so only digits are joined into the
                    ' statement text.
                    command.CommandText = "delete from bm_czy_gl  where id=" & CInt(DataGridView3.Rows(i).Cells(5).Value)
                    command.ExecuteNonQuery()
                    exe = exe + 1
                End If
            Next
            ' Str puts a leading space before a non-negative number, so the count shows with an
            ' extra space.
            MsgBox("成功取消了 " & Str(exe) & " 个人员关联设置。", MsgBoxStyle.Information, "作废提示")
            ' czy_qj is put at the front of the log line.
            writetolog(czy_qj & "成功取消了 " & Str(exe) & " 个人员关联设置。")
            getdatadridview3()
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

End Class
