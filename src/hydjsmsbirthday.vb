Option Explicit On

Imports System.Data.OleDb

''' <summary>
''' 生日短信发送, made like hydjsms: people picked by department or group, the greeting, the send
''' time, the validity end and the 屏蔽 flag. Sending queues one yearly dj_task for each person
''' picked who has a birth date, from that person's next birthday at the send time.
''' </summary>
Public Class hydjsmsbirthday
    ''' <summary>
    ''' Copy of the receiver box taken when the picker opens; only Button1_Click writes and reads
    ''' it.
    ''' </summary>
    Private tmpcjr As String
    ''' <summary>
    ''' Shared by both sets of drag handlers, the form's title pictures and the picker box, so only
    ''' one drag can be in progress at a time.
    ''' </summary>
    Private drag As Boolean
    ''' <summary>
    ''' The cursor's offset from the dragged item's left edge. It is measured against the form or
    ''' against ryxzGroupBox, depending on which MouseDown handler set it.
    ''' </summary>
    Private mousex As Integer
    Private mousey As Integer

    ''' <summary>
    ''' Every check runs even after an earlier one fails, so one click can show several messages.
    ''' The result is False if any check failed.
    ''' </summary>
    Private Function testvalues() As Boolean
        Dim retcode As Boolean
        retcode = True
        Try
            If (Trim(jsrbox.Text) = "" Or Trim(dxnrbox.Text) = "") Then
                MsgBox("接收人和短信内容不能空，请设置！", MsgBoxStyle.Critical, "提示信息")
                retcode = False
            End If
            ' Both pickers show "yyyy-MM-dd HH:mm", where text order is time order.
            If zzsjbox.Text < qssjbox.Text Then
                MsgBox("发送终止时间必需大于起始时间，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                retcode = False
            End If
            ' CDate throws on text that is not a date. The Catch then shows the general message
            ' and returns False.
            If CDate(zzsjbox.Text) < Now Then
                MsgBox("发送终止时间必需大于当前时间，请重新设置！", MsgBoxStyle.Critical, "提示信息")
                retcode = False
            End If
        Catch ex As Exception
            MsgBox("发送前数据检测不通过，请核对！", MsgBoxStyle.Critical, "提示信息")
            retcode = False
        End Try
        Return retcode
    End Function

    ''' <summary>
    ''' The first birthday on or after the send time, at the send time's hour and minute. Born
    ''' 1980-03-10 with a send time of 2030-06-15 09:30 gives 2031-03-10 09:30; born 1990-08-20 gives
    ''' 2030-08-20 09:30. A birthday on 29 February falls on 28 February in other years.
    ''' </summary>
    Private Function getsrrq(ByVal csrq As Date, ByVal fssj As Date) As Date
        ' The year difference ignores month and day, so the first candidate can fall before fssj.
        ' The check below moves it one year on.
        Dim n As Integer = Year(fssj) - Year(csrq)
        ' csrq.Date drops any time stored with the birth date, so only the send time's hour and
        ' minute are used.
        getsrrq = DateAdd(DateInterval.Year, n, csrq.Date).Add(fssj.TimeOfDay)
        ' A candidate equal to fssj is kept. A birthday on the send day is therefore queued for
        ' that same day.
        If getsrrq < fssj Then
            getsrrq = DateAdd(DateInterval.Year, n + 1, csrq.Date).Add(fssj.TimeOfDay)
        End If
    End Function

    ''' <summary>
    ''' getryxzdgv must fill the picker before the two list loaders run. Their SelectedIndex = 0
    ''' raises the change handlers, which match names against the picker's items.
    ''' </summary>
    Private Sub hydjsmsbirthday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        ryxzGroupBox.Visible = False
        getryxzdgv()
        getbmlist()
        getqzlist()
    End Sub

    ''' <summary>
    ''' The send path is: validate, confirm, read the picked staff, insert one dj_task row per
    ''' match, then log the names that were queued.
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
        ' Checking the privacy box stores xsbj = 0; leaving it clear stores 1.
        If CheckBox1.Checked = True Then  '获取是否屏蔽状态
            mydxzt = 0
        Else
            mydxzt = 1
        End If
        Try
            conntosql()
            Dim mycmd As New OleDbCommand
            Dim mydataadapter As New OleDbDataAdapter
            Dim mydataset As New DataSet
            Dim mytable As DataTable
            Dim tmpsql As String
            Dim mydxr, mydxnr, myyfs As String
            Dim myfssj, myzzsj As Date
            ' Comma-separated names, as PictureBox10 writes them, or as typed by hand.
            mydxr = Trim(jsrbox.Text)
            mydxnr = Trim(dxnrbox.Text)
            myfssj = CDate(qssjbox.Text)
            myzzsj = CDate(zzsjbox.Text)
            Dim myjsr() As String
            Dim myjsrcs As String
            Dim k As Integer
            ' One "?" per picked name in the IN list.
            myjsr = Split(mydxr, ",")
            myjsrcs = ""
            ' For example, "张三,李四" splits into two items and gives "?,?". An empty box never gets
            ' here, because testvalues rejects it.
            For k = 0 To UBound(myjsr)
                If k = 0 Then
                    myjsrcs = "?"
                Else
                    myjsrcs = myjsrcs & ",?"
                End If
            Next
            ' Only active staff with a birth date get a greeting.
            mycmd.Connection = oleDbConnection1
            ' OleDb binds "?" placeholders by position. The "@jsr" names are ignored, so the
            ' parameters must be added in the order of the names.
            mycmd.CommandText = "select czy,sjhm,csrq from bm_czy where czy in(" & myjsrcs & ") and qybj=1 and csrq is not null"
            For k = 0 To UBound(myjsr)
                ' The trim strips spaces around typed names. It also strips the indent that picker
                ' items carry, so the names can match czy.
                mycmd.Parameters.AddWithValue("@jsr" & k, Trim(myjsr(k)))
            Next
            mydataadapter.SelectCommand = mycmd
            mydataadapter.Fill(mydataset, "ry")
            mytable = mydataset.Tables("ry")
            ' A yearly task (jgfs "yyyy", interval 1) that is not voided (zfrq 9999-12-31).
            If sjklx = "sql" Then
                ' The SQL Server text passes the dates as strings for the server to convert. The
                ' Access text below converts them with cdate.
                tmpsql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq,xsbj) " _
                       & "values(getdate(),?,'',?,?,?,?,?,'yyyy',1,'9999-12-31',?)"
            End If
            If sjklx = "access" Then
                tmpsql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq,xsbj) " _
                       & "values(Now,?,'',?,?,?,cdate(?),cdate(?),'yyyy',1,cdate('9999-12-31'),?)"
            End If
            ' Lists only the people actually queued, for the log line. Picked names that are
            ' inactive, have no birth date or match no czy are left out.
            myyfs = ""
            For k = 0 To mytable.Rows.Count - 1
                ' A new command for each row keeps parameters from piling up. The Add calls follow
                ' the placeholder order: czybm, rwdx, rwdx_sj, rwmc, qsrq, zzrq, xsbj.
                Dim inscmd As New OleDbCommand(tmpsql, oleDbConnection1)
                inscmd.Parameters.AddWithValue("@czybm", czybm_qj)
                inscmd.Parameters.AddWithValue("@rwdx", mytable.Rows(k).Item("czy"))
                inscmd.Parameters.AddWithValue("@rwdx_sj", mytable.Rows(k).Item("sjhm"))
                inscmd.Parameters.AddWithValue("@rwmc", mydxnr)
                ' Each person's start is that person's next birthday, as text. Seconds are dropped
                ' by the format.
                inscmd.Parameters.AddWithValue("@qsrq", Format(getsrrq(mytable.Rows(k).Item("csrq"), myfssj), "yyyy-MM-dd HH:mm"))
                ' Every row gets the same end time, taken from zzsjbox.
                inscmd.Parameters.AddWithValue("@zzrq", Format(myzzsj, "yyyy-MM-dd HH:mm"))
                inscmd.Parameters.AddWithValue("@xsbj", mydxzt)
                inscmd.ExecuteNonQuery()
                If myyfs = "" Then
                    myyfs = Trim(mytable.Rows(k).Item("czy"))
                Else
                    myyfs = myyfs & "," & Trim(mytable.Rows(k).Item("czy"))
                End If
            Next
            ' Also shown when no picked person matched. In that case nothing is inserted and the
            ' log line names nobody.
            MsgBox("短信发送成功！", MsgBoxStyle.Information, "提示信息")
            writetolog(czy_qj & "发送生日短信给" & myyfs)
        Catch ex As Exception
            MsgBox("短信发送失败！", MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' The cursor position is in screen coordinates, like Me.Left and Me.Top, so the offset keeps
    ''' the grab point under the cursor while moving.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown, PictureBox5.MouseDown
        drag = True
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox5.MouseMove
        If drag Then
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp, PictureBox5.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' Len counts characters of the message. Str puts a leading space before positive numbers,
    ''' which Trim removes.
    ''' </summary>
    Private Sub dxnrbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dxnrbox.TextChanged
        Label2.Text = Trim(Str(Len(dxnrbox.Text)))
    End Sub
    ''' <summary>
    ''' Opens the picker with the names already in the receiver box checked. All checks are cleared
    ''' first, so names removed from the box by hand become unchecked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim i, j As Integer
            tmpcjr = Trim(jsrbox.Text)
            Dim m() As String
            Dim n As Integer
            m = Split(tmpcjr, ",")
            ' An empty box splits into one empty string. That matches no non-empty item, so
            ' nothing is checked.
            n = UBound(m)
            For i = 0 To ryxzdgv.Items.Count - 1
                ryxzdgv.SetItemChecked(i, False)
            Next
            For i = 0 To ryxzdgv.Items.Count - 1
                For j = 0 To n
                    ' Staff items are indented by six spaces. Trimming both sides lets "张三" match
                    ' "      张三".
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

    ''' <summary>
    ''' Fills the picker with departments and their active staff. Only the display text is kept; the
    ''' ids are dropped, so every later match uses the trimmed names.
    ''' </summary>
    Private Sub getryxzdgv()  '人员选择窗口控件数据表读取
        Dim mydataadapter As New OleDbDataAdapter
        Dim mydataset As New DataSet
        Dim mytable As New DataTable
        Dim mystr As String
        ' Department rows get -1 in the second column and staff get their czybm. Staff sort by
        ' px+bmid, and sorting by bmid groups each department's rows together. Staff with bmid 0
        ' are left out.
        mystr = "select bmid,-1,a.bmmc,a.px from bm_bm a where a.qybj=1 union select a.bmid,a.czybm,'      ' + a.czy,a.px+a.bmid from bm_czy a where a.qybj=1 and a.bmid<>0 order by bmid,px"
        Try
            conntosql()
            Dim mycommand As New OleDbCommand(mystr, oleDbConnection1)
            mydataadapter.SelectCommand = mycommand
            mydataadapter.Fill(mydataset, "ry")
            mytable = mydataset.Tables("ry")
            ' Cleared so that reloading does not duplicate items.
            ryxzdgv.Items.Clear()
            For m = 0 To mytable.Rows.Count - 1
                ' Department rows are checkable too. A checked department name goes into the
                ' receiver box, but the send query matches it only against czy.
                ryxzdgv.Items.Add(mytable.Rows(m).Item(2).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 holds "未选择". Setting the selection to it raises bmbmbox_SelectedIndexChanged, which
    ''' finds no such picker item and does not scroll. Any error leaves the list as far as it got,
    ''' with no message.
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
    ''' Checks every item, department rows included.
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

    ''' <summary>
    ''' Clears every check.
    ''' </summary>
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
    ''' Hides the picker without copying the checks, so the receiver box keeps its previous text.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ryxzGroupBox.Visible = False
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ryxzGroupBox.Visible = False
    End Sub

    ''' <summary>
    ''' Confirms the picker: the checked items, trimmed and in list order, become the comma list in
    ''' the receiver box.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ryxzGroupBox.Visible = False
        Try
            Dim i As Integer
            Dim ss As String
            For i = 0 To ryxzdgv.CheckedItems.Count - 1
                ' ss starts as Nothing, which equals "" in VB, so the first checked item starts
                ' the list. With nothing checked the box becomes empty.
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
    ''' The picker box drags like the form. Its Left and Top are in form coordinates while the
    ''' cursor is in screen coordinates, but the same offset is subtracted on every move, so the
    ''' grab point stays fixed.
    ''' </summary>
    Private Sub ryxzGroupBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseDown, ryxzGroupBox.MouseDown, PictureBox12.MouseDown
        drag = True '--设置标志 -- 
        mousex = System.Windows.Forms.Cursor.Position.X - ryxzGroupBox.Left    '----计算出鼠标相对窗体边缘的x,y坐标
        mousey = System.Windows.Forms.Cursor.Position.Y - ryxzGroupBox.Top
    End Sub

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
    ''' Only scrolls the picker so the chosen department's row is at the top; no checks change.
    ''' Department items are not indented, so the trimmed text matches the department name.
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
    ''' Switches between choosing by group and by department. Setting qzbox to index 0 raises its
    ''' change handler only when the index actually changes.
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
    ''' Adds the group's members to the current checks without clearing the others, so choosing
    ''' several groups in turn adds them all together.
    ''' </summary>
    Private Sub qzbox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qzbox.SelectedIndexChanged
        Try
            Dim i, j As Integer
            Dim mystr As String
            mystr = getqzryxx(Trim(qzbox.Text))
            ' An empty member list changes nothing.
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

    ''' <summary>
    ''' Lists groups with qybj=1 that have gybj=1 or are owned by the current operator. "未选择" stays
    ''' at index 0.
    ''' </summary>
    Private Sub getqzlist()
        Dim mycmd As New OleDb.OleDbCommand
        Dim myreader As OleDbDataReader
        qzbox.Items.Clear()
        Try
            conntosql()
            mycmd.Connection = oleDbConnection1
            mycmd.CommandText = "select * from bm_qz where qybj=1 and (gybj=1 or czybm=?)"
            mycmd.Parameters.AddWithValue("@czybm", czybm_qj)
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
