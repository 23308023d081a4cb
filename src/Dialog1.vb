' Searches the bm_lxdw contact-unit table by a fragment of the unit name, shows the matches in a
' grid and sends a double-clicked row's fields into text boxes on the hydjnew form. Selected rows
' can also be deleted, after which the grid is reloaded through the same getdatadridview query.
' Each database action calls conntosql before it uses the shared oleDbConnection1. The form is
' moved by dragging PictureBox4, which uses the drag flag and offset fields set on mouse-down, and
' picture boxes swap images on hover.
Imports System.Data.OleDb
Public Class Dialog1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking PictureBox3 or PictureBox8 closes the dialog with a Cancel result, the same as the
    ''' Cancel button.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click, PictureBox3.Click, PictureBox8.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        Me.PictureBox2.BackgroundImage = My.Resources.startcx2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.PictureBox2.BackgroundImage = My.Resources.startcx1
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        Me.PictureBox8.BackgroundImage = My.Resources.tuichu4
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        Me.PictureBox8.BackgroundImage = My.Resources.tuichu3
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Me.PictureBox1.BackgroundImage = My.Resources.zf1
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.PictureBox1.BackgroundImage = My.Resources.zf2
    End Sub

    ''' <summary>
    ''' The drag state and the cursor's offset from the form's top-left corner are shared by the
    ''' three PictureBox4 mouse handlers.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer

    'PictureBox4的鼠标按下事件
    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        drag = True  '标注已经开始拖动了
        ' The offset is stored so the form keeps its position relative to the cursor; for example,
        ' a cursor at X 500 with the form's Left at 420 gives mousex 80.
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left  '当前鼠标横标减去窗体左边距离
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top  '当前鼠标纵标减去窗体上边距离
    End Sub

    'PictureBox4的鼠标移动事件
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If drag Then
            ' With mousex 80, moving the cursor to X 600 puts the form's Left at 520.
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey  '窗体的纵坐标等于 当前鼠标纵标减去鼠标相对位置开始的纵坐标
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex  '窗体的横坐标等于 当前鼠标横标减去鼠标相对屏幕开始的横坐标
        End If
    End Sub

    'PictureBox4的鼠标松开事件
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        drag = False  '标识是否松开
    End Sub

    Private Sub getdatadridview()
        Dim oleDbDataAdapter1 As New OleDbDataAdapter
        Dim dataset1 As DataSet = New DataSet
        Dim datatable1 As DataTable = New DataTable
        Dim oleDbCommand1 As OleDbCommand

        Dim cxrq As String
        Dim cxtj As String = Trim(TextBox1.Text)

        ' The id column is selected twice: the first copy is shown as row numbers and the second
        ' stays hidden and keeps the real key for deletion.
        cxrq = "select id,dwmc,dwld,lxrsj,hydz,id from bm_lxdw where dwmc like ?"
        Try
            conntosql()
            oleDbCommand1 = New OleDbCommand(cxrq, oleDbConnection1)
            ' OleDb binds ? placeholders by position, so the parameter name is not used; the text
            ' is wrapped in % so text "abc" matches any dwmc containing abc.
            oleDbCommand1.Parameters.AddWithValue("@dwmc", "%" & cxtj & "%")
            oleDbDataAdapter1.SelectCommand = oleDbCommand1
            oleDbDataAdapter1.Fill(dataset1, "lxdw")
            datatable1 = dataset1.Tables("lxdw")

            ' DataSource is cleared before the rows are cleared, because rows cannot be removed
            ' directly from a data-bound grid.
            DataGridView1.DataSource = Nothing
            DataGridView1.SuspendLayout()
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()

            DataGridView1.AutoGenerateColumns = True
            DataGridView1.DataSource = datatable1

            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Headers and widths are set by column index, so they depend on the column order in
            ' the select statement.
            DataGridView1.Columns.Item(0).HeaderText = "编号"
            DataGridView1.Columns.Item(1).HeaderText = "单位名称"
            DataGridView1.Columns.Item(2).HeaderText = "单位领导"
            DataGridView1.Columns.Item(3).HeaderText = "来电号码"
            DataGridView1.Columns.Item(4).HeaderText = "会议地址"
            DataGridView1.Columns.Item(5).HeaderText = "id"
            DataGridView1.Columns.Item(0).Width = 40
            DataGridView1.Columns.Item(1).Width = 90
            DataGridView1.Columns.Item(2).Width = 60
            DataGridView1.Columns.Item(3).Width = 60
            DataGridView1.Columns.Item(4).Width = 100
            DataGridView1.Columns.Item(5).Visible = False
            DataGridView1.Refresh()
            DataGridView1.ResumeLayout()
            oleDbDataAdapter1.Dispose()
            oleDbCommand1.Dispose()

            ' Column 0 is overwritten with 1-based row numbers, and every row is deselected so
            ' that no rows start out selected for deletion.
            For a As Integer = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(a).Cells(0).Value = a + 1
                DataGridView1.Rows(a).Selected = False
            Next
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the dialog on hydjnew; for example, Left 100 and Width 800 with a dialog width
        ' of 300 gives 100 + 400 - 150 = 350.
        Me.Left = CInt(hydjnew.Left + Int(hydjnew.Width / 2) - Int(Me.Width / 2))
        Me.Top = CInt(hydjnew.Top + Int(hydjnew.Height / 2) - Int(Me.Height / 2))
        ' The search box starts with the value held in cxlxdwgjz, so the first load already
        ' filters the list.
        Me.TextBox1.Text = cxlxdwgjz
        getdatadridview()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        getdatadridview()
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try

            ' Fields are copied only while hydjnew is shown; otherwise the dialog stays open. An
            ' error such as there being no current row appears in a message box.
            If hydjnew.Visible = True Then
                hydjnew.tzdwbox.Text = Trim(DataGridView1.CurrentRow().Cells(1).Value.ToString)
                hydjnew.zclgbox.Text = Trim(DataGridView1.CurrentRow().Cells(2).Value.ToString)
                hydjnew.ldhmbox.Text = Trim(DataGridView1.CurrentRow().Cells(3).Value.ToString)
                hydjnew.hydzbox.Text = Trim(DataGridView1.CurrentRow().Cells(4).Value.ToString)
                Me.Close()

            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim i, zfsl As Integer
        Dim oleDbCommand1 As New OleDbCommand

        zfsl = 0
        Try
            conntosql()
            ' The connection is opened before the user confirms, and answering No leaves without
            ' deleting anything.
            If MsgBox("请确认是否作废所选联系单位？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "提示信息") = MsgBoxResult.No Then Exit Sub
            oleDbCommand1.Connection = oleDbConnection1

            For i = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(i).Selected = True Then
                    ' Each selected row is deleted by the hidden key in column 5, not by the
                    ' displayed row number in column 0.
                    oleDbCommand1.CommandText = "delete from bm_lxdw where id=?"
                    oleDbCommand1.Parameters.Clear()
                    oleDbCommand1.Parameters.AddWithValue("@id", DataGridView1.Rows(i).Cells(5).Value)
                    oleDbCommand1.ExecuteNonQuery()
                    zfsl = zfsl + 1
                End If
            Next
            MsgBox("成功作废了 " & Str(zfsl) & " 条联系单位信息！", MsgBoxStyle.Information, "作废提示")
            writetolog(czy_qj & "作废了 " & Str(zfsl) & " 条联系单位信息")
            getdatadridview()

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
            ' If an error happens partway through, the deletions that already ran are still logged
            ' and the grid is reloaded; for example, if the third of three selected rows fails, 2
            ' is recorded.
            If zfsl > 0 Then
                writetolog(czy_qj & "作废了 " & Str(zfsl) & " 条联系单位信息")
                getdatadridview()
            End If
        End Try
    End Sub

End Class
