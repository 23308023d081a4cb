' Lets an operator pick recipients and queue a text message for them, either at once or as a
' scheduled, optionally repeating task. On load the form fills a checked list with departments and
' their operators, plus a department list and a group list. These controls only scroll or tick
' entries in that list, and confirming the panel copies the ticked names into the comma-separated
' recipient box. Sending validates the inputs, then writes one row per matched active operator
' into dj_dxtz for immediate sending or into dj_task for scheduled sending. The drag flag and the
' mouse offsets are shared by the whole-form drag handlers and the selection-panel drag handlers.
Option Explicit On

Imports System.Data.OleDb

Public Class hydjsms
    ''' <summary>
    ''' Copy of the recipient text, taken when the selection panel is opened and used to pre-tick
    ''' matching names.
    ''' </summary>
    Private tmpcjr As String '-----申明临时存储参加人内容================
    ''' <summary>
    ''' Set on mouse-down and cleared on mouse-up, for both the form and the selection panel, so
    ''' only one drag is tracked at a time.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer


    ''' <summary>
    ''' Resizes the form so the scheduling panel is shown only when immediate sending is off.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ljfsCheckBox.CheckedChanged
        If ljfsCheckBox.Checked = False Then    '立即发送为假，则显示选择时间区域并调整窗体高度
            Panel2.Visible = True
            Me.Height = Me.Panel1.Height + Me.Panel2.Height
            PictureBox1.Height = Me.Panel1.Height + Me.Panel2.Height

        Else                                            '立即发送为真，则不显示选择时间区域并调整窗体高度
            Panel2.Visible = False
            Me.Height = Me.Panel1.Height

        End If
    End Sub
    ''' <summary>
    ''' Runs every check rather than stopping at the first, so several messages can appear before it
    ''' returns False. An unparsable date makes CDate throw, which shows the general message and
    ''' returns False. A non-numeric interval shows its own message, then CInt throws, so the
    ''' general message follows as well.
    ''' </summary>
    Private Function testvalues() As Boolean  '-----------对新建的控制进行发送之前检测-------------
        Dim retcode As Boolean
        retcode = True
        Try


            If (Trim(jsrbox.Text) = "" Or Trim(dxnrbox.Text) = "") Then
                MsgBox("接收人和短信内容不能空，请设置！", MsgBoxStyle.Critical, "提示信息")
                retcode = False
            End If
            If ljfsCheckBox.Checked = False Then
                If dcfsRadio.Checked = True Then
                    ' Single-send mode checks only the start time, because the end time is derived
                    ' from it in qssjbox_ValueChanged.
                    If CDate(qssjbox.Text) < Now Then
                        MsgBox("发送起始时间必需大于当前时间，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                        retcode = False
                    End If
                End If
                If xhfsRadio.Checked = True Then
                    If IsNumeric(jgzbox.Text) = False Then '间隔值只能输入数字
                        MsgBox("循环发送模式间隔值应为数值，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                        retcode = False
                    End If
                    If zzsjbox.Text < qssjbox.Text Then '结束时间必需大于开始时间
                        MsgBox("发送终止时间必需大于起始时间，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                        retcode = False
                    End If
                    If CDate(zzsjbox.Text) < Now Then
                        MsgBox("发送终止时间必需大于当前时间，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                        retcode = False
                    End If
                    If CInt(Trim(jgzbox.Text)) < 1 Then '间隔值应大于0
                        MsgBox("循环发送模式间隔值应大于零，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                        retcode = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("发送前数据检测不通过，请核对！", MsgBoxStyle.Critical, "提示信息")
            retcode = False
        End Try
        Return retcode
    End Function
    ''' <summary>
    ''' In single-send mode the end box is disabled and kept one hour after the start, for example a
    ''' start of 10:00 gives an end of 11:00, so the stored end date stays later than the start.
    ''' </summary>
    Private Sub qssjbox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qssjbox.ValueChanged
        If ljfsCheckBox.Checked = True Then
            Exit Sub
        End If
        If dcfsRadio.Checked = True Then
            zzsjbox.Value = DateAdd(DateInterval.Hour, 1, CDate(qssjbox.Text))
        End If
    End Sub
    ''' <summary>
    ''' Single send ignores the interval, so the interval controls are locked and reset to 1 day. A
    ''' later switch to repeating mode then starts from those values.
    ''' </summary>
    Private Sub dcfsRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcfsRadio.CheckedChanged
        If dcfsRadio.Checked = True Then
            jgmsbox.Enabled = False
            jgzbox.Enabled = False
            zzsjbox.Enabled = False
            jgmsbox.Text = "日"
            jgzbox.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' The person list is filled before the department and group lists. Setting their SelectedIndex
    ''' to 0 raises their change handlers, and those handlers search the person list.
    ''' </summary>
    Private Sub sendsms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)

        jgmsbox.Text = "日"
        ryxzGroupBox.Visible = False
        getryxzdgv()
        getbmlist()
        getqzlist()

    End Sub

    Private Sub xhfsRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xhfsRadio.CheckedChanged
        If xhfsRadio.Checked = True Then
            jgmsbox.Enabled = True
            jgzbox.Enabled = True
            zzsjbox.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the message length as a character count. Str puts a leading space before positive
    ''' numbers, which Trim removes.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dxnrbox.TextChanged
        Label2.Text = Trim(Str(Len(dxnrbox.Text)))
    End Sub
    ''' <summary>
    ''' Opens the selection panel with the ticks matching the current recipients. All ticks are
    ''' cleared first, so names removed from the text box are no longer ticked. Entries are compared
    ''' after Trim because operator rows carry leading spaces for indentation; for example "A, B"
    ''' ticks the rows whose trimmed text is "A" or "B".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim i, j As Integer
            tmpcjr = Trim(jsrbox.Text)
            Dim m() As String
            Dim n As Integer
            m = Split(tmpcjr, ",")
            n = UBound(m)
            For i = 0 To ryxzdgv.Items.Count - 1
                ryxzdgv.SetItemChecked(i, False)
            Next
            For i = 0 To ryxzdgv.Items.Count - 1
                For j = 0 To n
                    If Trim(ryxzdgv.Items(i).ToString) = Trim(m(j)) Then
                        ryxzdgv.SetItemChecked(i, True)
                        Exit For
                    End If
                Next
            Next
            Me.ryxzGroupBox.Visible = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ryxzbtuqx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ryxzGroupBox.Visible = False
    End Sub
    Private Sub ryxzbtu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ryxzGroupBox.Visible = False
        Try
            Dim i As Integer
            Dim ss As String
            For i = 0 To ryxzdgv.CheckedItems.Count - 1
                If ss = "" Then
                    ss = Trim(ryxzdgv.CheckedItems(i).ToString)
                Else
                    ss = ss & "," & Trim(ryxzdgv.CheckedItems(i).ToString)
                End If
            Next
            jsrbox.Text = Trim(ss)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The union returns department rows and indented operator rows, ordered by bmid and then px,
    ''' so each department row sits among the operators sharing its bmid. Only column 2, the display
    ''' text, is added to the list. Load errors are shown in full.
    ''' </summary>
    Private Sub getryxzdgv()  '人员选择窗口控件数据表读取
        Dim mydataadapter As New OleDbDataAdapter
        Dim mydataset As New DataSet
        Dim mytable As New DataTable
        Dim mystr As String
        mystr = "select bmid,-1,a.bmmc,a.px from bm_bm a where a.qybj=1 union select a.bmid,a.czybm,'      ' + a.czy,a.px+a.bmid from bm_czy a where a.qybj=1 and a.bmid<>0 order by bmid,px"
        Try
            conntosql()
            Dim mycommand As New OleDbCommand(mystr, oleDbConnection1)
            mydataadapter.SelectCommand = mycommand
            mydataadapter.Fill(mydataset, "ry")
            mytable = mydataset.Tables("ry")
            ryxzdgv.Items.Clear()
            For m = 0 To mytable.Rows.Count - 1
                ryxzdgv.Items.Add(mytable.Rows(m).Item(2).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 holds the placeholder entry, so the real departments start at index 1 and selecting
    ''' index 0 leaves the list scrolled where it is.
    ''' </summary>
    Private Sub getbmlist() '读取部门列表
        Dim mycmd As New OleDb.OleDbCommand
        Dim myreader As OleDbDataReader
        bmbmbox.Items.Clear()
        Try
            conntosql()
            mycmd.Connection = oleDbConnection1
            mycmd.CommandText = "select * from bm_bm where qybj=1 order by px"
            myreader = mycmd.ExecuteReader
            bmbmbox.Items.Add("未选择")
            If myreader.HasRows Then
                While myreader.Read
                    bmbmbox.Items.Add(myreader.Item("bmmc"))
                End While
            End If
            myreader.Close()
            bmbmbox.SelectedIndex = 0
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ticks every entry, department rows included.
    ''' </summary>
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        Try
            Dim i As Integer
            For i = 0 To ryxzdgv.Items.Count - 1
                ryxzdgv.SetItemChecked(i, True)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        Try
            Dim i As Integer
            For i = 0 To ryxzdgv.Items.Count - 1
                ryxzdgv.SetItemChecked(i, False)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub
    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub
    ''' <summary>
    ''' Stores the cursor offset from the form's top-left corner so that MouseMove keeps that offset
    ''' while dragging.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown, PictureBox5.MouseDown
        drag = True '--设置标志 -- 
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left    '----计算出鼠标相对窗体边缘的x,y坐标
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox5.MouseMove
        If drag Then    '----如果可以拖动窗体
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey '---根据鼠标指针计算窗体左上角新的x,y坐标
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
            ' Sets the shared flag whenever this form's position falls within a band around
            ' hydjmain's bounds: above by up to this form's height, to the left by up to this
            ' form's width, and up to hydjmain's bottom and right edges.
            If Me.Top > hydjmain.Top - Me.Height And Me.Top <= hydjmain.Top + hydjmain.Height And Me.Left >= hydjmain.Left - Me.Width And Me.Left <= hydjmain.Left + hydjmain.Width Then
                dragwithhydjlist = True
            Else
                dragwithhydjlist = False
            End If

        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp, PictureBox5.MouseUp
        drag = False
    End Sub


    ''' <summary>
    ''' Closes the selection panel without changing the recipient box.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ryxzGroupBox.Visible = False
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ryxzGroupBox.Visible = False
    End Sub

    ''' <summary>
    ''' Joins the ticked entries into a comma-separated list without spaces, for example "A,B",
    ''' replacing the recipient box. ss starts as Nothing, which VB compares equal to "", so the
    ''' first name gets no leading comma. Ticked department rows are copied too; when sending, only
    ''' names that match an active row in bm_czy produce records.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ryxzGroupBox.Visible = False
        Try
            Dim i As Integer
            Dim ss As String
            For i = 0 To ryxzdgv.CheckedItems.Count - 1
                If ss = "" Then
                    ss = Trim(ryxzdgv.CheckedItems(i).ToString)
                Else
                    ss = ss & "," & Trim(ryxzdgv.CheckedItems(i).ToString)
                End If

            Next
            jsrbox.Text = Trim(ss)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validation and the Yes/No confirmation both come before any database work. A No answer ends
    ''' the handler with nothing written.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If testvalues() = False Then
            Exit Sub
        End If

        Dim hxjg As MsgBoxResult
        hxjg = MsgBox("请确认是否发送？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示信息")
        If hxjg = MsgBoxResult.No Then '如点否，则跳出
            Exit Sub
        End If
        Dim mydxzt As Integer
        ' CheckBox1 sets the value stored in the xsbj column: 0 when ticked, 1 otherwise.
        If CheckBox1.Checked = True Then  '获取是否屏蔽状态
            mydxzt = 0
        Else
            mydxzt = 1
        End If
        Try
            conntosql()
            Dim mycmd As New OleDbCommand
            Dim tmpsql As String
            Dim mydxr, mydxnr, mykssj, myjssj As String
            Dim myjgz As Integer
            Dim myjgms As String
            mydxr = Trim(jsrbox.Text)
            mydxnr = Trim(dxnrbox.Text)
            mykssj = Trim(qssjbox.Text)
            myjssj = Trim(zzsjbox.Text)
            ' The interval is converted even for immediate sends. A non-numeric value then throws
            ' and ends in the failure message.
            myjgz = CInt(Trim(jgzbox.Text))
            Dim myjsr() As String
            Dim myjsrcs As String
            Dim k As Integer
            ' Builds one placeholder per recipient so that the names are passed as parameters. For
            ' example "A,B,C" gives "?,?,?".
            myjsr = Split(mydxr, ",")
            myjsrcs = ""
            For k = 0 To UBound(myjsr)
                If k = 0 Then
                    myjsrcs = "?"
                Else
                    myjsrcs = myjsrcs & ",?"
                End If
            Next
            ' Maps the chosen interval unit to the code stored in jgfs. An unrecognised unit
            ' leaves myjgms as Nothing, which concatenates as an empty string.
            If Trim(jgmsbox.Text) = "日" Then
                myjgms = "d"
            End If
            If Trim(jgmsbox.Text) = "年" Then
                myjgms = "yyyy"
            End If
            If Trim(jgmsbox.Text) = "月" Then
                myjgms = "m"
            End If
            If Trim(jgmsbox.Text) = "周" Then
                myjgms = "w"
            End If
            ' sjklx selects the SQL dialect. The "sql" branch puts the current time in as a quoted
            ' string, while the "access" branch uses the database's own now function and cdate
            ' conversions. Any other value leaves tmpsql empty, so execution throws and the
            ' failure message is shown.
            If ljfsCheckBox.Checked = True Then '立即发
                If sjklx = "sql" Then
                    tmpsql = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt,xsbj) " _
                           & "select 0,''," & czybm_qj & ",'" & Now() & "',a.czy,a.sjhm,?,0," & mydxzt _
                           & " from bm_czy a where a.czy in(" & myjsrcs & ")  and a.qybj=1 "
                End If
                If sjklx = "access" Then
                    tmpsql = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt,xsbj) " _
                               & "select 0,''," & czybm_qj & ",now,a.czy,a.sjhm,?,0," & mydxzt _
                               & " from bm_czy a where a.czy in(" & myjsrcs & ")  and a.qybj=1 "
                End If

            Else
                If sjklx = "sql" Then
                    ' Each matched operator becomes one task row with its name and phone number
                    ' from bm_czy. The two date placeholders carry the start and end times, and
                    ' the zfrq column gets a fixed far-future date.
                    tmpsql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq,xsbj) " _
                         & "select '" & Now() & "'," & czybm_qj & ",'',a.czy,a.sjhm,?,?,?,'" & myjgms & "'," & myjgz & ",'9999-12-31'," & mydxzt _
                         & " from bm_czy a where a.czy in(" & myjsrcs & ")  and a.qybj=1 "
                End If
                If sjklx = "access" Then
                    tmpsql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq,xsbj) " _
                    & "select  Now," & czybm_qj & ",'',a.czy,a.sjhm,?,cdate(?),cdate(?),'" & myjgms & "'," & myjgz & ",cdate('9999-12-31')," & mydxzt _
                    & " from bm_czy a where a.czy in(" & myjsrcs & ")  and a.qybj=1 "
                End If
            End If

            mycmd.Connection = oleDbConnection1
            mycmd.CommandText = tmpsql
            ' OleDb binds "?" placeholders by position, not by name. The parameters must therefore
            ' be added in SQL order: message text, then the start and end dates for scheduled
            ' sends, then one per recipient. Reordering these lines would shift every value into
            ' the wrong column.
            mycmd.Parameters.AddWithValue("@dxnr", mydxnr)
            If ljfsCheckBox.Checked = False Then
                mycmd.Parameters.AddWithValue("@qsrq", mykssj)
                mycmd.Parameters.AddWithValue("@zzrq", myjssj)
            End If
            For k = 0 To UBound(myjsr)
                mycmd.Parameters.AddWithValue("@jsr" & k, Trim(myjsr(k)))
            Next
            ' Success is reported even when no name matched an active operator and no rows were
            ' inserted. The log entry records the recipient text exactly as it was entered.
            mycmd.ExecuteNonQuery()
            MsgBox("短信发送成功！", MsgBoxStyle.Information, "提示信息")
            writetolog(czy_qj & "发送短信给" & mydxr)
        Catch ex As Exception
            MsgBox("短信发送失败！", MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub


    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Close()
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.fasongdx2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.fasongdx1
    End Sub
    Private Sub PictureBox4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        PictureBox4.BackgroundImage = My.Resources.fasongdxtuichu2
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.BackgroundImage = My.Resources.fasongdxtuichu1
    End Sub

    ''' <summary>
    ''' Uses the same shared drag flag and offsets as the form drag. Here the offset is the screen
    ''' cursor position minus the panel's parent-relative position.
    ''' </summary>
    Private Sub ryxzGroupBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseDown, ryxzGroupBox.MouseDown, PictureBox12.MouseDown
        drag = True '--设置标志 -- 
        mousex = System.Windows.Forms.Cursor.Position.X - ryxzGroupBox.Left    '----计算出鼠标相对窗体边缘的x,y坐标
        mousey = System.Windows.Forms.Cursor.Position.Y - ryxzGroupBox.Top
    End Sub

    ''' <summary>
    ''' The panel moves by the cursor's movement since mouse-down. For example, a panel at Left 50
    ''' with the cursor at screen X 300 stores an offset of 250; moving the cursor to X 320 sets
    ''' Left to 70.
    ''' </summary>
    Private Sub ryxzGroupBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseMove, ryxzGroupBox.MouseMove, PictureBox12.MouseMove
        If drag Then    '----如果可以拖动窗体
            ryxzGroupBox.Top = System.Windows.Forms.Cursor.Position.Y - mousey '---根据鼠标指针计算窗体左上角新的x,y坐标
            ryxzGroupBox.Left = System.Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub ryxzGroupBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseUp, ryxzGroupBox.MouseUp, PictureBox12.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' Scrolls the person list so the first entry whose trimmed text equals the chosen department
    ''' name is at the top. Nothing is ticked or cleared.
    ''' </summary>
    Private Sub bmbmbox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bmbmbox.SelectedIndexChanged
        Try
            Dim i As Integer
            For i = 0 To ryxzdgv.Items.Count - 1
                If Trim(ryxzdgv.Items(i).ToString) = Trim(bmbmbox.Text) Then
                    ryxzdgv.TopIndex = i '移动到可视区域
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches between group and department choosers. Resetting the group box to index 0 raises
    ''' qzbox_SelectedIndexChanged with the placeholder entry.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Try
            If CheckBox2.Checked = True Then '群组选择
                CheckBox2.Text = "群组"
                qzbox.Visible = True
                bmbmbox.Visible = False
                qzbox.SelectedIndex = 0

            Else
                CheckBox2.Text = "部门"
                qzbox.Visible = False
                bmbmbox.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ticks the members of the chosen group, taken as a comma-separated name string from
    ''' getqzryxx. Existing ticks are never cleared, so choosing several groups in turn accumulates
    ''' their members. An empty result ticks nothing.
    ''' </summary>
    Private Sub qzbox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qzbox.SelectedIndexChanged
        Try
            Dim i, j As Integer
            Dim mystr As String
            mystr = getqzryxx(Trim(qzbox.Text))
            If mystr = "" Then
                Exit Sub
            End If
            Dim m() As String
            Dim n As Integer
            m = Split(mystr, ",")
            n = UBound(m)
            For i = 0 To ryxzdgv.Items.Count - 1
                For j = 0 To n
                    If Trim(ryxzdgv.Items(i).ToString) = Trim(m(j)) Then
                        ryxzdgv.SetItemChecked(i, True)
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub getqzlist()
        Dim mycmd As New OleDb.OleDbCommand
        Dim myreader As OleDbDataReader
        qzbox.Items.Clear()
        Try
            conntosql()
            mycmd.Connection = oleDbConnection1
            ' Lists groups with qybj=1 whose gybj is 1 or whose czybm equals the current operator
            ' code czybm_qj. That code is concatenated into the SQL text, not passed as a
            ' parameter.
            mycmd.CommandText = "select * from bm_qz where qybj=1 and (gybj=1 or czybm=" & czybm_qj & ")"
            myreader = mycmd.ExecuteReader
            qzbox.Items.Add("未选择")
            If myreader.HasRows Then
                While myreader.Read
                    qzbox.Items.Add(myreader.Item("qzmc"))
                End While
            End If
            myreader.Close()
            qzbox.SelectedIndex = 0
        Catch ex As System.Exception
        End Try
    End Sub

End Class
