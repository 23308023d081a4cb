''' <summary>
''' A form for editing active bm_czy rows: it shows them in a grid joined to their bm_bm name,
''' copies a clicked row into edit boxes, and saves the login name, password and role back. Load
''' fills the grid first and then the role list. Clicking a grid cell fills the boxes, and
''' PictureBox1 reads them back to write bm_dw and bm_czy. After saving, the form reloads the grid
''' and reselects the row by name. The drag, mousex and mousey fields let PictureBox4 move the
''' window, and they are set on MouseDown and read on MouseMove.
''' </summary>
Public Class czyset
    ''' <summary>
    ''' True only between MouseDown and MouseUp on PictureBox4; mousex and mousey hold the cursor's
    ''' offset from the form's top-left corner at the moment of the press.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub czyset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setwinpostion(Me)
        Call getdatadridview()
        Call getroleall()
    End Sub

 
    ''' <summary>
    ''' The role list holds trimmed rname values of xt_role rows with qybj=1, in rid order; if there
    ''' are no such rows, setting SelectedIndex to 0 throws and the message is shown instead.
    ''' </summary>
    Private Sub getroleall()
        Dim mycommand1 As New OleDb.OleDbCommand, mydatareader1 As OleDb.OleDbDataReader
        Try
            Call conntosql()
            mycommand1.Connection = oleDbConnection1
            mycommand1.CommandText = "select * from xt_role where qybj=1  order by rid"
            mydatareader1 = mycommand1.ExecuteReader
            If mydatareader1.HasRows Then
                While mydatareader1.Read
                    czyrolebox.Items.Add(Trim(mydatareader1.Item("rname")))
                End While
            End If
            mydatareader1.Close()
            czyrolebox.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The grid's column positions follow this select list (0 czydlm, 1 czy, 2 bmmc, 3 czybm, 4
    ''' rid, 5 pwd), and CellClick and the save handler read cells by these indexes, so the two must
    ''' be changed together; the left join keeps rows that have no matching bm_bm row.
    ''' </summary>
    Private Sub getdatadridview()
        Dim mydataadapter1 As New OleDb.OleDbDataAdapter, mydataset1 As New DataSet, mydatatable1 As New DataTable
        Dim ssql1 As String = "select a.czydlm,a.czy,b.bmmc,a.czybm,a.rid,a.pwd from bm_czy a left  join bm_bm b on b.bmid =a.bmid  where a.qybj=1   order by a.px"
        Try
            Call conntosql()
            Dim mycommand1 = New OleDb.OleDbCommand(ssql1, oleDbConnection1)
            mydataadapter1.SelectCommand = mycommand1
            mydataadapter1.Fill(mydataset1, "czy")
            mydatatable1 = mydataset1.Tables("czy")
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = mydatatable1
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns(0).HeaderText = "登录名"
            DataGridView1.Columns(1).HeaderText = "姓名"
            DataGridView1.Columns(2).HeaderText = "部门"
            DataGridView1.Columns(3).HeaderText = "编号"
            DataGridView1.Columns(4).HeaderText = "角色ID"
            DataGridView1.Columns(5).HeaderText = "密码"
            ' The weights 65+80+85 add up to 230, so the three visible columns share the grid
            ' width in proportion; a width of 460 gives 130, 160 and 170.
            DataGridView1.Columns(0).Width = CInt(65 * DataGridView1.Width / 230)
            DataGridView1.Columns(1).Width = CInt(80 * DataGridView1.Width / 230)
            DataGridView1.Columns(2).Width = CInt(85 * DataGridView1.Width / 230)
            DataGridView1.Columns(3).Visible = False
            DataGridView1.Columns(4).Visible = False
            DataGridView1.Columns(5).Visible = False
            DataGridView1.Refresh()
            ' Clears the selection the grid makes on binding, so no row looks picked until the
            ' user clicks one.
            If DataGridView1.Rows.Count > 1 Then
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows.Item(i).Selected = False
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex is -1 for a header click, which leaves the boxes untouched; any error while
        ' filling them is ignored, which can leave them partly updated.
        If e.RowIndex >= 0 Then
            Try
                czydlmbox.Text = DataGridView1.CurrentRow.Cells(0).Value.ToString
                czybox.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString
                czypwdbox.Text = DataGridView1.CurrentRow.Cells(5).Value.ToString
                czybmbox.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString
                ' The admin login name and its role are locked, so the save handler sends back the
                ' values already loaded.
                If Trim(czydlmbox.Text) = "admin" Then
                    czydlmbox.ReadOnly = True
                    czyrolebox.Enabled = False
                Else
                    czydlmbox.ReadOnly = False
                    czyrolebox.Enabled = True
                End If
                ' The rid in hidden column 4 is turned into a role name, and FindString picks the
                ' first list item starting with it; if nothing matches, the result is -1 and the
                ' combo is left with no selection.
                czyrolebox.SelectedIndex = czyrolebox.FindString(getrolenamebyid(CInt(DataGridView1.CurrentRow.Cells(4).Value.ToString)))
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim mycommand1 As New OleDb.OleDbCommand, mycommand2 As New OleDb.OleDbCommand, mydatareader1 As OleDb.OleDbDataReader
        ' czybmbox is filled only by CellClick, so an empty box means no row has been picked.
        If czybmbox.Text = "" Then
            MsgBox("请先选择操作员！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        Dim BMBM As Integer = CInt(czybmbox.Text)
        Dim DLM As String = Trim(czydlmbox.Text), PWD As String = czypwdbox.Text, RID As Integer
        Dim XM As String = czybox.Text, ROLENAME As String = Trim(czyrolebox.Text)
        Dim i As Integer, ssql As String

        If exitczydlm(BMBM, DLM) Then
            MsgBox("该操作员登录名已存在，请核对修改！", MsgBoxStyle.Critical, "提示信息")
            ' Appends czybm to the entered login name as a suggestion; for example, "wang" with
            ' czybm 12 becomes "wang12".
            czydlmbox.Text &= czybmbox.Text : czydlmbox.Focus() : Exit Sub
        End If
        RID = getroleidbyname(ROLENAME)
        If DLM = "" Then
            MsgBox("请输入操作员登录名称！")
            Exit Sub
        End If
        Try
            conntosql()
            mycommand1.Connection = oleDbConnection1
            ' Chooses between inserting and updating bm_dw by whether a bm_dw row shares a bmid
            ' with this czybm; getczybmxx(BMBM, 1) supplies the bmid and getczybmxx(BMBM, 2) the
            ' hydqz.
            mycommand1.CommandText = "select * from bm_dw a,bm_czy b where a.bmid=b.bmid and  b.czybm=" & BMBM
            mydatareader1 = mycommand1.ExecuteReader
            If Not mydatareader1.HasRows Then
                mycommand2.Connection = oleDbConnection1
                ' OleDb binds ? markers by position, so the order of AddWithValue calls must match
                ' the markers, and the parameter names are not used.
                mycommand2.CommandText = "insert into bm_dw(bmid,hydqz,blz) values(" & CInt(getczybmxx(BMBM, 1)) & ",?,1)"
                mycommand2.Parameters.AddWithValue("@hydqz", getczybmxx(BMBM, 2))
                mycommand2.ExecuteNonQuery()
            Else
                mycommand2.Connection = oleDbConnection1
                mycommand2.CommandText = "update bm_dw set hydqz=? where bmid=?"
                mycommand2.Parameters.AddWithValue("@hydqz", getczybmxx(BMBM, 2))
                mycommand2.Parameters.AddWithValue("@bmid", CInt(getczybmxx(BMBM, 1)))
                mycommand2.ExecuteNonQuery()
            End If
            ' Rejects a login name used by a row with a different czybm, which still lets a row
            ' keep its own name; by this point the bm_dw write has already run.
            For i = 0 To DataGridView1.RowCount - 1
                If DataGridView1.Rows(i).Cells(0).Value.ToString = DLM And czybmbox.Text <> DataGridView1.Rows(i).Cells(3).Value.ToString Then
                    MsgBox("操作员登录名重复，请检查！", MsgBoxStyle.Critical, "提示信息")
                    Exit Sub

                End If
            Next
            ssql = "update bm_czy set czydlm=?,pwd=?,rid=" & RID & "  where czybm=" & BMBM
            mycommand2.Connection = oleDbConnection1
            mycommand2.CommandText = ssql
            ' mycommand2 still holds the bm_dw parameters, and without clearing them they would be
            ' bound to these ? markers out of order.
            mycommand2.Parameters.Clear()
            mycommand2.Parameters.AddWithValue("@czydlm", DLM)
            mycommand2.Parameters.AddWithValue("@pwd", PWD)
            mycommand2.ExecuteNonQuery()
            mydatareader1.Close()
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示信息")
            writetolog(czy_qj & "修改操作员信息" & DLM)
            ' Reloading the grid clears the selection, so the saved row is found again by the name
            ' in column 1, and the first match wins.
            Call getdatadridview()
            If DataGridView1.Rows.Count > 1 Then
                For i = 0 To DataGridView1.Rows.Count - 1
                    If DataGridView1.Rows(i).Cells(1).Value.ToString = XM Then
                        DataGridView1.Rows.Item(i).Selected = True
                        ' Scrolls only when the row lies above the first shown row or more than
                        ' nine rows below it; with row 0 shown first and i=12, 12-9=3 is greater
                        ' than 0, so row 12 is scrolled to the top.
                        If DataGridView1.FirstDisplayedScrollingRowIndex > i Or DataGridView1.FirstDisplayedScrollingRowIndex < i - 9 Then DataGridView1.FirstDisplayedScrollingRowIndex = i
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If drag Then
            ' Keeps the press-time offset; with the cursor at (500,300) and the form at (400,250),
            ' the offset is (100,50), so moving the cursor to (520,310) puts the form at
            ' (420,260).
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        ' Each button's picture is swapped between its two resource images on hover and leave.
        PictureBox1.BackgroundImage = My.Resources.save1
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackgroundImage = My.Resources.save2
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.quit1
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.quit2
    End Sub
End Class
