' A staff-maintenance form loads departments and job titles into drop-downs and lists staff from
' bm_czy joined to bm_bm in a grid. Clicking a grid row copies that person into the edit controls.
' PictureBox1 validates the controls and then inserts or updates the person, keyed by the staff
' code. Drop-down entries use the "bmid-bmmc" text format, and the load, click and save paths all
' split on the first "-" to get the department id. Every database call first runs conntosql and
' then uses the shared oleDbConnection1.
Imports System.Data
Imports System.Math
Imports System.Data.OleDb
Public Class userset
    
    ''' <summary>
    ''' Set while the mouse button is held on PictureBox5, so that MouseMove drags the borderless
    ''' form.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' The cursor's offset from the form's left and top edges at MouseDown, kept so the grip point
    ''' stays under the cursor while dragging.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub userset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The department list has to be filled before getdatadridview, because the grid load
        ' parses the selected "bmid-bmmc" entry.
        setwinpostion(Me)   
        '初始化初值
        getbmlist()
        getzwlist()
        getdatadridview()
    End Sub

    ''' <summary>
    ''' Returns False after showing a message for each failed check. A non-numeric sequence makes
    ''' CInt throw in the third check, so the catch shows the generic message and the function falls
    ''' through to its default of False.
    ''' </summary>
    Private Function testinputcontent() As Boolean
        '开始进行验证
        Dim returnvalue As Boolean = True
        Try
            '手机号码格式验证
            If Len(Trim(sjhmbox.Text)) <> 11 Or Not IsNumeric(Trim(sjhmbox.Text)) Then
                returnvalue = False
                MsgBox("手机号码应为11位数字，请检查！", MsgBoxStyle.Critical, "信息检测")
            End If
            If Not IsNumeric(Trim(xhbox.Text)) Then
                returnvalue = False
                MsgBox("序号只能是数字，请检查！", MsgBoxStyle.Critical, "信息检测")
            End If
            If CInt(xhbox.Text) < 0 Then
                returnvalue = False
                MsgBox("序号只能是大于0的数字，请检查！", MsgBoxStyle.Critical, "信息检测")
            End If

            Return returnvalue
        Catch ee As Exception
            MsgBox("保存前校验未通过，请检查！", MsgBoxStyle.Critical, "输入检查")
        End Try
    End Function

    Private Sub getdatadridview()
        Dim sqlstr As String
        Dim adapter As New OleDbDataAdapter
        Dim ds As DataSet = New DataSet
        Dim oleDbSelectCommand1 As OleDb.OleDbCommand
        Dim dt As New DataTable
        Dim jsm As Integer
        Dim i As Integer
        Dim bmm As String
        Try
            ' Takes the department id before the first "-", so "3-Sales" gives 3. If the text has
            ' no "-", InStr returns 0, Left gets a length of -1 and throws, and the empty catch
            ' leaves the grid unchanged.
            jsm = Microsoft.VisualBasic.Left(Trim(bmbmbox.Text), InStr(Trim(bmbmbox.Text), "-", CompareMethod.Text) - 1)
            If jsm = 0 Then
                bmm = " "
            Else
                bmm = " "
            End If
            ' checkbox2 switches the list between disabled staff (qybj=0) and enabled staff. Only
            ' departments with qybj=1 appear, sorted by department order and then by staff order.
            If checkbox2.Checked Then
                '禁用人员
                sqlstr = "select a.px,a.czy,b.bmmc,a.czybm,a.xb,a.csrq,a.zw,a.sjhm,a.qybj,a.bmid from bm_czy a,bm_bm b where a.bmid=b.bmid  " & bmm & " and a.qybj=0 and b.qybj=1 order by b.px,a.px"
            Else
                '未禁用人员
                sqlstr = "select a.px,a.czy,b.bmmc,a.czybm,a.xb,a.csrq,a.zw,a.sjhm,a.qybj,a.bmid from bm_czy a,bm_bm b where a.bmid=b.bmid  " & bmm & " and a.qybj=1 and b.qybj=1 order by b.px,a.px"
            End If
            conntosql()
            oleDbSelectCommand1 = New OleDb.OleDbCommand(sqlstr, oleDbConnection1)
            adapter.SelectCommand = oleDbSelectCommand1
            adapter.Fill(ds, "czy")
            dt = ds.Tables("czy")
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = dt
            '设置字段属性
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Column indexes follow the order of the select list. DataGridView1_CellClick reads
            ' cells 0 to 9 by these same positions, so changing the select list requires changing
            ' both places.
            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "姓名"
            DataGridView1.Columns(2).HeaderText = "部门"
            DataGridView1.Columns(3).HeaderText = "编号"
            DataGridView1.Columns(4).HeaderText = "性别"
            DataGridView1.Columns(5).HeaderText = "出生年月"
            DataGridView1.Columns(6).HeaderText = "职务"
            DataGridView1.Columns(7).HeaderText = "手机号码"
            DataGridView1.Columns(8).HeaderText = "启用标记"
            DataGridView1.Columns(9).HeaderText = "部门编码"
            DataGridView1.Columns(0).Width = 40
            DataGridView1.Columns(1).Width = 80
            DataGridView1.Columns(2).Width = 95
            DataGridView1.Columns(3).Visible = False
            DataGridView1.Columns(4).Visible = False
            DataGridView1.Columns(5).Visible = False
            DataGridView1.Columns(6).Visible = False
            DataGridView1.Columns(7).Visible = False
            DataGridView1.Columns(8).Visible = False
            DataGridView1.Columns(9).Visible = False
            DataGridView1.Refresh()
            If DataGridView1.Rows.Count > 1 Then
                For i = 0 To DataGridView1.Rows.Count - 1
                    '不设置选择行，默认不选中，必顾选中行不恰当
                    DataGridView1.Rows(i).Selected = False
                Next
            End If

        Catch ee As Exception
        End Try
    End Sub

    Private Sub getbmlist()
        Dim conn1 As New OleDb.OleDbCommand
        Dim drs As OleDbDataReader
        ' Index 0 is always the "0-" placeholder, and the save path treats an id of 0 as "no
        ' department chosen".
        bmbmbox.Items.Clear()
        bmbmbox.Items.Add("0-" & "请选择")
        Try
            conntosql()
            conn1.Connection = oleDbConnection1
            conn1.CommandText = "select * from bm_bm where qybj=1 order by px"
            drs = conn1.ExecuteReader()
            If drs.HasRows Then
                While drs.Read()
                    ' Str puts a leading space before positive numbers, so Str(12) is " 12". Trim
                    ' removes it so the item reads "12-name", which the other methods can split.
                    bmbmbox.Items.Add(Trim(Str(drs("bmid"))) + "-" + drs("bmmc"))
                End While
            End If
            drs.Close()
            bmbmbox.SelectedIndex = 0
        Catch ee As Exception
        End Try
    End Sub

    Private Sub getzwlist()
        Dim conn1 As New OleDb.OleDbCommand
        Dim drs As OleDbDataReader
        Try
            conntosql()
            conn1.Connection = oleDbConnection1
            conn1.CommandText = "select * from bm_zw where qybj=1 order by zwbm"
            drs = conn1.ExecuteReader()
            If drs.HasRows Then
                While drs.Read()
                    ' No placeholder is added here. If the table has no enabled titles, setting
                    ' SelectedIndex to 0 throws and the empty catch ignores it.
                    zwbox.Items.Add(Trim(drs("zw")))
                End While
            End If
            drs.Close()
            zwbox.SelectedIndex = 0
        Catch ee As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        '获取
        If e.RowIndex >= 0 Then
            Try
                xhbox.Text = DataGridView1.CurrentRow.Cells(0).Value.ToString
                rymcbox.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString
                ' FindString matches by prefix and returns -1 when nothing matches, which clears
                ' the selection. Because the search text includes the "-", id 1 does not match the
                ' entry "12-…".
                bmbmbox.SelectedIndex = bmbmbox.FindString(DataGridView1.CurrentRow.Cells(9).Value.ToString & "-" & DataGridView1.CurrentRow.Cells(2).Value.ToString)
                rybmbox.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString
                xbbox.SelectedIndex = xbbox.FindString(Trim(DataGridView1.CurrentRow.Cells(4).Value.ToString))
                ' A missing birth date throws here, so title, phone and the active flag are not
                ' filled.
                csrqdtp.Value = DataGridView1.CurrentRow.Cells(5).Value
                zwbox.SelectedIndex = zwbox.FindString(Trim(DataGridView1.CurrentRow.Cells(6).Value.ToString))
                sjhmbox.Text = DataGridView1.CurrentRow.Cells(7).Value.ToString
                ' The active flag arrives as a number, and its text "1" means enabled.
                If DataGridView1.CurrentRow.Cells(8).Value.ToString = "1" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            Catch ee As Exception
            End Try
        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
    End Sub

    Private Sub checkbox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkbox2.CheckedChanged
        ' Reloads the grid so it shows enabled or disabled staff to match the new check state.
        getdatadridview()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        '保存动作
        Dim conntemp As New OleDb.OleDbCommand
        Dim updatetemp As New OleDb.OleDbCommand
        Dim selected As Integer
        Dim drs As OleDbDataReader
        Dim i As Integer
        If Not testinputcontent() Then
            Exit Sub
        Else
            Try
                If rybmbox.Text = "" Then
                    ' Blank code and sequence fields are filled from getmaxczybm before parsing,
                    ' because CInt on an empty string would throw.
                    rybmbox.Text = Trim(Str(getmaxczybm()))
                End If
                If xhbox.Text = "" Then
                    xhbox.Text = Trim(Str(getmaxczybm()))
                End If
                Dim rybmtemp As Integer = CInt(rybmbox.Text)
                '开始保存,先判断是增加还是修改，以编号为依据，重复编号是可以的！
                Dim bmidtemp As String = Trim(bmbmbox.Text)
                Dim rymctemp As String = Trim(rymcbox.Text)
                Dim xbtemp As String = Trim(xbbox.Text)
                Dim csrqtemp As String = Trim(csrqdtp.Text)
                Dim zwtemp As String = Trim(zwbox.Text)
                Dim sjhmtemp As String = Trim(sjhmbox.Text)
                Dim pxtemp As Integer = CInt(xhbox.Text)
                '检查姓名必须录入
                If rymctemp = "" Then
                    MsgBox("请输入人员名称！")
                    Exit Sub
                End If
                '1、检查同一部门有无重名，如有，提示重名，重新修改，不应该有单位重名情况
                If exitczy(rybmtemp, rymctemp) Then
                    MsgBox("该用户名存在重名，请核对修改！", MsgBoxStyle.Critical, "提示信息")
                    rymcbox.Text = rymcbox.Text & rybmbox.Text
                    rymcbox.Focus()
                    Exit Sub
                End If
                ' Parses the department id from the "bmid-bmmc" text the same way as the grid
                ' load. The placeholder gives 0 and is rejected.
                Dim bmbmtemp As Integer = CInt(Microsoft.VisualBasic.Left(bmidtemp, InStr(bmidtemp, "-", CompareMethod.Text) - 1))
                If bmbmtemp = 0 Then
                    MsgBox("请选择所属部门！", MsgBoxStyle.Critical, "提示信息")
                    Exit Sub
                End If
                If CheckBox1.Checked Then
                    selected = 1
                Else
                    selected = 0
                End If
                '数据库操作
                conntosql()
                conntemp.Connection = oleDbConnection1
                ' Whether a row already has this staff code decides between insert and update.
                conntemp.CommandText = "select * from bm_czy where czybm=" & rybmtemp
                drs = conntemp.ExecuteReader()
                If Not drs.HasRows Then
                    'add
                    updatetemp.Connection = oleDbConnection1
                    ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue
                    ' calls must stay in the same order as the placeholders. A new person is
                    ' always stored with qybj=1, whatever CheckBox1 shows.
                    updatetemp.CommandText = "insert into bm_czy(czybm,czy,bmid,xb,csrq,zw,sjhm,px,qybj) values(" & rybmtemp & ",?," & bmbmtemp & ",?,?,?,?," & pxtemp & ",1" & ")"
                    updatetemp.Parameters.AddWithValue("czy", rymctemp)
                    updatetemp.Parameters.AddWithValue("xb", xbtemp)
                    ' The birth date is saved as the date picker's display text, not as a DateTime
                    ' value.
                    updatetemp.Parameters.AddWithValue("csrq", csrqtemp)
                    updatetemp.Parameters.AddWithValue("zw", zwtemp)
                    updatetemp.Parameters.AddWithValue("sjhm", sjhmtemp)
                    updatetemp.ExecuteNonQuery()
                    writetolog(czy_qj & "增加人员登记" & rymctemp)
                Else
                    'update
                    updatetemp.Connection = oleDbConnection1
                    ' Only the update path writes the CheckBox1 state into qybj, so disabling a
                    ' person requires saving an existing record.
                    updatetemp.CommandText = "update bm_czy set czy=?,bmid=" & bmbmtemp & ",xb=?,csrq=?,zw=?,sjhm=?,px=" & pxtemp & ",qybj=" & selected & "  where czybm=" & rybmtemp
                    updatetemp.Parameters.AddWithValue("czy", rymctemp)
                    updatetemp.Parameters.AddWithValue("xb", xbtemp)
                    updatetemp.Parameters.AddWithValue("csrq", csrqtemp)
                    updatetemp.Parameters.AddWithValue("zw", zwtemp)
                    updatetemp.Parameters.AddWithValue("sjhm", sjhmtemp)
                    updatetemp.ExecuteNonQuery()
                    writetolog(czy_qj & "修改人员登记信息" & rymctemp)
                End If
                drs.Close()
                ' Re-enables the add button that PictureBox2_Click disabled.
                PictureBox2.BackgroundImage = My.Resources.add2
                PictureBox2.Enabled = True
                MsgBox("保存成功！", MsgBoxStyle.Information, "保存提示")
                getdatadridview()
                '定位到当前人员
                If DataGridView1.Rows.Count > 1 Then
                    For i = 0 To DataGridView1.Rows.Count - 1
                        ' Selects the first row whose name equals the saved name, and scrolls only
                        ' if that row is outside a 14-row window. For example, with the first
                        ' displayed row at 0 and a match at i=20, 0 < 7 is true, so the grid
                        ' scrolls to row 20.
                        If DataGridView1.Rows(i).Cells(1).Value.ToString = rymctemp Then
                            DataGridView1.Rows(i).Selected = True
                            If DataGridView1.FirstDisplayedScrollingRowIndex > i Or DataGridView1.FirstDisplayedScrollingRowIndex < i - 13 Then
                                DataGridView1.FirstDisplayedScrollingRowIndex = i
                            End If
                            Exit For
                        End If
                    Next
                End If
            Catch ee As Exception
                ' Closes the reader if it was opened before the failure, so the shared connection
                ' is not left with an open reader.
                If drs IsNot Nothing Then drs.Close()
                MsgBox(ee.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'add
        PictureBox2.BackgroundImage = My.Resources.add3
        ' Disabled until a successful save. The hover handlers check Enabled, so the add3 image
        ' stays while the form is in add mode.
        PictureBox2.Enabled = False
        Refresh()
        ' Clears the edit fields for a new entry and pre-fills both the staff code and the
        ' sequence from getmaxczybm.
        rybmbox.Text = Trim(Str(getmaxczybm()))
        rymcbox.Text = ""
        sjhmbox.Text = ""
        xhbox.Text = Trim(Str(getmaxczybm()))
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Close()
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        drag = True
        ' Example: with the form's Left at 100 and the cursor at x=130, mousex is 30. When the
        ' cursor later reaches x=200, MouseMove sets Left to 170.
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If drag Then
            Top = Cursor.Position.Y - mousey
            Left = Cursor.Position.X - mousex
        End If

    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Hover images change only while the button is enabled, so the add-mode image set by
        ' PictureBox2_Click is not overwritten.
        If PictureBox2.Enabled Then PictureBox2.BackgroundImage = My.Resources.add2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        If PictureBox2.Enabled Then PictureBox2.BackgroundImage = My.Resources.add1
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.quit1
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.quit2
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackgroundImage = My.Resources.save1
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackgroundImage = My.Resources.save2
    End Sub

    Private Sub bmbmbox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bmbmbox.SelectedIndexChanged

    End Sub
End Class
