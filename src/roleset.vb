' Manages roles and the modules each role may use. On load it fills a checked list with enabled
' modules and a grid with enabled roles. Selecting a grid row shows that role's name and enabled
' flag, and ticks the modules linked to it in xt_mkroledy. Saving either inserts a new role with
' its links, or updates the selected role and replaces its links. The xzxgbj flag chooses between
' the two: the add button sets it, and a selection change or a successful insert clears it.
' Deleting removes a role only when no bm_czy row refers to it.
Imports System.Data.OleDb
Public Class roleset 
    ''' <summary>
    ''' drag is True only while the mouse is held on PictureBox6. mousex and mousey keep the
    ''' cursor's offset from the form's top-left corner, so the form does not jump when dragging
    ''' starts.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer
    '主界面权限列表
    Private Sub getryxzdgv()
        Dim myds As New DataSet
        Dim myda As New OleDbDataAdapter
        Dim myoledbcmd As OleDbCommand
        Dim mydtb As New DataTable
        Dim mysqlstr As String
        ' Only modules with qybj=1 are listed, ordered by module number.
        mysqlstr = "select mkxh,mkmc from xt_mk where qybj=1 order by mkxh"
        Try
            Call conntosql()
            myoledbcmd = New OleDbCommand(mysqlstr, oleDbConnection1)
            myda.SelectCommand = myoledbcmd
            myda.Fill(myds, "mk")
            mydtb = myds.Tables("mk")

            ryxzdgv.Items.Clear()
            For i As Integer = 0 To mydtb.Rows.Count - 1
                ' Each item's text is "mkxh、mkmc", so module 3 named X shows as "3、X". The save
                ' code parses the number back from the text before "、", and the selection handler
                ' matches on this exact text, so all three must use the same format.
                ryxzdgv.Items.Add(Trim(mydtb.Rows(i).Item(0).ToString) & "、" & Trim(mydtb.Rows(i).Item(1).ToString))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub
    Private Sub getdatadridview()
        Dim myds As New DataSet
        Dim myda As New OleDbDataAdapter
        Dim myoledbcmd As OleDbCommand
        Dim mydtb As New DataTable
        Dim mysqlstr As String
        If sjklx = "sql" Then
            ' rid is selected twice. Column 0 is later overwritten with a display ordinal, while
            ' column 3 keeps the real id. Only enabled roles are listed, so a role saved with the
            ' enabled box cleared drops out of the grid.
            mysqlstr = "select rid,rname,(case when qybj=1 then '是' else '否' end) as qybj,rid from xt_role where qybj=1 order by rid"
        End If

        If sjklx = "access" Then
            mysqlstr = "select rid,rname,iif(qybj=1, '是', '否') as qybj,rid from xt_role where qybj=1 order by rid"
        End If
        Try
            Call conntosql()
            myoledbcmd = New OleDbCommand(mysqlstr, oleDbConnection1)
            myda.SelectCommand = myoledbcmd
            myda.Fill(myds, "qz")
            mydtb = myds.Tables("qz")

            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = mydtb
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "角色名称"
            DataGridView1.Columns(2).HeaderText = "启用标记"
            ' Column 3 holds the real role id; every handler reads the id from here, never from
            ' column 0.
            DataGridView1.Columns(3).HeaderText = "id"

            DataGridView1.Columns(0).Width = 40
            DataGridView1.Columns(1).Width = 120
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(3).Visible = False

            ' Replaces column 0 with 1-based positions (1, 2, 3…) and clears the selection, so the
            ' user must click a row before deleting.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(i).Cells(0).Value = i + 1
                DataGridView1.Rows(i).Selected = False
            Next
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub
    ''' <summary>
    ''' True means the next save inserts a new role instead of updating the current grid row.
    ''' </summary>
    Dim xzxgbj As Boolean = False
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Dim olecmd As OleDbCommand
        Dim danhaomx As OleDbDataReader
        Dim sqlstring As String
        ' An empty grid has no current row to read.
        If DataGridView1.RowCount = 0 Then
            Exit Sub
        End If
        ' Any change of selection cancels a pending add, so the next save updates the newly
        ' selected role.
        If xzxgbj = True Then
            xzxgbj = False
        End If
        Try
            qzmcbox.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString
            If DataGridView1.CurrentRow.Cells(2).Value.ToString = "是" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If

            '明细查询
            olecmd = New OleDbCommand
            ' The role id comes from hidden column 3 and is passed through CInt before being
            ' concatenated into the query.
            sqlstring = "select a.mkxh,a.mkmc from xt_mk a,xt_mkroledy b where a.mkxh=b.mkxh and b.rid=" & CInt(DataGridView1.CurrentRow.Cells(3).Value)
            Try
                Call conntosql()
                olecmd.Connection = oleDbConnection1
                olecmd.CommandText = sqlstring
                danhaomx = olecmd.ExecuteReader()
                '先全部取消勾选
                For i As Integer = 0 To ryxzdgv.Items.Count - 1
                    ryxzdgv.SetItemChecked(i, False)
                Next
                If danhaomx.HasRows Then
                    While danhaomx.Read
                        '通过判断，将数据库中查询出来的权限勾选
                        For i As Integer = 0 To ryxzdgv.Items.Count - 1
                            ' Rebuilds the "mkxh、mkmc" text from the query row to find the
                            ' matching item. Links to modules missing from the list (not enabled)
                            ' match nothing and stay unticked.
                            If ryxzdgv.Items(i).ToString = Trim(Trim(danhaomx("mkxh")) & "、" & Trim(danhaomx("mkmc"))) Then
                                ryxzdgv.SetItemChecked(i, True)
                                Exit For
                            End If
                        Next
                    End While
                End If
                danhaomx.Close()
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enters add mode with a blank name and the enabled box ticked. The grid row stays
    ''' highlighted, but the next save inserts rather than updates.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        qzmcbox.Text = ""
        CheckBox2.Checked = True
        xzxgbj = True
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim i As Integer
        Dim qzstate As Integer
        Dim olecmd As New OleDbCommand
        Dim maxid As Integer
        ' A save needs at least one ticked module and a non-empty name.
        If ryxzdgv.CheckedItems.Count = 0 Then

            MsgBox("权限列表无选择，请选择！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        If qzmcbox.Text = "" Then
            MsgBox("角色名称为空，请输入！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If

        ' The check box maps to the qybj value: ticked gives 1, unticked gives 0.
        If CheckBox2.Checked = True Then
            qzstate = 1
        Else
            qzstate = 0
        End If
        Call conntosql()
        olecmd.Connection = oleDbConnection1
        Try
            If xzxgbj = True Then '新增

                ' Passing 0 makes exitrolemc check the name against every role.
                If exitrolemc(Trim(qzmcbox.Text), 0) Then
                    MsgBox("角色名称已存在，请修改！", MsgBoxStyle.Exclamation, "提示信息")
                    Exit Sub
                End If
                ' The same id is used for the role row and for each of its link rows.
                maxid = getmaxroleid()
                ' The name goes in as a positional parameter, while the id and flag are
                ' concatenated as numbers.
                olecmd.CommandText = "insert into xt_role(rid,rname,qybj) values(" & maxid & ",?," & qzstate & ")"
                olecmd.Parameters.AddWithValue("?", Trim(qzmcbox.Text))
                olecmd.ExecuteNonQuery()
                ' Parameters are cleared because the link inserts below have no placeholder.
                olecmd.Parameters.Clear()

                '新增模块权限点
                For i = 0 To ryxzdgv.CheckedItems.Count - 1
                    ' The module number is the text before "、". For "12、X", InStr returns 3, Left
                    ' takes 2 characters giving "12", and CInt gives 12.
                    olecmd.CommandText = "insert into xt_mkroledy(rid,mkxh) values(" & maxid & "," & CInt(Strings.Left(ryxzdgv.CheckedItems(i).ToString, InStr(ryxzdgv.CheckedItems(i).ToString, "、") - 1)) & ")"
                    olecmd.ExecuteNonQuery()
                Next
                MsgBox("新增角色成功！", MsgBoxStyle.Information, "保存提示")
                qzmcbox.Text = ""
                xzxgbj = False
                getdatadridview()
            Else
                ' Excludes the current role's own id, so saving a role under its unchanged name is
                ' not reported as a clash.
                If exitrolemc(Trim(qzmcbox.Text), CInt(DataGridView1.CurrentRow.Cells(3).Value)) Then
                    MsgBox("角色名称已存在，请修改！", MsgBoxStyle.Exclamation, "提示信息")
                    Exit Sub
                End If
                olecmd.CommandText = "update xt_role set rname=?,qybj=" & qzstate & " where rid=" & CInt(DataGridView1.CurrentRow.Cells(3).Value)
                olecmd.Parameters.AddWithValue("?", Trim(qzmcbox.Text))
                olecmd.ExecuteNonQuery()
                olecmd.Parameters.Clear()

                ' Links are replaced rather than compared: all of the role's rows are deleted,
                ' then one row is inserted per ticked item. Links to modules not in the list are
                ' therefore removed on save.
                olecmd.CommandText = "delete from xt_mkroledy where rid=" & CInt(DataGridView1.CurrentRow.Cells(3).Value)
                olecmd.ExecuteNonQuery()

                '新增模块权限
                For i = 0 To ryxzdgv.CheckedItems.Count - 1
                    olecmd.CommandText = "insert into xt_mkroledy(rid,mkxh) values(" & CInt(DataGridView1.CurrentRow.Cells(3).Value) & "," & CInt(Strings.Left(ryxzdgv.CheckedItems(i).ToString, InStr(ryxzdgv.CheckedItems(i).ToString, "、") - 1)) & ")"
                    olecmd.ExecuteNonQuery()
                Next
                MsgBox("修改角色成功！", MsgBoxStyle.Information, "保存提示")
                getdatadridview()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' The module list is filled before the grid because the selection handler ticks items by
    ''' matching against the list's text.
    ''' </summary>
    Private Sub qunzuset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call setwinpostion(Me)
        '读取权限点
        Call getryxzdgv()
        Call getdatadridview()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        '删除角色
        Dim olecmd As New OleDbCommand
        ' The check uses SelectedRows, while the delete below reads the id from CurrentRow.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("角色列表未选择要删除的角色，请选择！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        Dim msstr As MsgBoxResult
        msstr = MsgBox("请确认是否删除所选角色？" & vbCrLf & "该角色确保未分配！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示信息")
        If msstr = vbNo Then
            Exit Sub
        End If
        Try
            Call conntosql()
            olecmd.Connection = oleDbConnection1
            ' The NOT EXISTS guard makes the statement affect no rows when any bm_czy row still
            ' carries this rid. The success message appears either way, which is why it tells the
            ' user to check operator settings.
            olecmd.CommandText = "delete from xt_role where not exists(select 1 from bm_czy a where a.rid=xt_role.rid) and  rid=" & DataGridView1.CurrentRow.Cells(3).Value
            olecmd.ExecuteNonQuery()
            MsgBox("操作成功！如果角色未删除，请检查" & vbCrLf & "操作员设置中是否已分配该角色！", MsgBoxStyle.Information, "删除提示")
            getdatadridview()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "提示信息")

        End Try
    End Sub

    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        drag = True
        ' Example: with the cursor at X 500 and the form's Left at 300, mousex is 200; moving the
        ' cursor to 520 then sets Left to 320.
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove

        If drag Then
            Top = Cursor.Position.Y - mousey
            Left = Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Hover images swap only while the button is enabled, so a disabled button keeps its
        ' current image.
        If PictureBox2.Enabled = True Then PictureBox2.BackgroundImage = My.Resources.del2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        If PictureBox2.Enabled = True Then PictureBox2.BackgroundImage = My.Resources.del1
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        ' Unlike the add and delete buttons, the save button swaps images without checking
        ' Enabled.
        PictureBox3.BackgroundImage = My.Resources.save1
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.save2
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        If PictureBox1.Enabled = True Then PictureBox1.BackgroundImage = My.Resources.add2
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        If PictureBox1.Enabled = True Then PictureBox1.BackgroundImage = My.Resources.add1
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.quit1
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.quit2
    End Sub
    ''' <summary>
    ''' Probes bm_qz with a select. Any exception is taken to mean the table is missing, and the
    ''' table is then created.
    ''' </summary>
    Sub exitbmqztable()

        Dim olecmd As New OleDbCommand
        Dim olereader As OleDbDataReader

        Dim sqlstring As String
        '检查角色定义表bm_qz是否已建
        Try

            sqlstring = "select * from bm_qz"
            Call conntosql()
            olecmd.Connection = oleDbConnection1
            olecmd.CommandText = sqlstring
            olereader = olecmd.ExecuteReader
            olereader.Close()

        Catch ex As Exception

            ' Both branches build the same CREATE TABLE text; only the primary key statement below
            ' differs between database types.
            If sjklx = "access" Then
                sqlstring = "CREATE TABLE bm_qz (id int IDENTITY (1, 1) NOT NULL ," & _
                                "qzmc varchar(50)  NULL ,gybj int  NULL ,qybj int NULL ,czybm int  NULL,qz text null )"
            Else
                sqlstring = "CREATE TABLE bm_qz (id int IDENTITY (1, 1) NOT NULL ," & _
                    "qzmc varchar(50)  NULL ,gybj int  NULL ,qybj int NULL ,czybm int  NULL,qz text null )"
            End If

            olecmd.CommandText = sqlstring
            olecmd.ExecuteNonQuery()

            If sjklx = "access" Then
                sqlstring = "ALTER TABLE bm_qz ADD CONSTRAINT PK_BM_QZ PRIMARY KEY (id)"

            Else
                ' For non-Access databases the key is declared CLUSTERED; the Access form omits
                ' that keyword.
                sqlstring = "ALTER TABLE bm_qz ADD CONSTRAINT PK_BM_QZ PRIMARY KEY  CLUSTERED (id)"

            End If
            olecmd.CommandText = sqlstring
            olecmd.ExecuteNonQuery()

        End Try
    End Sub
    ''' <summary>
    ''' Returns True when a role already has the name. When rid is nonzero, that role is ignored.
    ''' </summary>
    Function exitrolemc(ByVal rname As String, ByVal rid As Integer) As Boolean
        Dim olecmd As New OleDbCommand
        Dim olereader As OleDbDataReader
        Dim exitbj As Boolean = True
        Dim sqlstring As String
        Try
            If rid = 0 Then
                sqlstring = "select rname from xt_role where  rname=?"
            Else
                sqlstring = "select rname from xt_role where  rname=? and rid<>" & rid
            End If
            Call conntosql()
            olecmd.Connection = oleDbConnection1
            olecmd.CommandText = sqlstring
            olecmd.Parameters.AddWithValue("?", rname)
            olereader = olecmd.ExecuteReader
            If olereader.HasRows Then
                exitbj = True
            Else
                exitbj = False
            End If
            olereader.Close()
        Catch ex As Exception
            ' Any error also returns True, so a failed check blocks the save just as a real
            ' duplicate would.
            exitbj = True
        End Try
        Return exitbj
    End Function

    ''' <summary>
    ''' Closes the form, exactly as PictureBox5 does.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Close()
    End Sub
End Class
