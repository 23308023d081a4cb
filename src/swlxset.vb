''' <summary>
''' A maintenance form for the bm_swlx table. It lists each row as a top-level tree node, keyed by
''' lxid and labelled with swlx. Picking a node copies the code, name and enabled flag into the edit
''' boxes. The save button either inserts or updates a row, depending on whether lxid already
''' exists, and then reloads the tree. The add button disables add and delete until a save succeeds.
''' The delete button removes the row whose code is in the box. The form has no title bar of its
''' own: dragging PictureBox6 moves it, and the picture buttons swap images on hover.
''' </summary>
Public Class swlxset
    ''' <summary>
    ''' Drag state for moving the form: set on MouseDown on PictureBox6, cleared on MouseUp, and
    ''' checked in MouseMove.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' Cursor offset from the form's left and top edges, captured at MouseDown so the form keeps
    ''' the same grip point while it moves.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub bmset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        gettree()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' The tree is flat, so clearing child nodes only guards against any being present.
            TreeView1.SelectedNode.Nodes.Clear()
            ' The node Name is the lxid key given in gettree; it is converted implicitly to
            ' Integer, and a non-numeric key throws into the Catch below.
            Dim lx As Integer = TreeView1.SelectedNode.Name.ToString
            lxbmbox.Text = TreeView1.SelectedNode.Name
            lxmcbox.Text = TreeView1.SelectedNode.Text
            ' The checkbox is ticked only when getswlxxx(lx, 3) returns exactly "1"; any other
            ' value clears it.
            If getswlxxx(lx, 3) = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

    '读事务类型列表
    Private Sub gettree()
        Dim cmd As New OleDb.OleDbCommand
        Dim strsql As String = "select * from bm_swlx  " & _
            " order by lxid "
        Try
            ' Clearing first keeps a reload after save or delete from duplicating nodes.
            TreeView1.Nodes.Clear()
            conntosql()
            cmd.Connection = oleDbConnection1
            cmd.CommandText = strsql
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                Do While dr.Read()
                    Dim lxid As Integer = dr("lxid")
                    ' Nodes.Add(key, text) makes lxid the node Name that AfterSelect reads back,
                    ' and rows arrive in lxid order from the query.
                    TreeView1.Nodes.Add(dr("lxid"), dr("swlx"))

                Loop
            End If
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    '关闭窗口
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Close()
    End Sub
    '保存修改
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim cmd, cmd1 As New OleDb.OleDbCommand
        Dim i, j As Integer
        Dim sname As String
        ' The name is checked before the code, and either failure returns before any database
        ' work.
        If lxmcbox.Text = "" Then
            MsgBox("请输入事务类型名称！", MsgBoxStyle.Exclamation, "提示信息")
            Return
        End If
        If Not IsNumeric(lxbmbox.Text) Then
            MsgBox("类型编码必需为数字！", MsgBoxStyle.Exclamation, "提示信息")
            Return
        End If
        j = CInt(lxbmbox.Text)
        sname = Trim(lxmcbox.Text)
        Try
            ' i becomes the qybj value written below: 1 when the checkbox is ticked, 0 otherwise.
            If CheckBox1.Checked = True Then
                i = 1
            Else
                i = 0
            End If
            conntosql()
            cmd.Connection = oleDbConnection1
            Dim dr As OleDb.OleDbDataReader
            ' The row's existence decides the branch. For example, code box "12" with the box
            ' ticked gives j=12 and i=1; if no lxid 12 exists, the insert writes (12, name, 1).
            cmd.CommandText = "select * from bm_swlx where lxid=" & j
            dr = cmd.ExecuteReader
            If Not dr.HasRows Then  '新增
                Dim mm As MsgBoxResult = MsgBox("是否新增 " & lxbmbox.Text & "、" & sname & " 事务类型？", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "保存确认")
                If mm = MsgBoxResult.No Then
                    ' The reader is closed on each cancel path as well as after a successful
                    ' write.
                    dr.Close()
                    Return
                End If
                cmd1.Connection = oleDbConnection1
                ' OleDb uses positional "?" placeholders, so only the name goes in as a parameter;
                ' the numeric code and flag are concatenated.
                cmd1.CommandText = "insert into bm_swlx(lxid,swlx,qybj) values(" & j & ",?," & i & ")"
                cmd1.Parameters.AddWithValue("@swlx", sname)
                cmd1.ExecuteNonQuery()
            Else '修改原记录
                Dim mm As MsgBoxResult = MsgBox("是否修改原登记的" & lxbmbox.Text & "、" & getswlxxx(j, 2) & " 事务类型？", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "修改确认")
                If mm = MsgBoxResult.No Then
                    dr.Close()
                    Return
                End If
                cmd1.Connection = oleDbConnection1
                cmd1.CommandText = "update bm_swlx set swlx=?,qybj=" & i & _
                    "  where lxid=" & j
                cmd1.Parameters.AddWithValue("@swlx", sname)
                cmd1.ExecuteNonQuery()

            End If
            dr.Close()
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示信息")
            ' Logging, tree reload and restoring the add/delete buttons happen only after a write
            ' without an exception.
            writetolog(czy_qj + "操作事务类型登记" + lxbmbox.Text + sname)
            gettree()
            PictureBox1.BackgroundImage = My.Resources.add2
            PictureBox1.Enabled = True
            PictureBox2.BackgroundImage = My.Resources.del1
            PictureBox2.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub
    '增加新事务类型
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PictureBox1.BackgroundImage = My.Resources.add3
        PictureBox1.Enabled = False
        PictureBox2.BackgroundImage = My.Resources.del3
        PictureBox2.Enabled = False
        ' Str puts a leading space before non-negative numbers, so Trim is needed to leave only
        ' the digits returned by getmaxswlxid.
        lxbmbox.Text = Trim(Str(getmaxswlxid()))
        lxmcbox.Text = ""
        ' New types default to enabled; add and delete stay disabled until PictureBox3_Click saves
        ' successfully.
        CheckBox1.Checked = True
    End Sub

    '删除事务类型
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim myresult As MsgBoxResult
        Dim lb As Integer
        Try
            If Not IsNumeric(lxbmbox.Text) Then
                MsgBox("类型编码必需为数字！")
                Exit Sub
            End If
            myresult = MsgBox("是否确认删除 " & lxbmbox.Text & lxmcbox.Text & " 事务类型？", _
                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "删除确认")
            If myresult = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Unlike the save path, conntosql is not called here; the command runs on
            ' oleDbConnection1 as earlier calls left it.
            lb = CInt(Trim(lxbmbox.Text))
            cmd.Connection = oleDbConnection1
            cmd.CommandText = "delete from bm_swlx where lxid=" & lb
            cmd.ExecuteNonQuery()
            MsgBox("删除成功！", MsgBoxStyle.Information, "操作提示")
            writetolog(czy_qj + "删除事务类型登记" + lxbmbox.Text + lxmcbox.Text)
            ' The edit boxes keep the deleted values after the reload; only the tree is refreshed.
            gettree()

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")

        End Try
    End Sub

    '关闭窗口
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.Close()
    End Sub

    '移动窗体位置
    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        drag = True  '用来判断拖拽状态
        ' For example, with the cursor at X=500 and the form at Left=420, mousex is 80; moving the
        ' cursor to 600 sets Left to 520.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top  '获取当前鼠标坐标
    End Sub

    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        If drag Then
            Top = Windows.Forms.Cursor.Position.Y - mousey
            Left = Windows.Forms.Cursor.Position.X - mousex '窗体随鼠标拖动
        End If
    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Hover images change only while the button is enabled, so the disabled del3 and add3
        ' images set by PictureBox1_Click stay visible.
        If PictureBox2.Enabled Then
            PictureBox2.BackgroundImage = My.Resources.del2
        End If
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        If PictureBox2.Enabled Then
            PictureBox2.BackgroundImage = My.Resources.del1
        End If
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        ' The save and quit buttons are never disabled, so their hover swap is unconditional.
        PictureBox3.BackgroundImage = My.Resources.save1
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.save2
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        If PictureBox1.Enabled Then
            PictureBox1.BackgroundImage = My.Resources.add2
        End If
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        If PictureBox1.Enabled Then
            PictureBox1.BackgroundImage = My.Resources.add1
        End If
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.quit1
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.quit2
    End Sub
End Class
