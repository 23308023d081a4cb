''' <summary>
''' Edits the departments (bm_bm). The tree lists one node per department, whose Name is its
''' bmid and whose Text is its name; the boxes hold code, name, prefix code, order and 启用.
''' </summary>
Public Class bmset
    ''' <summary>
    ''' Drag state for moving the form by PictureBox6: drag is true from MouseDown to MouseUp, and
    ''' mousex and mousey keep the cursor's offset from the form's top-left corner so the form does
    ''' not jump to the pointer.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub bmset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window is placed first; gettree then fills the list, and the edit boxes stay empty
        ' until a node is selected.
        setwinpostion(Me)
        gettree()
    End Sub

    ''' <summary>
    ''' Loads the selected department into the edit boxes: the node's Name is the bmid and its Text
    ''' the name, and getbmxx supplies item 5 for the code box, item 6 for the order box and item 4
    ''' for 启用, checked only when it returns "1".
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            TreeView1.SelectedNode.Nodes.Clear()
            ' The Name string converts implicitly to Integer; a non-numeric Name throws and lands
            ' in the Catch below.
            Dim bm As Integer = TreeView1.SelectedNode.Name.ToString
            bmbmbox.Text = TreeView1.SelectedNode.Name
            bmmcbox.Text = TreeView1.SelectedNode.Text
            bmdmbox.Text = getbmxx(bm, 5)
            pxbox.Text = getbmxx(bm, 6)
            If getbmxx(bm, 4) = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

    '读部门列表
    Private Sub gettree()
        ' Rebuilds the list from bm_bm in px order, one root node per row keyed by bmid with bmmc
        ' as its text; save and delete call it again to show their changes.
        Dim cmd As New OleDb.OleDbCommand
        Dim strsql As String = "select * from bm_bm  " & _
            " order by px "
        Try
            ' Clearing first keeps each reload from adding the departments a second time.
            TreeView1.Nodes.Clear()
            conntosql()
            cmd.Connection = oleDbConnection1
            cmd.CommandText = strsql
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                Do While dr.Read()
                    TreeView1.Nodes.Add(dr("bmid"), dr("bmmc"))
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
        ' Validates the boxes, then looks up bmid: with no row it inserts a new department,
        ' otherwise it updates the existing one, each only after the user answers Yes.
        Dim cmd, cmd1 As New OleDb.OleDbCommand
        Dim i, j, k As Integer
        Dim sname As String
        ' Checks stop at the first failure: an empty name, then a non-numeric code, then a
        ' non-numeric order.
        If bmmcbox.Text = "" Then
            MsgBox("请输入部门名称！", MsgBoxStyle.Exclamation, "提示信息")
            Return
        End If
        If Not IsNumeric(bmbmbox.Text) Then
            MsgBox("部门编码必需为数字！", MsgBoxStyle.Exclamation, "提示信息")
            Return
        End If
        If Not IsNumeric(pxbox.Text) Then
            MsgBox("排序号必需为数字！", MsgBoxStyle.Exclamation, "提示信息")
            Return
        End If
        ' IsNumeric also accepts decimals, which CInt rounds half to even: a code of 2.5 is saved
        ' as 2 and 3.5 as 4.
        j = CInt(bmbmbox.Text)
        k = CInt(pxbox.Text)
        sname = Trim(bmmcbox.Text)
        ' A name is refused when another department already uses it; a department keeps its own.
        If sname <> getbmxx(j, 3) And exitbmmc(sname) Then
            MsgBox("部门名称 " & sname & " 已存在，请重新输入！", MsgBoxStyle.Exclamation, "提示信息")
            Return
        End If
        Try
            ' i becomes qybj: 1 when 启用 is checked, 0 otherwise.
            If CheckBox1.Checked = True Then
                i = 1
            Else
                i = 0
            End If
            conntosql()
            cmd.Connection = oleDbConnection1
            Dim dr As OleDb.OleDbDataReader
            cmd.CommandText = "select * from bm_bm where bmid=?"
            cmd.Parameters.AddWithValue("@bmid", j)
            dr = cmd.ExecuteReader
            ' A missing bmid means a new department; the reader is closed before each early return
            ' and after the write.
            If Not dr.HasRows Then  '新增
                Dim mm As MsgBoxResult = MsgBox("是否新增 " & bmbmbox.Text & "、" & sname & " 部门？", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "保存确认")
                If mm = MsgBoxResult.No Then
                    dr.Close()
                    Return
                End If
                cmd1.Connection = oleDbConnection1
                ' OLE DB binds ? by position, so the parameters are added in the column order
                ' bmid, bmmc, bmdm, px, qybj; their names do not matter.
                cmd1.CommandText = "insert into bm_bm(bmid,bmmc,bmdm,px,qybj) values(?,?,?,?,?)"
                cmd1.Parameters.AddWithValue("@bmid", j)
                cmd1.Parameters.AddWithValue("@bmmc", sname)
                cmd1.Parameters.AddWithValue("@bmdm", Trim(bmdmbox.Text))
                cmd1.Parameters.AddWithValue("@px", k)
                cmd1.Parameters.AddWithValue("@qybj", i)
                cmd1.ExecuteNonQuery()
            Else '修改原记录
                ' The prompt names the department by its stored name from getbmxx, before the
                ' change.
                Dim mm As MsgBoxResult = MsgBox("是否修改原登记的" & bmbmbox.Text & "、" & getbmxx(j, 3) & " 部门？", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "修改确认")
                If mm = MsgBoxResult.No Then
                    dr.Close()
                    Return
                End If
                cmd1.Connection = oleDbConnection1
                ' bmid is added last because its ? is in the WHERE clause after the four SET
                ' values.
                cmd1.CommandText = "update bm_bm set bmmc=?,bmdm=?,px=?,qybj=? where bmid=?"
                cmd1.Parameters.AddWithValue("@bmmc", sname)
                cmd1.Parameters.AddWithValue("@bmdm", Trim(bmdmbox.Text))
                cmd1.Parameters.AddWithValue("@px", k)
                cmd1.Parameters.AddWithValue("@qybj", i)
                cmd1.Parameters.AddWithValue("@bmid", j)
                cmd1.ExecuteNonQuery()

            End If
            dr.Close()
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示信息")
            ' The log line joins the operator, the action, the code and the new name; the tree is
            ' then reloaded and the add and delete buttons, disabled in add mode, are enabled
            ' again.
            writetolog(czy_qj + "操作部门登记" + bmbmbox.Text + sname)
            gettree()
            PictureBox1.BackgroundImage = My.Resources.add2
            PictureBox1.Enabled = True
            PictureBox2.BackgroundImage = My.Resources.del1
            PictureBox2.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub
    '增加新部门
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Enters add mode: add and delete are greyed and disabled, so their hover handlers keep
        ' the grey images until a successful save enables them again.
        PictureBox1.BackgroundImage = My.Resources.add3
        PictureBox1.Enabled = False
        PictureBox2.BackgroundImage = My.Resources.del3
        PictureBox2.Enabled = False
        ' Str puts a leading space before a positive number, which Trim removes; the code box gets
        ' the value getmaxbmid(0, 0) returns.
        bmbmbox.Text = Trim(Str(getmaxbmid(0, 0)))
        bmmcbox.Text = ""
        bmdmbox.Text = ""
        ' A new department is ordered after the others by its own code, as the import does.
        pxbox.Text = bmbmbox.Text
        ' A new department starts with 启用 checked.
        CheckBox1.Checked = True
    End Sub

    '删除部门
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Deletes the row whose bmid is in the code box after a Yes; the tree is reloaded, while
        ' the edit boxes keep the deleted values.
        Dim cmd As New OleDb.OleDbCommand
        Dim myresult As MsgBoxResult
        Dim lb As Integer
        Try
            If Not IsNumeric(bmbmbox.Text) Then
                MsgBox("部门编码必需为数字！")
                Exit Sub
            End If
            myresult = MsgBox("是否确认删除 " & bmbmbox.Text & bmmcbox.Text & " 部门？", _
                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "删除确认")
            If myresult = MsgBoxResult.No Then
                Exit Sub
            End If
            lb = CInt(Trim(bmbmbox.Text))
            conntosql()
            cmd.Connection = oleDbConnection1
            cmd.CommandText = "delete from bm_bm where bmid=?"
            cmd.Parameters.AddWithValue("@bmid", lb)
            cmd.ExecuteNonQuery()
            MsgBox("删除成功！", MsgBoxStyle.Information, "操作提示")
            writetolog(czy_qj + "删除部门登记" + bmbmbox.Text + bmmcbox.Text)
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
        ' Offsets from the form's corner: with the cursor at x 500 and Left 300, mousex is 200, so
        ' moving the cursor to 550 sets Left to 350.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top  '获取当前鼠标坐标
    End Sub

    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        If drag Then
            ' Screen cursor coordinates are used, so moving the form under the pointer does not
            ' disturb the offset.
            Top = Windows.Forms.Cursor.Position.Y - mousey
            Left = Windows.Forms.Cursor.Position.X - mousex '窗体随鼠标拖动
        End If
    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Hover images change only while the button is enabled, so the grey images set in add mode
        ' stay until the save.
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
