' Loads a department or person sheet from an Excel workbook into a grid, then writes each grid row
' into the bm_bm or bm_czy table. Rows whose name is not yet in the table are inserted, and rows
' whose name is found are updated. The two radio buttons set which sheet PictureBox1_Click reads
' and which branch PictureBox2_Click runs. Clicking either one empties the grid and the path box,
' so the file must be loaded again after switching. Reading goes through
' GetExcelToDataTableBySheet, which picks a Jet or ACE OLE DB provider from the file extension,
' and writing uses oleDbConnection1 after conntosql runs. The other handlers fade the form in, let
' it be dragged by PictureBox5 and swap button images on hover.
Imports System.Data.OleDb

Public Class bmryxxdr
    ''' <summary>
    ''' Set together with SheetName by PictureBox1_Click. If neither radio button is checked,
    ''' SheetName keeps the value from an earlier selection.
    ''' </summary>
    Dim tmpFilePath As String
    Dim SheetName As String

    ''' <summary>
    ''' Drag state shared by the PictureBox5 mouse handlers: MouseDown sets it, MouseMove reads it,
    ''' MouseUp clears it.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    '关闭窗体
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.Close()
    End Sub
    '选择按模板格式制作的部门、人员EXCEL文件
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try

            If (OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK) Then
                Return
            End If
            tmpFilePath = OpenFileDialog1.FileName
            TextBox1.Text = tmpFilePath


            If RadioButton1.Checked = True Then
                SheetName = "部门信息"
            End If

            If RadioButton2.Checked = True Then
                SheetName = "人员信息"
            End If

            ' OLE DB addresses a worksheet as [Name$], hence the appended "$". If the read fails,
            ' the function shows its own message and returns Nothing, which leaves the grid
            ' unbound.
            DataGridView1.DataSource = GetExcelToDataTableBySheet(tmpFilePath, SheetName & "$")
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
        End Try
    End Sub
    '将EXcel数据读取到DataTable 
    Private Shared Function GetExcelToDataTableBySheet(ByVal FileFullPath As String, ByVal SheetName As String) As DataTable
        Try

            Dim strConn As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" + FileFullPath + ";Extended Properties='Excel 8.0; HDR=yes; IMEX=1'"
            ' For .xlsx, HDR=yes makes the provider take the sheet's first row as the column
            ' names. The extension test is case-sensitive, so a name ending in
            ' "XLS" falls back to this Ace string.
            strConn = "Provider=Microsoft.Ace.OleDb.12.0;data source=" + FileFullPath + ";Extended Properties='Excel 12.0; HDR=yes; IMEX=1'"
            ' Example: "D:\dept.xls" ends in "xls" and gets Jet. "D:\dept.xlsx" ends in "lsx" for
            ' this test but matches the next one, so it gets ACE. IMEX=1 makes the driver read
            ' mixed-type columns as text.
            If Strings.Right(Trim(FileFullPath), 3) = "xls" Then
                strConn = "Provider=Microsoft.Jet.OleDb.4.0;data source=" + FileFullPath + ";Extended Properties='Excel 8.0; HDR=yes; IMEX=1'"
            End If
            If Strings.Right(Trim(FileFullPath), 4) = "xlsx" Then
                strConn = "Provider=Microsoft.Ace.OleDb.12.0;data source=" + FileFullPath + ";Extended Properties='Excel 12.0; HDR=yes; IMEX=1'"
            End If

            Using conn As OleDbConnection = New OleDbConnection(strConn)
                conn.Open()
                Dim ds As DataSet = New DataSet()
                ' The sheet name is placed inside brackets so names with spaces or non-ASCII
                ' characters still parse. Because the DataSet is new, Tables(0) is the table that
                ' Fill creates under that name.
                Dim da As OleDbDataAdapter = New OleDbDataAdapter(String.Format("SELECT * FROM [{0}]", SheetName), conn)
                da.Fill(ds, SheetName)
                conn.Close()

                Return ds.Tables(0)
            End Using

        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
        End Try
    End Function
    '当点击按部门导入时，清除数据
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Try
            ' The DataSource must be cleared first, because DataGridView throws if Rows.Clear is
            ' called while the grid is still bound.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.ResumeLayout()
            DataGridView1.Refresh()
            TextBox1.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
            Exit Sub
        End Try
    End Sub
    '当点击按人员导入时，清除数据
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Try
            ' Same reset as RadioButton1_Click: unbind first, then clear the rows and the path.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.ResumeLayout()
            DataGridView1.Refresh()
            TextBox1.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
            Exit Sub
        End Try

    End Sub
    '将EXCEL导入数据库
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click


        ' Stops before any connection is opened when nothing has been loaded.
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("无导入数据，请确认。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示信息")
            Exit Sub
        End If
        ' sqlcommand only looks up existing names through a reader. sqlcommand1 does the insert or
        ' update while that reader is still open, and the reader is closed at the end of each row.
        Dim sqlcommand As New OleDbCommand
        Dim sqlcommand1 As New OleDbCommand

        Try

            ' Must run before the two commands take oleDbConnection1.
            conntosql()
            sqlcommand.Connection = oleDbConnection1
            sqlcommand1.Connection = oleDbConnection1
            '部门信息导入
            If RadioButton1.Checked = True Then
                '判断部门是否在数据库中，如果不在则录入，否则更新排序
                '导入部门信息
                Dim front As String
                Dim front1 As Integer
                Dim bmdr As OleDbDataReader
                Dim j As Integer
                Dim exitbm As Boolean
                Try

                    ' Column 0 must hold a whole number and column 1 the department name. A
                    ' failing CInt jumps to the catch below and ends the loop, and the rows
                    ' already written stay in the table.
                    For j = 0 To DataGridView1.RowCount - 1
                        
                        front1 = CInt(DataGridView1(0, j).Value.ToString)
                        front = DataGridView1(1, j).Value.ToString


                        sqlcommand.CommandText = "select * from bm_bm where bmmc=?"
                        sqlcommand.Parameters.Clear()
                        sqlcommand.Parameters.AddWithValue("?", front)
                        bmdr = sqlcommand.ExecuteReader
                        ' HasRows is Boolean, and False compares equal to 0, so this branch runs
                        ' only when no department has this name.
                        If bmdr.HasRows = 0 Then
                            exitbm = getbmxx(front1, 1) <> ""
                            If exitbm Then
                                ' When getbmxx finds this number already in use, getmaxbmid(0, 0)
                                ' replaces it for bmid, while px keeps the sheet's number,
                                ' so the new department's order still matches the sheet.
                                front1 = getmaxbmid(0, 0)
                            End If
                            ' The numbers are spliced in as text because they passed CInt. The
                            ' name goes in as a parameter, and bmdm is written empty and qybj as
                            ' 1.
                            sqlcommand1.CommandText = "insert into bm_bm(bmid,bmmc,bmdm,px,qybj) values(" & front1 & ",?,''," & CInt(DataGridView1(0, j).Value.ToString) & ",1)"
                            sqlcommand1.Parameters.Clear()
                            sqlcommand1.Parameters.AddWithValue("?", front)
                            sqlcommand1.ExecuteNonQuery()
                        Else
                            sqlcommand1.Connection = oleDbConnection1
                            ' For a department that already exists, only px changes. The match is
                            ' by name, so its bmid stays as stored.
                            sqlcommand1.CommandText = "update bm_bm set  px=" & front1 & "  where  bmmc=?"
                            sqlcommand1.Parameters.Clear()
                            sqlcommand1.Parameters.AddWithValue("?", front)
                            sqlcommand1.ExecuteNonQuery()

                        End If
                        ' The reader must be closed here, because the next iteration calls
                        ' ExecuteReader again on the same command.
                        bmdr.Close()

                    Next
                    MsgBox("部门信息导入成功。")
                Catch exc As Exception
                    MsgBox(exc.Message.ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
                End Try
            End If
            '导入人员信息
            If RadioButton2.Checked = True Then
                Dim czybm As Integer
                Dim czy As String
                Dim bmid As String
                Dim bmid1 As Integer
                Dim xb As String
                Dim csrq As String
                Dim zw As String
                Dim sjhm As String
                Dim cfczybm As Integer
                Dim czydr As OleDbDataReader
                Dim j As Integer
                Dim exitbm As Boolean
                ' Columns are read by position: 0 number, 1 name, 2 department name, 3 to 6 the
                ' remaining fields. Unlike the department branch, there is no inner catch, so an
                ' error ends the import at the outer handler.
                For j = 0 To DataGridView1.RowCount - 1
                    czybm = CInt(DataGridView1(0, j).Value.ToString)
                    czy = Trim(DataGridView1(1, j).Value.ToString)
                    bmid = Trim(DataGridView1(2, j).Value.ToString)

                    ' The department name from the sheet is passed to getbmid, and its result must
                    ' convert with CInt or the row fails.
                    bmid1 = CInt(getbmid(bmid, 1))
                    xb = Trim(DataGridView1(3, j).Value.ToString)
                    csrq = Trim(DataGridView1(4, j).Value.ToString)
                    zw = Trim(DataGridView1(5, j).Value.ToString)
                    sjhm = Trim(DataGridView1(6, j).Value.ToString)


                    sqlcommand.CommandText = "select * from bm_czy where czy=?"
                    sqlcommand.Parameters.Clear()
                    sqlcommand.Parameters.AddWithValue("?", czy)

                    czydr = sqlcommand.ExecuteReader
                    Try
                        If czydr.HasRows = 0 Then
                            sqlcommand1.Connection = oleDbConnection1
                            ' Mirrors the department case. If exitczybm reports the sheet number
                            ' as taken, getmaxczybm supplies czybm instead, while px still
                            ' receives the sheet number.
                            exitbm = exitczybm(czybm)
                            If exitbm = True Then
                                cfczybm = getmaxczybm()
                            Else
                                cfczybm = czybm
                            End If
                            ' OleDb binds "?" placeholders by position, not by name. The five
                            ' AddWithValue calls below must follow the placeholder order czy, xb,
                            ' csrq, zw, sjhm.
                            sqlcommand1.CommandText = "insert into bm_czy(czybm,czy,bmid,xb,csrq,zw,sjhm,px,qybj)" & " values(" & cfczybm & ",?," & bmid1 & ",?,?,?,?," & czybm & ",1)"
                            sqlcommand1.Parameters.Clear()
                            sqlcommand1.Parameters.AddWithValue("?", czy)
                            sqlcommand1.Parameters.AddWithValue("?", xb)
                            sqlcommand1.Parameters.AddWithValue("?", csrq)
                            sqlcommand1.Parameters.AddWithValue("?", zw)
                            sqlcommand1.Parameters.AddWithValue("?", sjhm)
                            sqlcommand1.ExecuteNonQuery()
                        Else

                            sqlcommand1.Connection = oleDbConnection1
                            ' czy is added last because its placeholder is in the WHERE clause,
                            ' after the four SET placeholders. The stored czybm is not changed,
                            ' only px.
                            sqlcommand1.CommandText = "update bm_czy set bmid=" & bmid1 & ",xb=?,csrq=?,zw=?,sjhm=?,px=" & czybm & "  where czy=?"
                            sqlcommand1.Parameters.Clear()
                            sqlcommand1.Parameters.AddWithValue("?", xb)
                            sqlcommand1.Parameters.AddWithValue("?", csrq)
                            sqlcommand1.Parameters.AddWithValue("?", zw)
                            sqlcommand1.Parameters.AddWithValue("?", sjhm)
                            sqlcommand1.Parameters.AddWithValue("?", czy)
                            sqlcommand1.ExecuteNonQuery()
                        End If

                    Finally
                        ' The Finally closes the reader even when the insert or update throws,
                        ' before the exception leaves the loop.
                        czydr.Close()
                    End Try
                Next
                MsgBox("人员信息导入成功。")
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
        End Try
    End Sub
    '设置鼠标在控制上的图样-进行样式的修改
    Private Sub PictureBox3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        ' Each MouseEnter and MouseLeave pair swaps the button's background between a hover image
        ' and its normal image.
        Me.PictureBox3.BackgroundImage = My.Resources.x21
    End Sub
    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        Me.PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    '鼠标移动放入最小化上图像发生变化
    Private Sub PictureBox4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        Me.PictureBox4.BackgroundImage = My.Resources.mix2
    End Sub
    Private Sub PictureBox4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        Me.PictureBox4.BackgroundImage = My.Resources.mix11
    End Sub
    Private Sub PictureBox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        Me.PictureBox2.BackgroundImage = My.Resources.daoru2
    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.PictureBox2.BackgroundImage = My.Resources.daoru1
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        Me.PictureBox6.BackgroundImage = My.Resources.tuichu8
    End Sub
    Private Sub PictureBox6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        Me.PictureBox6.BackgroundImage = My.Resources.tuichu7
    End Sub
    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Me.PictureBox1.BackgroundImage = My.Resources.openfile2
    End Sub
    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.PictureBox1.BackgroundImage = My.Resources.openfile1
    End Sub

    '关闭窗体
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub
    '窗体最小化
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    '设置窗体居中
    Private Sub bmryxxdr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts fully transparent, and Timer1 then raises its opacity.
        setwinpostion(Me)

        Me.Opacity = 0
        Timer1.Interval = 100
        Timer1.Enabled = True
    End Sub
    '窗体透明度修改
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' At 0.1 every 100 ms, the form is fully opaque after about ten ticks, roughly one second.
        ' After that, the timer turns itself off.
        If Me.Opacity < 1 Then
            Me.Opacity += 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub

    '设置窗体可移动
    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        ' Stores the cursor's offset from the form's top-left corner, so the form does not jump
        ' under the cursor when the drag starts.
        drag = True
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If drag = True Then
            ' Example: the cursor at (500,300) with the form at Left 450, Top 280 gives offsets of
            ' 50 and 20. Moving the cursor to (600,350) puts the form at Left 550, Top 330.
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        ' Clearing the flag stops further MouseMove events from repositioning the form.
        drag = False
    End Sub


End Class
