''' <summary>
''' 短信发送清册: the queued messages (dj_dxtz) of every status between two dates, with the
''' operator's name, searched by mangersms's keyword types, masked as mangersms masks them, and
''' exported to Excel as the other 清册 windows are.
''' </summary>
Public Class dxfsbb
    ''' <summary>
    ''' Drag state for moving the form by PictureBox1, with the same cursor-offset scheme as the
    ''' other windows: drag holds between MouseDown and MouseUp.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    ''' <summary>
    ''' Each button swaps between two images as the pointer enters and leaves it.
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

    Private Sub PictureBox9_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        PictureBox9.BackgroundImage = My.Resources.daochu4
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.BackgroundImage = My.Resources.daochu3
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox6 both close the window; PictureBox4 only minimizes it.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick adds 0.1 to Opacity until it reaches 1.0 and then stops the timer, so with
        ' Load's 100 ms interval the fade takes about ten ticks, or one second.
        If Me.Opacity < 1.0 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Me.Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        ' Example: the cursor at y 240 with Top 200 gives mousey 40, so a cursor later at y 300
        ' puts Top at 260.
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

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview1()
    End Sub

    ''' <summary>
    ''' Builds the query for the database type in sjklx, binds the operator, the date range and the
    ''' keyword, fills a DataSet, rebinds the grid and then relabels each row; the 查询 button and
    ''' Load both call it.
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

        sqlstring1 = DateTimePicker1.Text
        ' The end date gets a time so BETWEEN takes in that whole day; both dates stay as the
        ' pickers' text.
        sqlstring2 = DateTimePicker2.Text & " 23:59:59"
        ' An empty keyword gives the pattern %%, which LIKE matches for every non-null value, so
        ' all messages in the range are listed.
        byhy = Trim(hybhbox.Text)

        ' Index 0 ("all") takes the five-column OR query and never uses keyfield.
        If ComboBox2.Text = "会议编号" Then
            ' a is bm_czy and b is dj_dxtz, joined on czybm.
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

        ' Every status is listed. As in mangersms, the text is masked unless xsbj is nonzero or
        ' the row is the current operator's own; the empty '' column becomes grid column 8 and
        ' gets the status label below.
        If sjklx = "sql" Then
            sql = "select b.id,b.rwid,b.czrq,a.czy,b.hybh,b.jsr,b.jsrsj,(case when isnull(b.xsbj,0)=0 and b.czybm<>? then '***内容已屏蔽***' else b.dxnr end) as dxnr,'',b.fszt " & _
                  " from bm_czy a,dj_dxtz b" & _
                  " where a.czybm=b.czybm and b.czrq between ? and ?"
        End If
        If sjklx = "access" Then
            ' Access takes nested IIf and IsNull where SQL Server takes CASE and ISNULL, and CDate
            ' turns the date strings into dates.
            sql = "select b.id,b.rwid,b.czrq,a.czy,b.hybh,b.jsr,b.jsrsj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>?, '***内容已屏蔽***',b.dxnr) as dxnr,'',b.fszt " & _
                  " from bm_czy a,dj_dxtz b" & _
                  " where a.czybm=b.czybm and b.czrq between cdate(?) and cdate(?)"
        End If
        ' The all-fields search appends five LIKE placeholders joined by OR; any other choice
        ' appends one on the chosen column.
        If ComboBox2.SelectedIndex = 0 Then
            sql = sql & " and (b.hybh like ? or a.czy like ? or b.jsr like ? or b.jsrsj like ? or b.dxnr like ?) order by b.czrq desc"
        Else
            sql = sql & " and " & keyfield & " like ? order by b.czrq desc"
        End If

        Try

            conntosql()
            oledbcm = New OleDb.OleDbCommand(sql, oleDbConnection1)
            ' Bound by position: the operator of the masking, the two dates, then the keywords.
            oledbcm.Parameters.AddWithValue("@czybm", czybm_qj)
            oledbcm.Parameters.AddWithValue("@ksrq", sqlstring1)
            oledbcm.Parameters.AddWithValue("@jsrq", sqlstring2)
            ' The number of keyword parameters must equal the ? marks appended above: five for
            ' index 0, one otherwise.
            Dim gjzcount As Integer = If(ComboBox2.SelectedIndex = 0, 5, 1)
            For p As Integer = 1 To gjzcount
                oledbcm.Parameters.AddWithValue("@gjz" & p, "%" & byhy & "%")
            Next
            oledbda.SelectCommand = oledbcm
            oledbda.Fill(ds, "dx")
            dt = ds.Tables("dx")
            ' Unbinding and clearing before the new DataSource drops the previous result's
            ' columns, so AutoGenerateColumns rebuilds them from dt.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = dt
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Headers are set by position and follow the select list: id, rwid, czrq, czy, hybh,
            ' jsr, jsrsj, dxnr, the empty column and fszt.
            DataGridView1.Columns(0).HeaderText = "序号"
            DataGridView1.Columns(1).HeaderText = "任务编号"
            DataGridView1.Columns(2).HeaderText = "操作日期"
            DataGridView1.Columns(3).HeaderText = "操作人"
            DataGridView1.Columns(4).HeaderText = "会议编号"
            DataGridView1.Columns(5).HeaderText = "接收人"
            DataGridView1.Columns(6).HeaderText = "接收手机"
            DataGridView1.Columns(7).HeaderText = "短信内容"
            DataGridView1.Columns(8).HeaderText = "发送状态"
            DataGridView1.Columns(9).HeaderText = "发送状态1"
            ' Widths are scaled from a 700-pixel layout: on a grid 1400 pixels wide column 2 gets
            ' 110 * 1400 / 700 = 220.
            DataGridView1.Columns(0).Width = 45 * DataGridView1.Width / 700
            DataGridView1.Columns(1).Width = 45 * DataGridView1.Width / 700
            DataGridView1.Columns(2).Width = 110 * DataGridView1.Width / 700
            DataGridView1.Columns(3).Width = 60 * DataGridView1.Width / 700
            DataGridView1.Columns(4).Width = 85 * DataGridView1.Width / 700
            DataGridView1.Columns(5).Width = 60 * DataGridView1.Width / 700
            DataGridView1.Columns(6).Width = 85 * DataGridView1.Width / 700
            DataGridView1.Columns(7).Width = 150 * DataGridView1.Width / 700
            DataGridView1.Columns(8).Width = 60 * DataGridView1.Width / 700
            ' Column 9 holds the raw fszt code; it stays hidden and is not exported.
            DataGridView1.Columns(9).Visible = False
            ' Column 0 (id) shows the row number from 1; column 8 gets the label of fszt.
            For i As Integer = 1 To dt.Rows.Count Step 1
                DataGridView1.Rows(i - 1).Cells(0).Value = i
                ' The Object cell is compared with a string under late binding; fszt 1 is 已发送, 0
                ' 未发送, -3 已作废 and -2 发送失败, and any other code leaves column 8 empty.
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
                ' Rows are deselected so the refreshed grid starts with no highlighted row.
                DataGridView1.Rows(i - 1).Selected = False
            Next
            ' The query is logged only after the grid has been filled.
            writetolog(czy_qj & "查询短信发送情况")
            DataGridView1.ResumeLayout()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid to a new, visible Excel workbook through COM: a merged title in row 1,
    ''' headers in row 2 and one sheet row per grid row from row 3.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        If DataGridView1.Rows.Count = 0 Then
            MsgBox("无查询结果，请确认。", MsgBoxStyle.Information, "提示信息")
            Return
        End If
        Try
            Dim xlApp As Excel.Application
            xlApp = New Excel.ApplicationClass
            xlApp.Application.Workbooks.Add(True)
            ' Excel is shown before filling, so the user sees the cells appear one by one.
            xlApp.Visible = True
            xlApp.Cells(1, 1) = "短信发送清册"

            ' Nine columns are exported (a to i): every column but the hidden fszt code.
            With xlApp.Range("a1:i1")
                .MergeCells = True
                .Font.Bold = True
                .Font.Size = 18
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            End With
            ' ColumnCount - 2 stops before the last column: with ten columns it exports 0 to 8,
            ' nine headers in A to I.
            For i As Integer = 0 To DataGridView1.ColumnCount - 2
                xlApp.Cells(2, i + 1) = DataGridView1.Columns(i).HeaderText
            Next
            With xlApp.Range("a2:i2")
                .Font.Bold = True
                .Font.Size = 12
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                .Borders.LineStyle = 1
            End With
            For i As Integer = 0 To DataGridView1.RowCount - 1
                For j As Integer = 0 To DataGridView1.ColumnCount - 2
                    ' DBNull cells are written as empty text, all others as their ToString text.
                    If DataGridView1(j, i).Value Is System.DBNull.Value Then
                        xlApp.Cells(i + 3, j + 1) = ""
                    Else
                        xlApp.Cells(i + 3, j + 1) = DataGridView1(j, i).Value.ToString()
                    End If
                Next
                ' Grid row i lands on sheet row i + 3, so grid row 0 is sheet row 3; its column A,
                ' the row number, is centred.
                With xlApp.Range("a" & Trim(i + 3) & ":a" & Trim(i + 3))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                End With
                ' Each data row gets borders across A to I, matching the nine exported columns.
                With xlApp.Range("a" & Trim(i + 3) & ":i" & Trim(i + 3))
                    .Borders.LineStyle = 1
                End With
            Next
            ' The export is logged once all rows are written.
            writetolog(czy_qj & "导出短信发送情况表")
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    Private Sub dxfsbb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the window, starts it transparent with a 100 ms fade timer, selects the
        ' all-fields search and runs the first query.
        setwinpostion(Me)
        Me.Opacity = 0.0
        Me.Timer1.Interval = 100
        Me.Timer1.Enabled = True
        ' Index 0 must be selected before the first load so the query takes the all-fields branch.
        ComboBox2.SelectedIndex = 0
        getdatadridview1()
    End Sub

End Class
