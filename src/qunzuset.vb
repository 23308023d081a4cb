' Maintains the records of table bm_qz, each holding a name, two 0/1 flags, an owner code and a
' comma-joined list of member display texts. On load the form makes sure the table exists, fills
' the checked list with departments and indented operators, and binds the grid to rows that are
' flagged gybj=1 or owned by czybm_qj. Selecting a grid row copies it into the edit controls and
' ticks the matching list entries. PictureBox3 then inserts or updates depending on xzxgbj, which
' PictureBox1 sets and a selection change clears. Every successful save or delete reloads the
' grid.
Imports System.Data.OleDb

Public Class qunzuset


    ''' <summary>
    ''' drag, mousex and mousey hold the drag state for PictureBox6: the offsets are the cursor's
    ''' distance from the form's top-left corner, so the grab point stays under the cursor while
    ''' moving.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer

    ''' <summary>
    ''' When True, PictureBox3 inserts a new row; when False, it updates the grid's current row. It
    ''' starts True, any selection change on a non-empty grid clears it, and PictureBox1 sets it
    ''' again.
    ''' </summary>
    Private xzxgbj As Boolean = True

    ''' <summary>
    ''' Fills the checked list with only the display column, so saved member lists store display
    ''' text rather than ids. Failures are silently ignored.
    ''' </summary>
    Private Sub getryxzdgv()
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim strsql As String

        ' The second query is indented with six spaces and sorted by px+bmid, so operators fall
        ' under their department. Example: a department with bmid 2 and px 1 sorts before one of
        ' its operators with px 5, whose key is 5+2=7. Department rows carry -1 in the second
        ' column, and operators in bmid 0 are excluded.
        strsql = "select bmid,-1,a.bmmc,a.px from bm_bm a where a.qybj=1 union select a.bmid,a.czybm,'      ' + a.czy,a.px+a.bmid from bm_czy a where a.qybj=1 and a.bmid<>0 order by bmid,px"
        Try
            conntosql()
            Dim cmd As New OleDbCommand(strsql, oleDbConnection1)
            da.SelectCommand = cmd
            da.Fill(ds, "ry")
            dt = ds.Tables("ry")
            ryxzdgv.Items.Clear()
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ryxzdgv.Items.Add(dt.Rows(i).Item(2).ToString)
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads the grid from bm_qz and returns no value; the index-based column setup below relies on
    ''' the select order.
    ''' </summary>
    Private Sub getdatadridview()
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable

        Dim strsql As String
        ' sjklx picks the dialect, CASE for "sql" and IIF for "access". Both forms turn the flags
        ' into '是'/'否' text, which the selection handler compares against. id is selected twice:
        ' column 0 is overwritten with row numbers and column 6 keeps the real id.
        If sjklx = "sql" Then
            strsql = "select id,qzmc,(case when gybj=1 then '是' else '否' end) as gybj,(case when qybj=1 then '是' else '否' end) as qybj,czybm,qz,id from bm_qz where gybj=1 or czybm=" & czybm_qj
        End If
        If sjklx = "access" Then
            strsql = "select id,qzmc,iif(gybj=1, '是', '否') as gybj,iif(qybj=1, '是', '否') as qybj,czybm,qz,id from bm_qz where gybj=1 or czybm=" & czybm_qj
        End If
        Try
            conntosql()
            Dim cmd As New OleDbCommand(strsql, oleDbConnection1)
            da.SelectCommand = cmd
            da.Fill(ds, "qz")
            dt = ds.Tables("qz")
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "群组名称"
            DataGridView1.Columns(2).HeaderText = "公用标记"
            DataGridView1.Columns(3).HeaderText = "启用标记"
            DataGridView1.Columns(4).HeaderText = "操作员"
            DataGridView1.Columns(5).HeaderText = "群组"
            DataGridView1.Columns(6).HeaderText = "id"

            DataGridView1.Columns(0).Width = 40
            DataGridView1.Columns(1).Width = 120
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(3).Width = 60

            DataGridView1.Columns(4).Visible = False
            DataGridView1.Columns(5).Visible = False
            DataGridView1.Columns(6).Visible = False


            Dim i As Integer

            ' Replaces the id in column 0 with a 1-based counter (row 0 shows 1, row 1 shows 2)
            ' and deselects every row, so nothing appears chosen after a reload.
            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(i).Cells(0).Value = i + 1
                DataGridView1.Rows(i).Selected = False
            Next

        Catch ex As Exception

            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

    ''' <summary>
    ''' Also fires while the grid is rebound, hence the empty-grid exit. Exceptions, such as a
    ''' missing current row during rebinding, are swallowed.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

        If DataGridView1.RowCount = 0 Then Exit Sub

        Dim i As Integer
        Dim j As Integer
        Dim qz_array() As String
        Dim qz_array_length As Integer
        ' Any selection switches the form to update mode, so the next save targets this row.
        If xzxgbj = True Then xzxgbj = False

        Try
            qzmcbox.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString
            If DataGridView1.CurrentRow.Cells(2).Value.ToString = "是" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            If DataGridView1.CurrentRow.Cells(3).Value.ToString = "是" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If

            ' Rows owned by another operator appear only because gybj=1. For those rows, save and
            ' delete are disabled.
            If DataGridView1.CurrentRow.Cells(4).Value <> czybm_qj Then
                PictureBox3.Enabled = False
                PictureBox2.Enabled = False
            Else
                PictureBox3.Enabled = True
                PictureBox2.Enabled = True
            End If

            Dim qz As String
            qz = Trim(DataGridView1.CurrentRow.Cells(5).Value.ToString)
            ' Example: "A, B" splits into "A" and " B", so UBound is 1. Trimming both sides lets "
            ' B" match the list item "      B". All checks are cleared first, so only members of
            ' this row stay ticked.
            qz_array = Split(qz, ",", , CompareMethod.Binary)
            qz_array_length = UBound(qz_array)
            For i = 0 To ryxzdgv.Items.Count - 1
                ryxzdgv.SetItemChecked(i, False)
            Next
            For i = 0 To ryxzdgv.Items.Count - 1
                For j = 0 To qz_array_length
                    If Trim(ryxzdgv.Items(i).ToString) = Trim(qz_array(j)) Then
                        ryxzdgv.SetItemChecked(i, True)
                        Exit For
                    End If
                Next
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Switches to insert mode without touching the list checks, so the currently ticked members
    ''' carry into the new record. CheckBox1 ends unchecked unless czyqx_qj is 2, matching the load
    ''' handler, which disables it for those users.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        qzmcbox.Text = ""
        CheckBox1.Checked = True
        CheckBox2.Checked = True
        xzxgbj = True
        PictureBox3.Enabled = True
        If czyqx_qj <> 2 Then
            CheckBox1.Checked = False
        End If

    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the edit controls. It requires at least one ticked member and a non-empty name, and
    ''' converts both checkboxes to 0/1.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim qz As String
        Dim sqlcmd As New OleDb.OleDbCommand
        Dim gybj_value As Integer
        Dim qybj_value As Integer

        Dim i As Integer


        If ryxzdgv.CheckedItems.Count = 0 Then
            MsgBox("未选择群组人员，请选择！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        If qzmcbox.Text = "" Then
            MsgBox("群组名称为空，请输入！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        If CheckBox1.Checked = True Then
            gybj_value = 1
        Else
            gybj_value = 0
        End If
        If CheckBox2.Checked = True Then
            qybj_value = 1
        Else
            qybj_value = 0
        End If
        Try
            conntosql()
            sqlcmd.Connection = oleDbConnection1

            If xzxgbj = True Then
                ' With id 0 the name is checked against every row.
                If exitqzmc(Trim(qzmcbox.Text), 0) = True Then
                    MsgBox("群组名称已存在，请修改！", MsgBoxStyle.Exclamation, "提示信息")
                    Exit Sub
                End If
                ' Joins the ticked items trimmed and comma-separated. Example: "      A" and "
                ' B" become "A,B", the same form the selection handler splits.
                For i = 0 To ryxzdgv.CheckedItems.Count - 1
                    If qz = "" Then
                        qz = Trim(ryxzdgv.CheckedItems(i).ToString)
                    Else
                        qz = qz & "," & Trim(ryxzdgv.CheckedItems(i).ToString)
                    End If
                Next

                ' OleDb binds ? markers by position, so the parameters must be added in the same
                ' order as the markers: name first, then members.
                sqlcmd.CommandText = "insert into bm_qz(qzmc,gybj,qybj,czybm,qz) values(?," & gybj_value & "," & qybj_value & "," & czybm_qj & ",?)"
                sqlcmd.Parameters.AddWithValue("@qzmc", Trim(qzmcbox.Text))
                sqlcmd.Parameters.AddWithValue("@qz", qz)
                sqlcmd.ExecuteNonQuery()

                MsgBox("新增群组成功！", MsgBoxStyle.Information, "保存提示")
                qzmcbox.Text = ""
                xzxgbj = False
                getdatadridview()
            Else
                ' Passing the current row's id excludes that row, so keeping its own name is not
                ' reported as a duplicate.
                If exitqzmc(Trim(qzmcbox.Text), DataGridView1.CurrentRow.Cells(6).Value) = True Then
                    MsgBox("群组名称已存在，请修改！", MsgBoxStyle.Exclamation, "提示信息")
                    Exit Sub
                End If

                For i = 0 To ryxzdgv.CheckedItems.Count - 1
                    If qz = "" Then
                        qz = Trim(ryxzdgv.CheckedItems(i).ToString)
                    Else
                        qz = qz & "," & Trim(ryxzdgv.CheckedItems(i).ToString)
                    End If
                Next
                ' The update targets the hidden id in column 6 and leaves czybm unchanged.
                sqlcmd.CommandText = "update bm_qz set qzmc=?,gybj=" & gybj_value & ",qybj=" & qybj_value & ",qz=? where id=" & DataGridView1.CurrentRow.Cells(6).Value
                sqlcmd.Parameters.AddWithValue("@qzmc", Trim(qzmcbox.Text))
                sqlcmd.Parameters.AddWithValue("@qz", qz)
                sqlcmd.ExecuteNonQuery()
                MsgBox("修改群组成功！", MsgBoxStyle.Information, "保存提示")
                getdatadridview()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when another row already has the name, excluding qzid when it is non-zero. The
    ''' result starts True and is set True again on any exception, so a failed lookup blocks the
    ''' save instead of letting a duplicate through. A Nothing name is sent as an empty string.
    ''' </summary>
    Function exitqzmc(ByVal qzmc As String, ByVal qzid As Integer) As Boolean
        Dim sqlcmd As New OleDb.OleDbCommand
        Dim strSql As String
        exitqzmc = True
        Try
            If qzid = 0 Then
                strSql = "select qzmc from bm_qz where  qzmc=?"
            Else
                strSql = "select qzmc from bm_qz where  qzmc=? and id<>" & qzid
            End If
            conntosql()
            sqlcmd.Connection = oleDbConnection1
            sqlcmd.CommandText = strSql
            sqlcmd.Parameters.AddWithValue("@qzmc", If(qzmc, ""))
            Dim dr As OleDbDataReader = sqlcmd.ExecuteReader
            If dr.HasRows Then
                exitqzmc = True
            Else
                exitqzmc = False
            End If

            dr.Close()
        Catch ex As Exception
            exitqzmc = True
        End Try

    End Function

    ''' <summary>
    ''' The order matters. The table must exist before it is queried, and the list is filled before
    ''' the grid is bound, because binding raises SelectionChanged, which ticks list entries and
    ''' would find none otherwise.
    ''' </summary>
    Private Sub qunzuset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        setwinpostion(Me)

        exitbmqztable()
        getryxzdgv()
        getdatadridview()
        If czyqx_qj <> 2 Then
            CheckBox1.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Deletes the current row by its hidden id after a Yes confirmation, then reloads the grid.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        Dim sqlcmd As New OleDb.OleDbCommand
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("未选择群组，请选择！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        Dim dialog As MsgBoxResult
        dialog = MsgBox("请确认是否删除所选群组？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示信息")
        If dialog = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            conntosql()
            sqlcmd.Connection = oleDbConnection1
            sqlcmd.CommandText = "delete from bm_qz where id=" & DataGridView1.CurrentRow.Cells(6).Value
            sqlcmd.ExecuteNonQuery()
            MsgBox("删除群组成功！", MsgBoxStyle.Information, "保存提示")
            getdatadridview()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try


    End Sub

    ''' <summary>
    ''' Example: with the form's Left at 100 and the cursor at X 150, mousex is 50. Moving the
    ''' cursor to 300 sets Left to 250.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown

        drag = True
        mousex = MousePosition.X - Me.Left
        mousey = MousePosition.Y - Me.Top

    End Sub

    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove

        If drag Then
            Me.Top = MousePosition.Y - mousey
            Me.Left = MousePosition.X - mousex
        End If

    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp

        drag = False

    End Sub

    ''' <summary>
    ''' PictureBox1 and PictureBox2 swap images only while enabled, so a disabled button keeps its
    ''' image. PictureBox3 and PictureBox5 always swap.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        If PictureBox2.Enabled = True Then
            PictureBox2.BackgroundImage = My.Resources.del2
        End If
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        If PictureBox2.Enabled = True Then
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
        If PictureBox1.Enabled = True Then
            PictureBox1.BackgroundImage = My.Resources.add2
        End If
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        If PictureBox1.Enabled = True Then
            PictureBox1.BackgroundImage = My.Resources.add1
        End If
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.quit1
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.quit2
    End Sub

    ''' <summary>
    ''' Probes the table with a select and closes the reader so the connection can be reused. Any
    ''' exception is taken to mean the table is missing, so the table is created and id is then made
    ''' the primary key.
    ''' </summary>
    Sub exitbmqztable()
        Dim sqlcmd As New OleDb.OleDbCommand
        Dim strSql As String
        Try
            strSql = "select * from bm_qz"
            conntosql()
            sqlcmd.Connection = oleDbConnection1
            sqlcmd.CommandText = strSql
            Dim dr As OleDbDataReader = sqlcmd.ExecuteReader
            dr.Close()

        Catch ex As Exception
            'access数据库
            If sjklx = "access" Then
                ' Both dialects use the same CREATE text; only the key statement differs, with the
                ' non-Access branch adding CLUSTERED. Errors raised inside this Catch block are
                ' not handled here.
                strSql = "CREATE TABLE bm_qz (id int IDENTITY (1, 1) NOT NULL ,qzmc varchar(50)  NULL ,gybj int  NULL ,qybj int NULL ,czybm int  NULL,qz text null )"
            Else
                strSql = "CREATE TABLE bm_qz (id int IDENTITY (1, 1) NOT NULL ,qzmc varchar(50)  NULL ,gybj int  NULL ,qybj int NULL ,czybm int  NULL,qz text null )"
            End If
            sqlcmd.CommandText = strSql
            sqlcmd.ExecuteNonQuery()

            If sjklx = "access" Then
                strSql = "ALTER TABLE bm_qz ADD CONSTRAINT PK_BM_QZ PRIMARY KEY (id)"
            Else
                strSql = "ALTER TABLE bm_qz ADD CONSTRAINT PK_BM_QZ PRIMARY KEY  CLUSTERED (id)"
            End If

            sqlcmd.CommandText = strSql

            sqlcmd.ExecuteNonQuery()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form, the same as PictureBox5.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Close()
    End Sub

End Class
