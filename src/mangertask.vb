' Lists the tasks in dj_task joined to bm_czy, filtered by a creation-date range and a keyword,
' and acts on the rows selected in the grid. getdatadridview2 picks one of eight SQL texts from
' sjklx, the field combo and CheckBox1, binds the result to DataGridView2 and relabels its
' columns. The void and send handlers loop over the selected rows and run one parameterised
' command per row, keyed on the rwid in column 0. Each handler then calls getdatadridview2 again
' so the grid shows the result. The form fades in through Timer1 after Load, can be dragged by
' PictureBox1, and uses picture boxes as buttons whose images swap on hover.
Option Explicit On

Public Class mangertask

    ''' <summary>
    ''' Each MouseEnter/MouseLeave pair swaps a picture box between two resource images, giving it a
    ''' hover state; the leave handler restores the resting image.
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
        PictureBox9.BackgroundImage = My.Resources.qdrw2
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.BackgroundImage = My.Resources.qdrw1
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox6 both close the form; PictureBox4 minimizes it.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Fades the form in after Load sets Opacity to 0 and the interval to 100 ms. Each tick adds
    ''' 0.1, so full opacity takes about ten ticks, roughly one second, and then the timer switches
    ''' itself off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (Me.Opacity < 1) Then
            Me.Opacity += 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' drag is true only between MouseDown and MouseUp on PictureBox1. mousex and mousey hold the
    ''' cursor's offset from the form's top-left corner, captured on MouseDown.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex, mousey As Integer


    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        ' The offset is taken in screen coordinates, so it stays valid while the form moves: a
        ' form at Left 100 with the cursor at X 130 gives mousex 30.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            ' Keeps the grab offset constant so the form follows the cursor: with mousex 30 and
            ' the cursor moved to X 180, Left becomes 150.
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview2()
    End Sub

    ''' <summary>
    ''' Fills the grid with tasks not yet voided whose czrq falls in the picked date range and whose
    ''' chosen field contains the keyword. With no error it always runs the query and refills the
    ''' grid; any exception is shown in a message and the grid keeps its old contents.
    ''' </summary>
    Private Sub getdatadridview2()

        Dim dataadapter1 As New OleDb.OleDbDataAdapter
        Dim dataset1 As New DataSet    '创建数据集

        Dim datatable1 As New DataTable   '创建数据表
        Dim selectcmd1 As OleDb.OleDbCommand
        Dim str As String
        Dim sql1, strr1, strr2, strr3 As String

        ' strr1 carries only the day, so it is read as the start of that day, which makes the
        ' range cover whole days at both ends.
        strr1 = DateTimePicker1.Text
        ' The pickers show yyyy-MM-dd, so the end bound becomes that day at 23:59:59 and records
        ' made during that day are included.
        strr2 = DateTimePicker2.Text & " 23:59:59"
        ' The keyword is trimmed, so "  abc " searches for "abc"; an empty box yields the pattern
        ' "%%" below.
        strr3 = Trim(hybhbox.Text)

        ' Maps the combo caption to the column tested when a single field is chosen; at
        ' SelectedIndex 0 str is not used, because that query tests all five fields with OR.
        If ComboBox2.Text = "会议编号" Then str = "b.hybh"
        If ComboBox2.Text = "操作人" Then str = "a.czy"
        If ComboBox2.Text = "任务对象" Then str = "b.rwdx"
        If ComboBox2.Text = "任务对象手机" Then str = "b.rwdx_sj"
        If ComboBox2.Text = "任务内容" Then str = "b.rwmc"

        ' By default only tasks whose zfrq and zzrq are both still in the future are kept. The
        ' rwmc column is replaced by a fixed text when xsbj is null or 0 and the task's czybm
        ' differs from czybm_qj.
        If sjklx = "sql" Then
            If ComboBox2.SelectedIndex = 0 Then
                sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,(case when isnull(b.xsbj,0)=0 and b.czybm<>" & czybm_qj & " then '***内容已屏蔽***' else b.rwmc end) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz  " & _
                                              " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>getdate() and b.zzrq>getdate() and b.czrq between  '" & strr1 & "' and  '" & strr2 & _
                                              "' and (b.hybh like ? or a.czy like ? " & _
                                              " or b.rwdx like ? or b.rwdx_sj like ? or b.rwmc like ?) order by b.czrq desc"
            Else
                sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,(case when isnull(b.xsbj,0)=0 and b.czybm<>" & czybm_qj & " then '***内容已屏蔽***' else b.rwmc end) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz   " &
                                                  " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>getdate()  and b.zzrq>getdate()  and b.czrq between  '" & strr1 & "' and  '" & strr2 & "' and " & _
                                                  str & " like ? order by b.czrq desc"
            End If
        End If


        ' The Access texts mirror the SQL Server ones in that dialect: now for getdate(), nested
        ' iif for CASE and ISNULL, and cdate() around the date strings.
        If sjklx = "access" Then
            If ComboBox2.SelectedIndex = 0 Then
                sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>" & czybm_qj & ", '***内容已屏蔽***',b.rwmc) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz " & _
                                              "  from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>now and b.zzrq>now  and b.czrq between  cdate('" & strr1 & _
                                               "') and  cdate('" & strr2 & "') and (b.hybh like ? or a.czy like ? " & _
                                              " or b.rwdx like ? or b.rwdx_sj like ? or b.rwmc like ?) order by b.czrq desc"
            Else
                sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>" & czybm_qj & ", '***内容已屏蔽***',b.rwmc) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz   " &
                                                  " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>now  and b.zzrq>now  and b.czrq between  cdate('" & strr1 & "')  and  cdate('" & strr2 & "') and " & _
                                                  str & " like ? order by b.czrq desc"
            End If
        End If


        ' With CheckBox1 ticked, sql1 is rebuilt without the zzrq test, so tasks past zzrq also
        ' appear as long as zfrq is in the future; this block must stay after the one above
        ' because it overwrites it.
        If CheckBox1.Checked Then

            If sjklx = "sql" Then
                If ComboBox2.SelectedIndex = 0 Then
                    sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,(case when isnull(b.xsbj,0)=0 and b.czybm<>" & czybm_qj & " then '***内容已屏蔽***' else b.rwmc end) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz  " & _
                                                  " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>getdate()   and b.czrq between  '" & strr1 & "' and  '" & strr2 & _
                                                   "' and (b.hybh like ? or a.czy like ? " & _
                                                  " or b.rwdx like ? or b.rwdx_sj like ? or b.rwmc like ?) order by b.czrq desc"
                Else
                    sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,(case when isnull(b.xsbj,0)=0 and b.czybm<>" & czybm_qj & " then '***内容已屏蔽***' else b.rwmc end) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz   " & _
                                                      " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>getdate()   and b.czrq between  '" & strr1 & "' and  '" & strr2 & "' and " & _
                                                      str & " like ? order by b.czrq desc"
                End If

            End If


            If sjklx = "access" Then
                If ComboBox2.SelectedIndex = 0 Then
                    sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>" & czybm_qj & ", '***内容已屏蔽***',b.rwmc) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz  " & _
                                                  " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>now and b.czrq between  cdate('" & strr1 & _
                                                    "') and  cdate('" & strr2 & "') and (b.hybh like ? or a.czy like ? " & _
                                                  " or b.rwdx like ? or b.rwdx_sj like ? or b.rwmc like ?) order by b.czrq desc"
                Else
                    sql1 = "select b.rwid,b.czrq,a.czy,b.hybh,b.rwdx,b.rwdx_sj,iif(iif(isnull(b.xsbj),0,b.xsbj)=0 and b.czybm<>" & czybm_qj & ", '***内容已屏蔽***',b.rwmc) as rwmc,b.qsrq,b.zzrq,b.jgfs,b.jgz   " & _
                                                      " from bm_czy a,dj_task b where a.czybm=b.czybm and b.zfrq>now   and b.czrq between  cdate('" & strr1 & "')  and  cdate('" & strr2 & "') and " & _
                                                      str & " like ? order by b.czrq desc"
                End If

            End If


        End If


        Try
            Call conntosql()
            selectcmd1 = New OleDb.OleDbCommand(sql1, oleDbConnection1)
            ' OleDb binds the ? placeholders by position, not by name, so the count and order must
            ' match the text: five copies of the same pattern for the all-fields query, one
            ' otherwise. With keyword abc each value is "%abc%", a substring match.
            If ComboBox2.SelectedIndex = 0 Then
                For k As Integer = 1 To 5
                    selectcmd1.Parameters.AddWithValue("@gjz" & k, "%" & strr3 & "%")
                Next
            Else
                selectcmd1.Parameters.AddWithValue("@gjz", "%" & strr3 & "%")
            End If

            dataadapter1.SelectCommand = selectcmd1
            dataadapter1.Fill(dataset1, "rw")
            datatable1 = dataset1.Tables("rw")
            ' The grid is unbound before Rows.Clear because clearing the rows of a data-bound
            ' DataGridView throws. SuspendLayout holds layout until the headers, widths and values
            ' below are set.
            DataGridView2.DataSource = Nothing
            DataGridView2.SuspendLayout()
            DataGridView2.Rows.Clear()
            DataGridView2.Refresh()
            DataGridView2.AutoGenerateColumns = True
            DataGridView2.DataSource = datatable1
            DataGridView2.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '标题居中
            ' Column indexes follow the order of the SELECT list, so changing that list means
            ' updating these headers and the widths below.
            DataGridView2.Columns(0).HeaderText = "任务序号"
            DataGridView2.Columns(1).HeaderText = "操作日期"
            DataGridView2.Columns(2).HeaderText = "操作人"
            DataGridView2.Columns(3).HeaderText = "会议编号"
            DataGridView2.Columns(4).HeaderText = "任务对象"
            DataGridView2.Columns(5).HeaderText = "任务对象手机"
            DataGridView2.Columns(6).HeaderText = "任务内容"
            DataGridView2.Columns(7).HeaderText = "任务起始日期"
            DataGridView2.Columns(8).HeaderText = "任务终止日期"
            DataGridView2.Columns(9).HeaderText = "间隔方式"
            DataGridView2.Columns(10).HeaderText = "间隔值"

            DataGridView2.Columns(0).Width = 45
            DataGridView2.Columns(1).Width = 110
            DataGridView2.Columns(2).Width = 60
            DataGridView2.Columns(3).Width = 60
            DataGridView2.Columns(4).Width = 60
            DataGridView2.Columns(5).Width = 85
            DataGridView2.Columns(6).Width = 200
            DataGridView2.Columns(7).Width = 85
            DataGridView2.Columns(8).Width = 85
            DataGridView2.Columns(9).Width = 45
            DataGridView2.Columns(10).Width = 45


            ' Replaces the jgfs codes d, yyyy, m and w in column 9 with display text and leaves
            ' other values as they are. The loop counts from 1, hence i - 1. The edits reach only
            ' the bound table in memory, since no update is sent.
            For i = 1 To datatable1.Rows.Count
                If DataGridView2.Rows(i - 1).Cells(9).Value = "d" Then DataGridView2.Rows(i - 1).Cells(9).Value = "日"
                If DataGridView2.Rows(i - 1).Cells(9).Value = "yyyy" Then DataGridView2.Rows(i - 1).Cells(9).Value = "年"
                If DataGridView2.Rows(i - 1).Cells(9).Value = "m" Then DataGridView2.Rows(i - 1).Cells(9).Value = "月"
                If DataGridView2.Rows(i - 1).Cells(9).Value = "w" Then DataGridView2.Rows(i - 1).Cells(9).Value = "周"
            Next
            DataGridView2.ResumeLayout()

        Catch ex As Exception
            MsgBox("查询任务出错：" & ex.Message, MsgBoxStyle.Critical, "错误提示")

        End Try
    End Sub

    ''' <summary>
    ''' Voids each selected row after a yes/no prompt by setting zfrq to the current time and
    ''' czybm_zfr to czybm_qj. The query keeps only rows whose zfrq is in the future, so voided
    ''' tasks drop out of the closing refresh.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Dim fstr1 As String
        Dim i, cnt As Integer
        Dim command1 As New OleDb.OleDbCommand

        cnt = 0
        Try
            Call conntosql()
            ' The prompt comes after conntosql, so answering No returns without running any
            ' update.
            Dim result1 As MsgBoxResult = MsgBox("请确认是否作废所选任务？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示信息")
            If result1 = MsgBoxResult.No Then
                Exit Sub
            End If


            command1.Connection = oleDbConnection1

            ' Each update runs on its own. If one fails, earlier rows stay voided and the error is
            ' reported with the count done so far.
            For i = 0 To DataGridView2.Rows.Count - 1
                ' Only rows flagged Selected are processed; column 0 holds the rwid that keys each
                ' update.
                If DataGridView2.Rows(i).Selected Then
                    If sjklx = "sql" Then fstr1 = "update dj_task set zfrq=getdate(),czybm_zfr=" & czybm_qj & " where rwid=?"
                    If sjklx = "access" Then fstr1 = "update dj_task set zfrq=now,czybm_zfr=" & czybm_qj & " where rwid=?"
                    command1.CommandText = fstr1
                    ' The command object is reused for every row, so its parameters are cleared
                    ' before the single rwid is added; otherwise values from earlier rows would
                    ' pile up.
                    command1.Parameters.Clear()
                    command1.Parameters.AddWithValue("@rwid", DataGridView2.Rows(i).Cells(0).Value)
                    command1.ExecuteNonQuery()
                    cnt = cnt + 1
                End If
            Next

            ' Str puts a leading space before a non-negative number. On success the log entry is
            ' written even when cnt is 0, while the error path logs only if some rows were done.
            MsgBox("成功作废了 " & Str(cnt) & " 条未结束任务！", MsgBoxStyle.Information, "作废提示")
            writetolog(czy_qj & "作废了 " & Str(cnt) & " 条未结束任务")
            getdatadridview2()

        Catch ex As Exception
            MsgBox("作废了 " & Str(cnt) & " 条任务后出错：" & ex.Message, MsgBoxStyle.Critical, "作废提示")
            If cnt > 0 Then writetolog(czy_qj & "作废了 " & Str(cnt) & " 条未结束任务，出错：" & ex.Message)
            ' Refreshing after an error shows which rows were voided before the failure.
            getdatadridview2()

        End Try

    End Sub

    ''' <summary>
    ''' Inserts one dj_dxtz row per selected task, copying rwid, hybh, rwdx, rwdx_sj, rwmc and xsbj,
    ''' with fszt 0 and czybm_qj as czybm. dj_task is left unchanged, so these tasks stay in the
    ''' grid after the refresh.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Dim fstr1 As String
        Dim i, cnt As Integer
        Dim command1 As New OleDb.OleDbCommand

        cnt = 0
        Try
            Call conntosql()
            Dim result1 As MsgBoxResult = MsgBox("请确认是否立即发送所选任务短信？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示信息")
            If result1 = MsgBoxResult.No Then
                Exit Sub
            End If


            command1.Connection = oleDbConnection1

            For i = 0 To DataGridView2.Rows.Count - 1
                If DataGridView2.Rows(i).Selected Then
                    ' For Access the czrq value comes from the database's now, while the SQL
                    ' Server text embeds the client's Now() as a quoted string, whose format
                    ' follows the client's date settings.
                    If sjklx = "access" Then fstr1 = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt,xsbj) " & _
                                                     "select rwid,hybh," & czybm_qj & ",now,rwdx,rwdx_sj,rwmc,0,xsbj from dj_task  where rwid=?"
                    If sjklx = "sql" Then fstr1 = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt,xsbj) " & _
                                                  "select rwid,hybh," & czybm_qj & ",'" & Now() & "',rwdx,rwdx_sj,rwmc,0,xsbj from dj_task  where rwid=?"
                    command1.CommandText = fstr1
                    command1.Parameters.Clear()
                    command1.Parameters.AddWithValue("@rwid", DataGridView2.Rows(i).Cells(0).Value)
                    ' The number of rows the insert affects is not read; cnt counts the selected
                    ' rows processed.
                    command1.ExecuteNonQuery()
                    cnt = cnt + 1
                End If
            Next

            MsgBox("成功发送了 " & Str(cnt) & " 条任务短信！", MsgBoxStyle.Information, "提示提示")
            writetolog(czy_qj & "发送了 " & Str(cnt) & " 条任务短信")
            getdatadridview2()

        Catch ex As Exception
            MsgBox("发送了 " & Str(cnt) & " 条任务短信后出错：" & ex.Message, MsgBoxStyle.Critical, "错误提示")
            ' As with voiding, inserts made before the failure remain, and cnt tells how many rows
            ' were handled.
            If cnt > 0 Then writetolog(czy_qj & "发送了 " & Str(cnt) & " 条任务短信，出错：" & ex.Message)
            getdatadridview2()

        End Try
    End Sub
    ''' <summary>
    ''' Starts the form fully transparent, so Timer1 can fade it in, before running the first
    ''' search.
    ''' </summary>
    Private Sub mangertask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setwinpostion(Me)
        Me.Opacity = 0
        Timer1.Interval = 100
        Timer1.Enabled = True

        ' Index 0 must be set before getdatadridview2, because it picks both the all-fields query
        ' text and the five-parameter binding.
        ComboBox2.SelectedIndex = 0
        getdatadridview2()

    End Sub
End Class
