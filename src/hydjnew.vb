''' <summary>
''' Edits one meeting registration: it loads a record from dj_hydjb by number, lets the user change
''' it and saves it back through OleDb, creating or replacing participant tasks in dj_task as it
''' saves. It also voids and restores the record, queues SMS rows in dj_dxtz, prints a notice on a
''' template image and offers a checkbox list for picking participants. Each query first calls
''' conntosql and then runs on the shared oleDbConnection1, with separate SQL text for each sjklx
''' value ("sql" or "access"). Values flow from the controls into the tmp* fields, which the save,
''' print and SMS handlers refill before use. The djnrxgbj flag is set by the change handlers of
''' seven input controls and cleared after a load, save or reset, and it decides whether closing,
''' printing and starting a new record offer to save. Whether PictureBox7 or PictureBox17 is visible
''' records whether the shown record is active or voided.
''' </summary>
Public Class hydjnew
    ''' <summary>
    ''' drag, mousex and mousey are shared by two sets of drag handlers, one moving the whole form
    ''' and one moving ryxzGroupBox; each MouseDown stores the cursor's offset from the object it is
    ''' about to move, and the matching MouseUp ends either drag.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer

    Private djnrxgbj As Boolean = False '登记内容是否修改标记，修改后为true，否则为false
    ''' <summary>
    ''' Set by PictureBox17_Click after a successful restore and cleared at the start of the next
    ''' restore attempt; PictureBox8_Click treats a match with the record being saved as a reason to
    ''' rebuild its tasks even when time, place and participants are unchanged.
    ''' </summary>
    Private zfhfhybh As String  '作废恢复的会议编号
    Public printers As New System.Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' PrintDoc drives direct printing from PictureBox6_Click and savehydj, which attach
    ''' PrintDocument1_PrintPage to it at run time; the preview uses the designer's PrintDocument1,
    ''' which reaches the same page handler through its Handles clause.
    ''' </summary>
    Public WithEvents PrintDoc As New System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Every MouseEnter/MouseLeave pair in this class only swaps a picture-box button's background
    ''' between a hover resource and a normal resource; none of them touches form data.
    ''' </summary>
    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.btu人员选择
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.btu人员选择0
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.btu打印1
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.btu打印0
    End Sub

    Private Sub PictureBox7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.BackgroundImage = My.Resources.btu作废1
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.BackgroundImage = My.Resources.btu作废0
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.btusave2
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.btusave1
    End Sub

    ''' <summary>
    ''' PictureBox1, PictureBox22 and PictureBox4 act as the title area of the window: pressing on
    ''' any of them starts a drag of the whole form.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown, PictureBox22.MouseDown, PictureBox4.MouseDown
        Me.drag = True
        ' Storing the cursor's distance from the form's corner in screen coordinates lets
        ' MouseMove place the form so that the same point stays under the pointer.
        Me.mousex = Windows.Forms.Cursor.Position.X - Me.Left
        Me.mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox22.MouseMove, PictureBox4.MouseMove
        If Me.drag = True Then
            Me.Top = System.Windows.Forms.Cursor.Position.Y - Me.mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - Me.mousex
            ' Sets the global dragwithhydjlist while the form's top-left corner lies in a band
            ' around hydjmain: Top must be greater than hydjmain's top minus this form's height
            ' and at most hydjmain's bottom, and Left must lie between hydjmain's left minus this
            ' form's width and hydjmain's right. Example: hydjmain Top 100 and Height 500, with
            ' this form 300 high, accepts Top values from -199 to 600.
            If Me.Top > My.Forms.hydjmain.Top - Me.Height And Me.Top <= My.Forms.hydjmain.Top + My.Forms.hydjmain.Height And Me.Left >= My.Forms.hydjmain.Left - Me.Width And Me.Left <= My.Forms.hydjmain.Left + My.Forms.hydjmain.Width Then
                dragwithhydjlist = True
            Else
                dragwithhydjlist = False
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp, PictureBox22.MouseUp, PictureBox4.MouseUp
        Me.drag = False
    End Sub

    ''' <summary>
    ''' Fills tzfsbox with the trimmed tzfs values of bm_tzfs in id order and selects the first;
    ''' Load runs it before showhydj so FindString can match the stored method.
    ''' </summary>
    Private Sub gettzfs()
        Dim conn As New OleDb.OleDbCommand
        Dim drm As OleDb.OleDbDataReader

        Try
            conntosql()
            conn.Connection = oleDbConnection1
            conn.CommandText = "select * from bm_tzfs   order by id"
            drm = conn.ExecuteReader()
            If drm.HasRows Then
                While drm.Read()
                    Me.tzfsbox.Items.Add(Trim(drm.Item("tzfs")))
                End While
            End If
            drm.Close()
            ' With an empty bm_tzfs table there is no item 0, so this assignment throws and the
            ' Catch shows the message.
            Me.tzfsbox.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Fills jhrbox with the active operators (qybj=1) of the department held in czybmid_qj,
    ''' ordered by px; the department id is written into the SQL text.
    ''' </summary>
    Private Sub getjhry()
        Dim conn As New OleDb.OleDbCommand
        Dim drm As OleDb.OleDbDataReader

        Try
            conntosql()
            conn.Connection = oleDbConnection1
            conn.CommandText = "select * from bm_czy where qybj=1 and  bmid=" & czybmid_qj & "  order by px"
            drm = conn.ExecuteReader()
            If drm.HasRows Then
                While drm.Read()
                    Me.jhrbox.Items.Add(Trim(drm.Item("czy")))
                End While
            End If
            drm.Close()
            Me.tzfsbox.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the registration whose number is in curselecthybh into the controls and takes the
    ''' registering operator's name from bm_czy through the czybm join; when several rows share the
    ''' number, hyid desc makes the row with the highest hyid the one that is read.
    ''' </summary>
    Private Sub showhydj()
        Dim conn As New OleDb.OleDbCommand
        Dim drm As OleDb.OleDbDataReader

        Try
            conntosql() '联接数据库
            conn.Connection = oleDbConnection1
            conn.CommandText = "select b.hyid,b.hybh,b.hymc,b.czrq,a.czy,b.tzdw,b.hysj,b.hydz,b.tzfs,b.zcld,b.ldhm,b.jhr,b.hynr,b.zfrq,b.ldps,b.pssj,b.cjr " & _
                 " from bm_czy a,dj_hydjb b where a.czybm=b.czybm and b.hybh = ? order by b.hyid desc"
            ' Appending "" turns a Nothing number into an empty string, so the parameter always
            ' carries a string value.
            conn.Parameters.AddWithValue("?", curselecthybh & "")
            drm = conn.ExecuteReader()
            ' With no matching row, every control keeps the value Load gave it.
            If drm.HasRows Then
                drm.Read()
                ' Each field is assigned straight from the reader, so a DBNull in any column
                ' throws; the Catch then shows the error, the later controls stay unfilled and
                ' djnrxgbj is not reset.
                Me.hybhLabel.Text = drm.Item("hybh")
                Me.hymcbox.Text = drm.Item("hymc")
                Me.tzdwbox.Text = drm.Item("tzdw")
                Me.hysjbox.Value = drm.Item("hysj")
                Me.jhrbox.Text = drm.Item("jhr")
                ' FindString matches by prefix and returns -1 when nothing matches, which clears
                ' the selection instead of throwing.
                Me.tzfsbox.SelectedIndex = Me.tzfsbox.FindString(drm.Item("tzfs"))
                Me.hydzbox.Text = drm.Item("hydz")
                Me.zclgbox.Text = drm.Item("zcld")
                Me.ldhmbox.Text = drm.Item("ldhm")
                Me.hynrbox.Text = drm.Item("hynr")
                Me.djrqLabel.Text = Format(drm.Item("czrq"), "yyyy-MM-dd")
                Me.czyLabel.Text = drm.Item("czy")
                Me.ldpsbox.Text = drm.Item("ldps")
                Me.cjrbox.Text = drm.Item("cjr")
                ' Kept in tmppssj so PictureBox8_Click can tell whether the instruction time has
                ' already been stamped.
                tmppssj = drm.Item("pssj")
                ' A zfrq of 9999-12-31 marks an active record and shows the void button
                ' PictureBox7; any other date means the record is voided and shows the restore
                ' button PictureBox17. PictureBox8_Click and PictureBox18_Click read this
                ' visibility as the record's state.
                If Format(drm.Item("zfrq"), "yyyy-MM-dd") = "9999-12-31" Then    '会议登记状态， 有效/作废 按钮的显示管理
                    Me.PictureBox7.Visible = True
                    Me.PictureBox17.Visible = False
                Else
                    Me.PictureBox17.Visible = True
                    Me.PictureBox7.Visible = False
                End If
            End If
            drm.Close()
            ' Filling the controls above fires their change handlers, which set djnrxgbj; clearing
            ' it here keeps a freshly loaded record from counting as edited.
            djnrxgbj = False  '刚显示时不管登记内容是否修改，都复位一下修改标记，
        Catch ex As Exception
            MsgBox("显示会议信息出错。" & ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Clears curselecthybh first, so the next opening of this form starts blank unless a caller
    ''' sets a number again; then it offers to save pending edits.
    ''' </summary>
    Private Sub hydjnew_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        curselecthybh = ""
        If djnrxgbj = True Then '登记内容已修改
            Dim msgstring As String = "登记内容已修改，是否保存？"
            Dim str As New MsgBoxResult
            Dim title As String = "保存提示"

            '显示消息框，采用指定的提示、图标及标题。
            str = MsgBox(msgstring, MsgBoxStyle.YesNo + MsgBoxStyle.Information, title)
            If str = MsgBoxResult.Yes Then
                ' Control.Invoke with an EventHandler and no arguments calls PictureBox8_Click
                ' synchronously, passing this form as sender and EventArgs.Empty, so the save
                ' completes before this handler returns.
                Me.Invoke(New EventHandler(AddressOf Me.PictureBox8_Click))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form in order: a blank number with the current operator and date, then the
    ''' lookup lists, the selected record if there is one, the fade-in, the participant picker lists
    ''' and finally any values handed over from the SMS forms. Every exception is swallowed, so a
    ''' failing step silently skips all the steps after it.
    ''' </summary>
    Private Sub hydjnew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            setwinpostion(Me)  '设置窗体位置
            Me.hybhLabel.Text = ""
            Me.czyLabel.Text = czy_qj
            Me.jhrbox.Text = czy_qj
            Me.djrqLabel.Text = Format(Now(), "yyyy-MM-dd")
            ' Both lists are filled before showhydj so the stored notification method can be
            ' matched and the stored handler shown.
            gettzfs()  '获取通知方式
            getjhry()  '获取经环人员
            Me.PictureBox17.Visible = False
            Me.PictureBox7.Visible = True
            ' Only an existing record is loaded; with an empty curselecthybh the form stays a new
            ' registration.
            If curselecthybh <> "" Then showhydj()
            Me.Timer1.Interval = 100
            Me.Timer1.Enabled = True
            Me.ryxzGroupBox.Visible = False
            ' getryxzdgv runs before getbmlist and getqzlist because their SelectedIndex = 0
            ' assignments fire the combo handlers, which search ryxzdgv.
            getryxzdgv()
            getbmlist()
            getqzlist()
            ' Taken after showhydj, so it holds the loaded number, or an empty string for a new
            ' record; PictureBox6_Click shows it in its confirmation prompt.
            tmphybh = Trim(Me.hybhLabel.Text)  '从会议登记中打开的这个窗口时使用
            ' Value 1 takes the data from dxxs and value 2 from dxxscxbb; because the first block
            ' resets dxjszhydjbj to 0, at most one of the two blocks runs per load.
            If dxjszhydjbj = 1 Then  '如果是从短信界面发送过来的 ，dxjszhydjbj在点击会议登记按钮时赋值1
                dxjszhydjbj = 0 '接收数据之后立即将该标志复位
                Me.ldhmbox.Text = dxxs.Label3.Text  '获取领导电话号码，赋值到会议信息登记窗口中
                Me.tzdwbox.Text = dxxs.Label1.Text    ''获取通知单位中的领导。
                Me.hynrbox.Text = dxxs.TextBox1.Text
            End If
            If dxjszhydjbj = 2 Then  '如果是从短信界面发送过来的 ，dxjszhydjbj在点击会议登记按钮时赋值2
                dxjszhydjbj = 0 '接收数据之后立即将该标志复位
                Me.ldhmbox.Text = dxxscxbb.Label3.Text  '获取领导电话号码，赋值到会议信息登记窗口中
                Me.tzdwbox.Text = dxxscxbb.Label1.Text    ''获取通知单位中的领导。
                Me.hynrbox.Text = dxxscxbb.TextBox1.Text
            End If
        Catch ex As Exception

        End Try
       
    End Sub

    ''' <summary>
    ''' Raises Opacity by 0.1 on each 100 ms tick set in Load and stops the timer once it reaches 1;
    ''' starting from 0 that takes ten ticks, about one second.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Me.Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' PictureBox9 and PictureBox11 both hide the picker without writing the checked names back to
    ''' cjrbox.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Me.ryxzGroupBox.Visible = False
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Me.ryxzGroupBox.Visible = False
    End Sub

    ''' <summary>
    ''' Applies the picker by joining the trimmed text of every checked item with commas into
    ''' cjrbox; for example, checked items "      A" and "      B" become "A,B". Checked department
    ''' rows are joined in the same way.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        Dim ryxzresult As String
        Me.ryxzGroupBox.Visible = False
        Try
            For i As Integer = 0 To Me.ryxzdgv.CheckedItems.Count - 1
                ' ryxzresult starts as Nothing, which VB compares as equal to "", so the first
                ' name is written without a leading comma.
                If ryxzresult = "" Then
                    ryxzresult = Trim(Me.ryxzdgv.CheckedItems.Item(i).ToString)
                Else
                    ryxzresult = ryxzresult & "," & Trim(Me.ryxzdgv.CheckedItems.Item(i).ToString)
                End If
            Next i
            Me.cjrbox.Text = Trim(ryxzresult)
        Catch ex As Exception
            
        End Try
    End Sub

    ''' <summary>
    ''' Opens the picker with the names in cjrbox already checked: it unchecks every item, then
    ''' checks each item whose trimmed text equals one of the comma-separated names.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Dim tmp() As String
        Dim tmpubound As Integer
        Try
            tmpcjr = Trim(Me.cjrbox.Text)
            ' Split always yields at least one element: "A,B" gives {"A","B"} with upper bound 1,
            ' while an empty box gives {""}, which matches no item with nonblank text.
            tmp = Split(tmpcjr, ",")
            tmpubound = tmp.GetUpperBound(0)
            ' Clearing first drops checks left over from an earlier opening or from group
            ' selections.
            For i As Integer = 0 To Me.ryxzdgv.Items.Count - 1
                Me.ryxzdgv.SetItemChecked(i, False)
            Next i
            For i As Integer = 0 To Me.ryxzdgv.Items.Count - 1
                For j As Integer = 0 To tmpubound
                    If Trim(Me.ryxzdgv.Items.Item(i).ToString) = Trim(tmp(j)) Then
                        Me.ryxzdgv.SetItemChecked(i, True)
                        Exit For
                    End If
                Next j
            Next i
            Me.ryxzGroupBox.Visible = True
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds the picker list once per load from a union of active departments and active operators
    ''' with a nonzero department; column 2 holds the display text.
    ''' </summary>
    Private Sub getryxzdgv()
        Dim dap As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim sqlstr As String
        Dim cms As OleDb.OleDbCommand

        ' Operator names get a prefix of six spaces so they appear indented; sorting by bmid
        ' groups each department with its operators. Every comparison against these items trims
        ' the text, so the indentation never reaches saved data.
        sqlstr = "select bmid,-1,a.bmmc,a.px from bm_bm a where a.qybj=1 union select a.bmid,a.czybm,'      ' + a.czy,a.px+a.bmid" & _
            " from bm_czy a where a.qybj=1 and a.bmid<>0 order by bmid,px"
        Try
            conntosql() '联接数据库
            cms = New OleDb.OleDbCommand(sqlstr, oleDbConnection1)
            dap.SelectCommand = cms
            dap.Fill(ds, "ry")
            dt = ds.Tables("ry")
            Me.ryxzdgv.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Only the text is kept and the ids in columns 0 and 1 are dropped, so all later
                ' matching is by name alone.
                Me.ryxzdgv.Items.Add(dt.Rows(i).Item(2).ToString)
            Next i
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Voids the shown registration without deleting it. It stamps zfrq and the voiding operator,
    ''' cancels the pending SMS notices or tasks when checkhydj reports them (mode 1 or mode 2),
    ''' then switches the buttons to the voided state. An empty number or a No answer ends it before
    ''' any SQL runs.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Dim sqlstr As String
        If Trim(Me.hybhLabel.Text) = "" Then '
            Exit Sub
        End If
        '作废不删除，设置表示该会议作废的字段
        If sjklx = "sql" Then
            ' Each database type gets its own current-time function, getdate() for SQL Server and
            ' Now for Access; czybm_qj is written into the SQL text.
            sqlstr = "update dj_hydjb set zfrq= getdate() ,czybm_zf=" & czybm_qj & " where hybh=?"
        End If
        If sjklx = "access" Then
            sqlstr = "update dj_hydjb set zfrq= Now ,czybm_zf=" & czybm_qj & " where hybh=?"
        End If
        Dim str As MsgBoxResult = MsgBox("是否作废编号（" & Me.hybhLabel.Text & "）会议登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
        If str = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim oleDbCommand As New OleDb.OleDbCommand
        Try
            conntosql() '打开数据库连接
            oleDbCommand.Connection = oleDbConnection1
            oleDbCommand.CommandText = sqlstr
            oleDbCommand.Parameters.AddWithValue("?", Trim(Me.hybhLabel.Text))  '以下各语句共用此会议编号参数
            oleDbCommand.ExecuteNonQuery()  '执行更新语名  
            If checkhydj(Trim(Me.hybhLabel.Text), 1) = True Then '判断是否已短信通知各参会的单位领导
                ' Only notices with fszt from -1 to 0 move to -3; notices outside that range keep
                ' their status.
                sqlstr = "update dj_dxtz set fszt=-3  where fszt>=-1 and fszt<=0 and hybh=?"
                oleDbCommand.CommandText = sqlstr
                oleDbCommand.ExecuteNonQuery()  '执行更新语名 
            End If
            If checkhydj(Trim(Me.hybhLabel.Text), 2) = True Then '判断会议是否下达了任务
                If sjklx = "sql" Then
                    ' Only tasks still carrying the 9999-12-31 void date are stamped, so tasks
                    ' voided earlier keep their first void time; Access needs cdate to compare
                    ' against the date literal.
                    sqlstr = "update dj_task set zfrq= getdate() ,czybm_zfr=" & czybm_qj & " where zfrq='9999-12-31' and hybh=?"
                End If
                If sjklx = "access" Then
                    sqlstr = "update dj_task set zfrq= Now ,czybm_zfr=" & czybm_qj & " where zfrq=cdate('9999/12/31') and hybh=?"
                End If
                oleDbCommand.CommandText = sqlstr
                oleDbCommand.ExecuteNonQuery()  '执行更新语名 
            End If
            ' Showing PictureBox17 is what later makes PictureBox8_Click refuse to save and makes
            ' PictureBox18_Click offer the cancellation message.
            Me.PictureBox7.Visible = False
            Me.PictureBox17.Visible = True
            MsgBox("会议登记编号" & Me.hybhLabel.Text & "作废成功。", MsgBoxStyle.Information, "操作提示")
            writetolog(czy_qj & "作废会议登记表" & Me.hybhLabel.Text)
        Catch ex As Exception
            MsgBox("作废出错。" & ex.Message.ToString & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Scratch copies of the form's values. The save, print and SMS handlers refill them from the
    ''' controls before use, and savehydj reads them. tmppssj also carries the instruction time
    ''' loaded by showhydj, where 9999-12-31 means none.
    ''' </summary>
    Dim tmphybh As String
    Dim tmphymc As String
    Dim tmpczrq As String
    Dim tmptzdw As String
    Dim tmphysj As String
    Dim tmphydz As String
    Dim tmptzfs As String
    Dim tmpzcld As String
    Dim tmpldhm As String
    Dim tmpjhr As String
    Dim tmphynr As String
    Dim tmpldps As String
    Dim tmppssj As String
    Dim tmpcjr As String
    ''' <summary>
    ''' Saves the form. A number with no row in dj_hydjb goes to savehydj as a new record. An
    ''' existing row is updated, its tasks are rebuilt when the meeting time, place or participants
    ''' changed or the record was just restored, and the instruction time is stamped the first time
    ''' instructions appear.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Dim conn As New OleDb.OleDbCommand  '数据库命令
        Dim cms As New OleDb.OleDbCommand  '数据库命令
        Dim drm As OleDb.OleDbDataReader
        Dim sqlstr As String
        Dim jrsjh, jrdz, jrcjr, jrpssj As String '用于存储从数据库中读取的数据
        Dim result As New MsgBoxResult
        Dim dxtzcontent As String    '短信通知内容

        ' A visible restore button means the record is voided, so saving is refused until
        ' PictureBox17_Click restores it.
        If PictureBox17.Visible = True Then
            MsgBox("已作废不能保存，请恢复状态后再保存！", MsgBoxStyle.Exclamation, "保存提示")
            Exit Sub
        End If
        tmphybh = Trim(Me.hybhLabel.Text)
        tmphymc = Trim(Me.hymcbox.Text)
        ' Now() is stored as text in the current culture's format, and savehydj later writes that
        ' text into its insert.
        tmpczrq = Now()
        tmptzdw = Trim(Me.tzdwbox.Text)
        tmphysj = Trim(Me.hysjbox.Text)
        tmphydz = Trim(Me.hydzbox.Text)
        tmptzfs = Trim(Me.tzfsbox.Text)
        tmpzcld = Trim(Me.zclgbox.Text)
        tmpldhm = Trim(Me.ldhmbox.Text)
        tmpjhr = Trim(Me.jhrbox.Text)
        tmphynr = Trim(Me.hynrbox.Text)
        tmpldps = Trim(Me.ldpsbox.Text)
        tmpcjr = Trim(Me.cjrbox.Text)
        ' The instruction time follows this rule: text in ldpsbox with no recorded time takes the
        ' current time, an empty ldpsbox resets the time to 9999-12-31, and text with a time
        ' already recorded keeps that time.
        If tmpldps <> "" And (tmppssj = "" Or tmppssj = "9999-12-31") Then
            tmppssj = Now()
        ElseIf tmpldps = "" Then
            tmppssj = "9999-12-31"
        End If
        ' The notified unit and the address are required; this check runs before any database
        ' access.
        If tmptzdw = "" Or tmphydz = "" Then
            MsgBox("通知单位和会议地址不能为空！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        '在数据库中获取原记录的会议时间、地点、参加人和批示时间，用于更新参会人员的任务
        Try
            conntosql()
            conn.Connection = oleDbConnection1
            ' For a new registration tmphybh is empty, so this lookup finds no row unless one with
            ' an empty number exists, and the new-record path is taken.
            conn.CommandText = "select * from dj_hydjb where hybh=?"
            conn.Parameters.AddWithValue("?", tmphybh)
            drm = conn.ExecuteReader()
            If drm.HasRows = False Then

                result = MsgBox("请确认是否保存？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示信息")
                If result = MsgBoxResult.No Then
                    drm.Close()
                    Exit Sub
                End If
                savehydj()
            Else
                drm.Read()
                ' jrdz holds the old meeting time formatted as yyyy-MM-dd HH:mm, jrsjh the old
                ' address, jrcjr the old participants and jrpssj the old instruction date. They
                ' are read before the update because the decisions below compare against them.
                jrdz = Format(drm.Item("hysj"), "yyyy-MM-dd HH:mm")
                jrsjh = Trim(drm.Item("hydz"))
                jrcjr = Trim(drm.Item("cjr"))
                jrpssj = Format(drm.Item("pssj"), "yyyy-MM-dd")
                '如果已派生，判断是会议时间和地点、参与人员、批示时间是否已有变化，如无变化
                '则不更新，不提示用户
                If sjklx = "sql" Then
                    ' Both database types use the same statement, whose twelve placeholders are
                    ' bound by position.
                    sqlstr = "update dj_hydjb set tzdw=?,tzfs=?,hynr=?,jhr=?,ldhm=?" & _
                        ",hysj=?,hydz=?,zcld=?,ldps=?,cjr=?,hymc=? where hybh=?"
                End If
                If sjklx = "access" Then
                    sqlstr = "update dj_hydjb set tzdw=?,tzfs=?,hynr=?,jhr=?,ldhm=?" & _
                        ",hysj=?,hydz=?,zcld=?,ldps=?,cjr=?,hymc=?" & "  where hybh=?"
                End If

                cms.Connection = oleDbConnection1
                cms.CommandText = sqlstr
                ' OleDb binds ? markers in order, so these twelve AddWithValue calls must follow
                ' the column order of the SET list, with hybh last.
                cms.Parameters.AddWithValue("?", tmptzdw)
                cms.Parameters.AddWithValue("?", tmptzfs)
                cms.Parameters.AddWithValue("?", tmphynr)
                cms.Parameters.AddWithValue("?", tmpjhr)
                cms.Parameters.AddWithValue("?", tmpldhm)
                cms.Parameters.AddWithValue("?", tmphysj)
                cms.Parameters.AddWithValue("?", tmphydz)
                cms.Parameters.AddWithValue("?", tmpzcld)
                cms.Parameters.AddWithValue("?", tmpldps)
                cms.Parameters.AddWithValue("?", tmpcjr)
                cms.Parameters.AddWithValue("?", tmphymc)
                cms.Parameters.AddWithValue("?", tmphybh)
                cms.ExecuteNonQuery()  '执行更新语名

                ' The time comparison is textual: tmphysj is hysjbox's display text, so an
                ' unchanged time compares equal only when that text has the yyyy-MM-dd HH:mm form
                ' read back. A restore, where zfhfhybh equals this number, also forces the
                ' rebuild.
                If jrdz <> tmphysj Or jrsjh <> tmphydz Or jrcjr <> tmpcjr Or zfhfhybh = tmphybh Then
                    If sjklx = "sql" Then
                        ' Voids only tasks whose zfrq is still in the future, such as those
                        ' carrying the 9999-12-31 marker, before the new ones are inserted.
                        sqlstr = "update dj_task set czybm_zfr=" & czybm_qj & ",zfrq=GETDATE()  where zfrq>GETDATE() and hybh=?"
                    End If
                    If sjklx = "access" Then
                        sqlstr = "update dj_task set czybm_zfr=" & czybm_qj & ",zfrq=Now  where zfrq>  Now and hybh=?"
                    End If
                    ' The parameters are cleared because this statement has a single placeholder,
                    ' the meeting number.
                    If checkhydj(Trim(Me.hybhLabel.Text), 2) = True Then  '如果会议下过达任务
                        cms.Connection = oleDbConnection1
                        cms.CommandText = sqlstr
                        cms.Parameters.Clear()
                        cms.Parameters.AddWithValue("?", tmphybh)
                        cms.ExecuteNonQuery()  '执行更新语名
                    End If
                    ' CDate parses the picker text; text it cannot parse throws, and the Catch
                    ' reports a save error after the registration row has already been updated.
                    Dim tmphyrq As Date = CDate(tmphysj) '会议日期
                    ' Drops one trailing comma or full stop, ASCII or full-width, from the content
                    ' before it goes into the template; "abc." becomes "abc", and only one
                    ' character is removed.
                    If Microsoft.VisualBasic.Right(tmphynr, 1) = "," Or Microsoft.VisualBasic.Right(tmphynr, 1) = "，" Or Microsoft.VisualBasic.Right(tmphynr, 1) = "." Or Microsoft.VisualBasic.Right(tmphynr, 1) = "。" Then
                        tmphynr = Microsoft.VisualBasic.Left(tmphynr, Len(tmphynr) - 1)
                    End If

                    ' The SMS template dxtzglgs is filled by replacing each field marker
                    ' case-insensitively; a marker that is missing from the template simply leaves
                    ' that value out.
                    dxtzcontent = dxtzglgs '获取短信模板格式
                    dxtzcontent = Replace(dxtzcontent, "{通知单位}", tmptzdw, , , CompareMethod.Text)
                    dxtzcontent = Replace(dxtzcontent, "{会议名称}", tmphymc, , , CompareMethod.Text)
                    dxtzcontent = Replace(dxtzcontent, "{会议时间}", tmphysj, , , CompareMethod.Text)
                    dxtzcontent = Replace(dxtzcontent, "{会议地点}", tmphydz, , , CompareMethod.Text)
                    dxtzcontent = Replace(dxtzcontent, "{会议内容}", tmphynr, , , CompareMethod.Text)
                    dxtzcontent = Replace(dxtzcontent, "{主持领导}", tmpzcld, , , CompareMethod.Text)

                    '没有其原记录插入任务
                    Dim cjrlist() As String = Split(getstringczyxx(tmpcjr), "','")
                    ' Inserts one task for each active operator whose name is in the participant
                    ' list. qsrq is the meeting time minus hytqsjbl hours and zzrq is the meeting
                    ' time, so a 14:00 meeting with hytqsjbl = 2 starts at 12:00. The SQL Server
                    ' text embeds Now() and the start time as culture-formatted strings, while
                    ' Access wraps the start time in cdate.
                    If sjklx = "sql" Then
                        sqlstr = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq)" & _
                       " select '" & Now() & "'," & czybm_qj & ",?,a.czy,a.sjhm,?,'" & _
                       DateAdd(DateInterval.Hour, -hytqsjbl, tmphyrq) & "',?,'d',1,'9999-12-31' " & _
                       "from bm_czy a where a.czy in(" & czyplaceholders(cjrlist) & ")  and a.qybj=1 "
                    End If
                    If sjklx = "access" Then
                        sqlstr = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq)" & _
                                 " select  Now," & czybm_qj & ",?,a.czy,a.sjhm,?,cdate('" & _
                                 DateAdd(DateInterval.Hour, -hytqsjbl, tmphyrq) & "'),cdate(?),'d',1,cdate('9999-12-31') " & _
                                 "from bm_czy a where a.czy in(" & czyplaceholders(cjrlist) & ")  and a.qybj=1 "
                    End If
                    ' Placeholders are bound in this order: the number, the message text, the
                    ' meeting time, then one per participant name, matching the list that
                    ' czyplaceholders produced for the IN clause.
                    cms.Connection = oleDbConnection1
                    cms.CommandText = sqlstr
                    cms.Parameters.Clear()
                    cms.Parameters.AddWithValue("?", tmphybh)
                    cms.Parameters.AddWithValue("?", dxtzcontent & "")
                    cms.Parameters.AddWithValue("?", tmphysj)
                    For Each cjrmc As String In cjrlist
                        cms.Parameters.AddWithValue("?", cjrmc)
                    Next
                    cms.ExecuteNonQuery()  '执行更新语名
                End If


                ' Stamps pssj only when the stored value was the 9999-12-31 marker and
                ' instructions are now present, so this handler never changes a time that was
                ' already stamped.
                If jrpssj = "9999-12-31" And tmpldps <> "" Then
                    If sjklx = "sql" Then
                        sqlstr = "update dj_hydjb set pssj='" & Now() & "'  where hybh=?"
                    End If
                    If sjklx = "access" Then
                        sqlstr = "update dj_hydjb set pssj=  Now  where hybh=?"
                    End If
                    cms.Connection = oleDbConnection1
                    cms.CommandText = sqlstr
                    cms.Parameters.Clear()
                    cms.Parameters.AddWithValue("?", tmphybh)
                    cms.ExecuteNonQuery()  '执行更新语名
                End If
                MsgBox("保存成功！", MsgBoxStyle.Information, "提示信息")
                writetolog(czy_qj & "修改会议登记表" & tmphybh)
                ' Cleared here only on the update path; savehydj clears the flag itself.
                djnrxgbj = False
            End If
            drm.Close()
        Catch ex As Exception
            MsgBox("保存出错。" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")

        End Try

    End Sub

    ''' <summary>
    ''' Prints the shown registration directly. It needs a number, asks for confirmation and offers
    ''' to save pending edits first, then prints one page through PrintDoc and logs it.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If hybhLabel.Text = "" Then '
            MsgBox("无需要打印的会议单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        Dim str As MsgBoxResult = MsgBox("是否打印单号（" & Me.tmphybh & "）会议登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
        If str = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Saving first matters only for the database: the page handler reads the controls, so
        ' unsaved edits appear on the page either way.
        If djnrxgbj = True Then '登记内容已修改
            Dim msgstring As String = "登记内容已修改，是否保存？"
            Dim yesno As New MsgBoxResult
            Dim title As String = "保存提示"
            yesno = MsgBox(msgstring, MsgBoxStyle.YesNo + MsgBoxStyle.Information, title)
            If yesno = MsgBoxResult.Yes Then
                Me.Invoke(New EventHandler(AddressOf Me.PictureBox8_Click))
            End If
        End If
        Try
            ' Removing before adding keeps exactly one subscription, so repeated prints do not
            ' render the page twice; savehydj uses the same pair.
            RemoveHandler PrintDoc.PrintPage, AddressOf PrintDocument1_PrintPage
            AddHandler PrintDoc.PrintPage, AddressOf PrintDocument1_PrintPage
            PrintDoc.Print()   '调用打印事件函数的 Document.Print()方法将调用打印事件函数
            writetolog(czy_qj & "打印会议登记表" & Me.hybhLabel.Text)
        Catch ex As Exception
            MsgBox("打印单号（" & tmphybh & "）会议登记出错，请重新再试！" & ex.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' Renders one notice page. It reads the layout row for the template code in My.Settings
    ''' "hyddygs", draws the template image over the page, then writes each form value at its
    ''' configured position. With no layout row nothing is drawn, and because HasMorePages is never
    ''' set, each print job is one page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        setprnunit(sender, e)
        Dim x1, y1, x2, y2, x3, y3, x4, y4, x5, y5, x6, y6, x7, y7, x8, y8, x9, y9, x10, y10, x11, y11, x12, y12, x13, y13, x14, y14, x15, y15 As Integer
        Dim mastbdygskbs As Integer
        Dim cms1 As New OleDb.OleDbCommand
        Dim drm1 As OleDb.OleDbDataReader

        ' Refilled from the controls so that preview and print show what is on screen, saved or
        ' not; tmpczrq is set here, but the printed date comes from Now().
        tmphybh = Trim(Me.hybhLabel.Text)
        tmphymc = Trim(Me.hymcbox.Text)
        tmpczrq = Trim(Me.djrqLabel.Text)
        tmptzdw = Trim(Me.tzdwbox.Text)
        tmphysj = Trim(Me.hysjbox.Text)
        tmphydz = Trim(Me.hydzbox.Text)
        tmptzfs = Trim(Me.tzfsbox.Text)
        tmpzcld = Trim(Me.zclgbox.Text)
        tmpldhm = Trim(Me.ldhmbox.Text)
        tmpjhr = Trim(Me.jhrbox.Text)
        tmphynr = Trim(Me.hynrbox.Text)
        tmpldps = Trim(Me.ldpsbox.Text)
        tmpcjr = Trim(Me.cjrbox.Text)

        Dim pagewidth, pageheight As Integer

        Try
            conntosql()
            cms1.Connection = oleDbConnection1
            ' czybm desc puts an operator-specific layout ahead of the shared czybm=0 row when the
            ' operator code is above zero, and only the first row is read.
            cms1.CommandText = "select * from bm_dygs where dygsbm=" & My.Settings.Item("hyddygs") & " and (czybm=0 or czybm=" & czybm_qj & ") order by czybm desc"
            drm1 = cms1.ExecuteReader()
            If drm1.HasRows = True Then
                drm1.Read()
                mastbdygskbs = drm1.Item("mb")
                ' Every stored coordinate is multiplied by 3.93701 and rounded by CInt; for
                ' example, 50 becomes 197 (from 196.85).
                x1 = CInt(drm1.Item("c1x") * 3.93701)
                y1 = CInt(drm1.Item("c1y") * 3.93701)
                x2 = CInt(drm1.Item("c2x") * 3.93701)
                y2 = CInt(drm1.Item("c2y") * 3.93701)
                x3 = CInt(drm1.Item("c3x") * 3.93701)
                y3 = CInt(drm1.Item("c3y") * 3.93701)
                x4 = CInt(drm1.Item("c4x") * 3.93701)
                y4 = CInt(drm1.Item("c4y") * 3.93701)
                x5 = CInt(drm1.Item("c5x") * 3.93701)
                y5 = CInt(drm1.Item("c5y") * 3.93701)
                x6 = CInt(drm1.Item("c6x") * 3.93701)
                y6 = CInt(drm1.Item("c6y") * 3.93701)
                x7 = CInt(drm1.Item("c7x") * 3.93701)
                y7 = CInt(drm1.Item("c7y") * 3.93701)
                x8 = CInt(drm1.Item("c8x") * 3.93701)
                y8 = CInt(drm1.Item("c8y") * 3.93701)
                x9 = CInt(drm1.Item("c9x") * 3.93701)
                y9 = CInt(drm1.Item("c9y") * 3.93701)
                x10 = CInt(drm1.Item("c10x") * 3.93701)
                y10 = CInt(drm1.Item("c10y") * 3.93701)
                x11 = CInt(drm1.Item("c11x") * 3.93701)
                y11 = CInt(drm1.Item("c11y") * 3.93701)
                x12 = CInt(drm1.Item("c12x") * 3.93701)
                y12 = CInt(drm1.Item("c12y") * 3.93701)
                x13 = CInt(drm1.Item("c13x") * 3.93701)
                y13 = CInt(drm1.Item("c13y") * 3.93701)
                x14 = CInt(drm1.Item("c14x") * 3.93701)
                y14 = CInt(drm1.Item("c14y") * 3.93701)
                x15 = CInt(drm1.Item("c15x") * 3.93701)
                y15 = CInt(drm1.Item("c15y") * 3.93701)

                Dim myimage As System.Drawing.Image

                ' Template 1, 2 or 3 loads mba.jpg, mbb.jpg or mbc.jpg from the program folder and
                ' falls back to the embedded resource when the file cannot be loaded; any other
                ' code leaves myimage unset, so DrawImage throws into the Catch.
                If My.Settings.Item("hyddygs") = 1 Then
                    Try
                        myimage = System.Drawing.Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "mba.jpg")) '优先使用程序目录中的模板图片
                    Catch ex As Exception
                        myimage = My.Resources.mba
                    End Try

                End If
                If My.Settings.Item("hyddygs") = 2 Then
                    Try
                        myimage = System.Drawing.Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "mbb.jpg"))  '优先使用程序目录中的模板图片
                    Catch ex As Exception
                        myimage = My.Resources.mbb
                    End Try

                End If
                If My.Settings.Item("hyddygs") = 3 Then
                    Try
                        myimage = System.Drawing.Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "mbc.jpg"))  '优先使用程序目录中的模板图片
                    Catch ex As Exception
                        myimage = My.Resources.mbc
                    End Try

                End If

                ' 827 by 1169 hundredths of an inch is A4, and the image is drawn over the whole
                ' page rectangle, so the template is stretched to fill the sheet.
                Me.PrintDocument1.DefaultPageSettings.PaperSize = New Printing.PaperSize("A4", 827, 1169)
                pagewidth = Me.PrintDocument1.DefaultPageSettings.PaperSize.Width
                pageheight = Me.PrintDocument1.DefaultPageSettings.PaperSize.Height

                Dim myrec As New Rectangle()
                myrec.X = 0
                myrec.Y = 0
                myrec.Width = pagewidth
                myrec.Height = pageheight
                e.Graphics.DrawImage(myimage, myrec) '打印图片
                ' Disposing right after drawing releases the image, including any file that
                ' FromFile opened.
                myimage.Dispose()

                Dim fontt1 As New Font("宋体", 22, FontStyle.Bold)
                Dim str1Size As New Size
                str1Size = TextRenderer.MeasureText(dwmc & "会议通知单", fontt1) 'dwmc  公司名称

                ' A unit name shorter than 10 characters shares one line with the title; a longer
                ' one puts the title on a second line, centred under the name and 10 units lower.
                If (Len(dwmc) < 10) Then
                    e.Graphics.DrawString(dwmc & "会议通知单", fontt1, Brushes.Black, x1, y1) '打印单位名称
                    str1Size = Nothing
                Else
                    Dim s1Size1, s2Size1 As New Size
                    s1Size1 = TextRenderer.MeasureText(dwmc, fontt1)
                    s2Size1 = TextRenderer.MeasureText("会议通知单", fontt1)
                    e.Graphics.DrawString(dwmc, fontt1, Brushes.Black, x1, y1) '打印单位名称
                    ' The centred title starts at x1 plus half the name width minus half the title
                    ' width; widths of 400 and 200 put it at x1 + 100.
                    e.Graphics.DrawString("会议通知单", fontt1, Brushes.Black, x1 + s1Size1.Width / 2 - s2Size1.Width / 2, y1 + s1Size1.Height + 10)
                    s1Size1 = Nothing
                    s2Size1 = Nothing
                End If

                Dim fontt As New Font("宋体", 12)
                e.Graphics.DrawString(czy_qj, fontt, Brushes.Black, x2, y2) '打印登记人
                e.Graphics.DrawString(Trim((Format(Now(), "yyyy-MM-dd"))), fontt, Brushes.Black, x3, y3) '打印登记日期
                e.Graphics.DrawString(tmphybh, fontt, Brushes.Black, x4, y4) '打印会议编号
                '打印通知单位
                If Len(tmptzdw) > 11 Then
                    ' Values longer than 11 characters wrap inside a 175 by 100 box in 11-point
                    ' type; shorter ones print on a single line in 12-point.
                    myPrintingArea(tmptzdw, x5, y5, 175, 100, 11, e)
                Else
                    e.Graphics.DrawString(tmptzdw, fontt, Brushes.Black, x5, y5)
                End If
                ' The mb column of the layout row selects the variant. The meeting name prints
                ' only on variants 2 and 3. The content and instruction boxes are 520 wide, 400
                ' and 300 high on variants 1 and 2 but 300 and 200 on variant 3. Participants
                ' print only on variant 3.
                If mastbdygskbs = 2 Or mastbdygskbs = 3 Then
                    '打印会议名称
                    If Len(tmphymc) > 11 Then
                        myPrintingArea(tmphymc, x14, y14, 175, 100, 11, e)
                    Else
                        e.Graphics.DrawString(tmphymc, fontt, Brushes.Black, x14, y14)
                    End If
                End If
                e.Graphics.DrawString(tmptzfs, fontt, Brushes.Black, x6, y6) '打印通知方式
                e.Graphics.DrawString(tmpjhr, fontt, Brushes.Black, x7, y7) '打印经环人
                e.Graphics.DrawString(tmpldhm, fontt, Brushes.Black, x8, y8) '打印领导号码
                e.Graphics.DrawString(tmpzcld, fontt, Brushes.Black, x11, y11) '打印主持领导
                e.Graphics.DrawString(tmphysj, fontt, Brushes.Black, x9, y9) '打印会议时间
                '打印会议地址
                If Len(tmphydz) > 11 Then
                    myPrintingArea(tmphydz, x10, y10, 175, 100, 11, e)
                Else
                    e.Graphics.DrawString(tmphydz, fontt, Brushes.Black, x10, y10)
                End If

                If mastbdygskbs = 1 Or mastbdygskbs = 2 Then
                    myPrintingArea(tmphynr, x12, y12, 520, 400, 12, e) '打印通知内容,调用myPrintingArea()自定义函数
                End If
                If mastbdygskbs = 3 Then
                    myPrintingArea(tmphynr, x12, y12, 520, 300, 12, e) '打印通知内容,调用myPrintingArea()自定义函数
                End If

                If mastbdygskbs = 1 Or mastbdygskbs = 2 Then
                    myPrintingArea(tmpldps, x13, y13, 520, 300, 12, e) '打印批示
                End If
                If mastbdygskbs = 3 Then
                    myPrintingArea(tmpldps, x13, y13, 520, 200, 12, e) '打印批示
                End If
                If mastbdygskbs = 3 Then
                    myPrintingArea(tmpcjr, x15, y15, 520, 200, 12, e) '打印参加人员
                End If

            End If
            ' Closing the reader before leaving frees the shared connection for the next command;
            ' the Catch closes it as well.
            drm1.Close()
        Catch ex As Exception
            If drm1 IsNot Nothing Then drm1.Close()
            MsgBox("PrintDocument1_PrintPage打印单号（" & tmphybh & "）会议登记出错，请重新再试！" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
        
    End Sub

    ''' <summary>
    ''' Draws text wrapped inside a rectangle in 宋体 at the given size. StringFormatFlags.LineLimit
    ''' draws only lines that fit entirely, so text beyond the box height is left off. Errors are
    ''' swallowed so that one field does not stop the rest of the page.
    ''' </summary>
    Private Sub myPrintingArea(ByVal dynr As String, ByVal Areax As Integer, ByVal Areay As Integer, ByVal Areawidth As Integer, ByVal Areaheight As Integer, ByVal Areafontsize As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try
            Dim font As New Font("宋体", Areafontsize)
            Dim Rectangle1 As New RectangleF(Areax, Areay, Areawidth, Areaheight)
            Dim stringFormat1 As New StringFormat(StringFormatFlags.LineLimit)
            Dim charactersFitted, linesFilled As Integer
            e.Graphics.MeasureString(dynr, font, New SizeF(Areawidth, Areaheight), stringFormat1, charactersFitted, linesFilled)
            e.Graphics.DrawString(dynr, font, Brushes.Black, Rectangle1, stringFormat1)
        Catch ex As Exception

        End Try
    End Sub
    '设置登记内容是否已修改标记，以便保存时提示用户是否需要保存，并便于从数据库中重新获取最新数据
    '同时此方法中多个sub共用
    Private Sub hymcbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hymcbox.TextChanged
        djnrxgbj = True
    End Sub
    Private Sub tzdwbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tzdwbox.TextChanged
        djnrxgbj = True
    End Sub

    Private Sub hysjbox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hysjbox.ValueChanged
        djnrxgbj = True
    End Sub

    Private Sub hydzbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hydzbox.TextChanged
        djnrxgbj = True
    End Sub

    Private Sub hynrbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hynrbox.TextChanged
        djnrxgbj = True
    End Sub

    Private Sub ldpsbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ldpsbox.TextChanged
        djnrxgbj = True
    End Sub

    Private Sub cjrbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cjrbox.TextChanged
        djnrxgbj = True
    End Sub

    ''' <summary>
    ''' Previews PrintDocument1, which reaches PrintDocument1_PrintPage through its Handles clause;
    ''' the preview does not offer to save and writes no log entry.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        If hybhLabel.Text = "" Then '
            MsgBox("无选择的会议单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
            Exit Sub
        End If
        Try
            Me.PrintPreviewDialog1.Document = Me.PrintDocument1  '指定PrintPreviewDialog1预览PrintDocument1
            Me.PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("打印预览错误!", , "打印预览")
        End Try
    End Sub
    Private Sub PictureBox14_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseEnter
        PictureBox14.BackgroundImage = My.Resources.prn3
    End Sub

    Private Sub PictureBox14_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseLeave
        PictureBox14.BackgroundImage = My.Resources.prn2
    End Sub

    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub PictureBox15_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseEnter
        PictureBox15.BackgroundImage = My.Resources.mix2
    End Sub

    Private Sub PictureBox15_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseLeave
        PictureBox15.BackgroundImage = My.Resources.mix11
    End Sub

    Private Sub PictureBox16_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseEnter
        PictureBox16.BackgroundImage = My.Resources.btunew6
    End Sub

    Private Sub PictureBox16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseLeave
        PictureBox16.BackgroundImage = My.Resources.btunew5
    End Sub

    Private Sub PictureBox17_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseEnter
        PictureBox17.BackgroundImage = My.Resources.btureset2
    End Sub

    Private Sub PictureBox17_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseLeave
        PictureBox17.BackgroundImage = My.Resources.btureset1
    End Sub

    Private Sub PictureBox18_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseEnter
        PictureBox18.BackgroundImage = My.Resources.fasongdx7
    End Sub

    Private Sub PictureBox18_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseLeave
        PictureBox18.BackgroundImage = My.Resources.fasongdx6
    End Sub

    ''' <summary>
    ''' Clears the form for a new registration, first offering to save any pending edits.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        Dim str As MsgBoxResult
        Try
            If djnrxgbj = True Then '登记内容已修改
                Dim msgstring As String = "登记内容已修改，是否保存？"
                Dim title As String = "保存提示"
                ' AbortRetryIgnore (2) plus OkCancel (1) adds up to 3, the YesNoCancel button set:
                ' Yes saves, No discards the edits and Cancel leaves the form untouched.
                str = MsgBox(msgstring, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel + MsgBoxStyle.Information, title)
                If str = MsgBoxResult.Yes Then
                    Me.Invoke(New EventHandler(AddressOf Me.PictureBox8_Click))
                End If
                If str = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            ' Setting the controls fires their change handlers, which is why djnrxgbj is cleared
            ' only at the end.
            Me.hybhLabel.Text = ""
            Me.hymcbox.Text = ""
            Me.tzdwbox.Text = ""
            ' hysjbox receives the current time as yyyy-MM-dd HH:mm text.
            Me.hysjbox.Text = Format(Now(), "yyyy-MM-dd HH:mm")
            Me.jhrbox.Text = czy_qj
            Me.czyLabel.Text = czy_qj
            Me.tzfsbox.SelectedIndex = 0
            Me.hydzbox.Text = ""
            Me.zclgbox.Text = ""
            Me.ldhmbox.Text = ""
            Me.hynrbox.Text = ""
            Me.djrqLabel.Text = Format(Now(), "yyyy-MM-dd")
            Me.ldpsbox.Text = ""
            Me.cjrbox.Text = ""
            tmphybh = ""
            tmphymc = ""
            tmptzdw = ""
            tmphysj = ""
            tmphydz = ""
            tmptzfs = ""
            tmpzcld = ""
            tmpldhm = ""
            tmpjhr = ""
            tmphynr = ""
            tmpldps = ""
            ' tmppssj returns to the 9999-12-31 marker so the next save treats the instructions as
            ' never stamped, and curselecthybh is cleared so a reload also starts blank.
            tmppssj = "9999-12-31"
            tmpcjr = ""
            curselecthybh = ""
            Me.PictureBox7.Visible = True
            Me.PictureBox17.Visible = False
            djnrxgbj = False  '刚显示时不管登记内容是否修改，都复位一下修改标记，
        Catch ex As Exception

        End Try
        
    End Sub

    ''' <summary>
    ''' Returns one "?" per name, joined by commas, for an IN clause whose values are then bound one
    ''' by one in the same order; three names give "?,?,?".
    ''' </summary>
    Private Function czyplaceholders(ByVal names() As String) As String
        Dim marks(names.Length - 1) As String
        For i As Integer = 0 To names.Length - 1
            marks(i) = "?"
        Next i
        Return Join(marks, ",")
    End Function

    '保存新增的会议登记，自身独立地打开数据库联接保存登记内容
    Private Sub savehydj()
        ' Inserts a new registration under a number from getcurhybh, creates tasks for its
        ' participants, then offers to print; it relies on PictureBox8_Click having filled the
        ' tmp* fields first.
        Dim oleDbCommand1, oleDbCommand2 As New OleDb.OleDbCommand
        Dim result As New MsgBoxResult
        Dim tzduanxin As String
        Dim dxtzcontent As String    '短信通知内容

        Try
            ' The number comes from getcurhybh for department czybmid_qj before the insert; if the
            ' insert fails, the number is not written to the form.
            tmphybh = getcurhybh(czybmid_qj)  '获取会议编号

            conntosql()  '联接数据库
            oleDbCommand2.Connection = oleDbConnection1
            ' czrq, pssj, zfrq and xgrq are written as literals; zfrq and xgrq start at the
            ' 9999-12-31 marker, which the rest of the form reads as active or unset.
            oleDbCommand2.CommandText = "insert into dj_hydjb(hybh,czybm,czrq,hymc,tzdw,tzfs,hynr,jhr," & _
                    "ldhm,hysj,hydz,zcld,ldps,pssj,cjr,zfrq,xgrq) values(?," & czybm_qj & _
                    ",'" & tmpczrq & "',?,?,?,?,?" & _
                    ",?,?,?,?,?,'" & _
                    tmppssj & "',?,'9999-12-31','9999-12-31')"
            ' There are twelve positional parameters, in the order hybh, hymc, tzdw, tzfs, hynr,
            ' jhr, ldhm, hysj, hydz, zcld, ldps, cjr, matching the question marks left between the
            ' literals.
            oleDbCommand2.Parameters.AddWithValue("?", tmphybh & "")
            oleDbCommand2.Parameters.AddWithValue("?", tmphymc)
            oleDbCommand2.Parameters.AddWithValue("?", tmptzdw)
            oleDbCommand2.Parameters.AddWithValue("?", tmptzfs)
            oleDbCommand2.Parameters.AddWithValue("?", tmphynr)
            oleDbCommand2.Parameters.AddWithValue("?", tmpjhr)
            oleDbCommand2.Parameters.AddWithValue("?", tmpldhm)
            oleDbCommand2.Parameters.AddWithValue("?", tmphysj)
            oleDbCommand2.Parameters.AddWithValue("?", tmphydz)
            oleDbCommand2.Parameters.AddWithValue("?", tmpzcld)
            oleDbCommand2.Parameters.AddWithValue("?", tmpldps)
            oleDbCommand2.Parameters.AddWithValue("?", tmpcjr)
            oleDbCommand2.ExecuteNonQuery()
            ' The label now holds the new number, so later saves from this form update this row
            ' instead of inserting another one.
            hybhLabel.Text = tmphybh  '将当前的会议单号赋值到窗口中
            djnrxgbj = False
            writetolog(czy_qj & "新建会议登记表" & tmphybh)
            '没有其原记录插入任务
            If tmpcjr <> "" Then
                ' Tasks are built only when participants were chosen, using the same rule as the
                ' update path in PictureBox8_Click: each starts hytqsjbl hours before the meeting
                ' and ends at the meeting time.
                Dim tmphyrq As Date = CDate(tmphysj) '会议日期
                If Microsoft.VisualBasic.Right(tmphynr, 1) = "," Or Microsoft.VisualBasic.Right(tmphynr, 1) = "，" Or Microsoft.VisualBasic.Right(tmphynr, 1) = "." Or Microsoft.VisualBasic.Right(tmphynr, 1) = "。" Then
                    tmphynr = Microsoft.VisualBasic.Left(tmphynr, Len(tmphynr) - 1)
                End If
                dxtzcontent = dxtzglgs '获取短信模板格式
                dxtzcontent = Replace(dxtzcontent, "{通知单位}", tmptzdw, , , CompareMethod.Text)
                dxtzcontent = Replace(dxtzcontent, "{会议名称}", tmphymc, , , CompareMethod.Text)
                dxtzcontent = Replace(dxtzcontent, "{会议时间}", tmphysj, , , CompareMethod.Text)
                dxtzcontent = Replace(dxtzcontent, "{会议地点}", tmphydz, , , CompareMethod.Text)
                dxtzcontent = Replace(dxtzcontent, "{会议内容}", tmphynr, , , CompareMethod.Text)
                dxtzcontent = Replace(dxtzcontent, "{主持领导}", tmpzcld, , , CompareMethod.Text)

                Dim cjrlist() As String = Split(getstringczyxx(tmpcjr), "','")
                If sjklx = "sql" Then
                    tzduanxin = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq)" & _
                       " select '" & Now() & "'," & czybm_qj & ",?,a.czy,a.sjhm,?,'" & _
                       DateAdd(DateInterval.Hour, -hytqsjbl, tmphyrq) & "',?,'d',1,'9999-12-31' " & _
                       "from bm_czy a where a.czy in(" & czyplaceholders(cjrlist) & ")  and a.qybj=1 "
                End If
                If sjklx = "access" Then
                    tzduanxin = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq)" & _
                            " select  Now," & czybm_qj & ",?,a.czy,a.sjhm,?,cdate('" & _
                            DateAdd(DateInterval.Hour, -hytqsjbl, tmphyrq) & "'),cdate(?),'d',1,cdate('9999-12-31') " & _
                            "from bm_czy a where a.czy in(" & czyplaceholders(cjrlist) & ")  and a.qybj=1 "
                End If
                oleDbCommand2.Connection = oleDbConnection1
                oleDbCommand2.CommandText = tzduanxin
                oleDbCommand2.Parameters.Clear()
                oleDbCommand2.Parameters.AddWithValue("?", tmphybh & "")
                oleDbCommand2.Parameters.AddWithValue("?", dxtzcontent & "")
                oleDbCommand2.Parameters.AddWithValue("?", tmphysj)
                For Each cjrmc As String In cjrlist
                    oleDbCommand2.Parameters.AddWithValue("?", cjrmc)
                Next
                oleDbCommand2.ExecuteNonQuery()
            End If


            ' The registration and its tasks are already written at this point; answering No only
            ' skips the printing.
            result = MsgBox("登记保存成功，会议单号（" & tmphybh & "），是否接着打印？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
            If result = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The same remove-then-add pairing as in PictureBox6_Click keeps a single page handler
            ' on PrintDoc.
            RemoveHandler Me.PrintDoc.PrintPage, AddressOf PrintDocument1_PrintPage
            AddHandler Me.PrintDoc.PrintPage, AddressOf PrintDocument1_PrintPage
            Me.PrintDoc.Print()   '调用打印事件函数的 Document.Print()方法将调用打印事件函数
        Catch ex As Exception
            MsgBox("保存会议登记出错。" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")

        End Try

    End Sub

    ''' <summary>
    ''' Restores a voided registration by resetting zfrq to the 9999-12-31 marker and clearing the
    ''' voiding operator. Tasks are not touched here, but the next save rebuilds them because
    ''' zfhfhybh then holds this number.
    ''' </summary>
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        ' Cleared first so that a failed or declined restore never leaves an old number behind to
        ' force a rebuild.
        zfhfhybh = ""
        Dim sqlstr As String
        If Trim(Me.hybhLabel.Text) = "" Then '
            Exit Sub
        End If
        '恢复作废的会议，重置表示该会议作废的字段
        If sjklx = "sql" Then
            ' SQL Server gets an empty string for czybm_zf while Access gets null, and Access
            ' needs cdate for the date literal.
            sqlstr = "update dj_hydjb set zfrq= '9999-12-31' ,czybm_zf=''  " & "where hybh=?"
        End If
        If sjklx = "access" Then
            sqlstr = "update dj_hydjb set zfrq= cdate( '9999-12-31') ,czybm_zf=null  " & "where hybh=?"
        End If

        Dim str As MsgBoxResult = MsgBox("是否恢复已作废的（" & Me.hybhLabel.Text & "）会议登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
        If str = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim oleDbCommand As New OleDb.OleDbCommand
        Try
            conntosql() '打开数据库连接
            oleDbCommand.Connection = oleDbConnection1
            oleDbCommand.CommandText = sqlstr
            oleDbCommand.Parameters.AddWithValue("?", Trim(Me.hybhLabel.Text))
            oleDbCommand.ExecuteNonQuery()  '执行更新语名    
            Me.PictureBox7.Visible = True
            Me.PictureBox17.Visible = False
            ' Set only after the update has succeeded.
            zfhfhybh = Trim(Me.hybhLabel.Text)
            MsgBox("会议登记编号" & Me.hybhLabel.Text & "已恢复正常，请及时保存！", MsgBoxStyle.Information, "操作提示")
            writetolog(czy_qj & "恢复会议登记表状态为正常" & Me.hybhLabel.Text)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Queues SMS notices for the current participants in dj_dxtz: an invitation built from
    ''' dxtzglgs or, for a voided meeting, optionally a cancellation built from qxdxtzglgs. Values
    ''' come from the controls, so unsaved edits are sent as they appear.
    ''' </summary>
    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        Dim conn As New OleDb.OleDbCommand  '数据库命令
        Dim qxdxtzglgs1 As String
        qxdxtzglgs1 = ""
        Dim sqlstr As String
        Dim dxtzcontent As String '短信内容

        Try

            tmphymc = Trim(Me.hymcbox.Text)
            tmptzdw = Trim(Me.tzdwbox.Text)
            tmphysj = Trim(Me.hysjbox.Text)
            tmphydz = Trim(Me.hydzbox.Text)
            tmpzcld = Trim(Me.zclgbox.Text)
            tmphynr = Trim(Me.hynrbox.Text)
            tmpcjr = Trim(Me.cjrbox.Text)
            ' These checks run after the values are copied; an empty number or an empty
            ' participant list ends the handler without further prompts.
            If hybhLabel.Text = "" Then
                MsgBox("无当前会议单，请核对！", MsgBoxStyle.Exclamation, "提示信息")
                Exit Sub
            End If
            If tmpcjr = "" Then
                MsgBox("该会议参加人未指定。", MsgBoxStyle.Information, "提示信息")
                Exit Sub
            End If

            Dim result As MsgBoxResult
            ' For a voided record the button style 2 + 1 again gives YesNoCancel: Yes sends the
            ' invitation, No sends the cancellation text and Cancel sends nothing.
            If PictureBox17.Visible = True Then
                result = MsgBox("该会议已作废，请确认短信提示类型：" & vbCrLf & vbCrLf & "是----发送参加会议短信提醒；" _
                    & vbCrLf & "否----发送取消参加会议短信提醒；" & vbCrLf & "取消--不发送短信。", MsgBoxStyle.Exclamation + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, "提示信息")

                ' The cancellation text is prepared only on No; if it is nonempty later, it
                ' replaces the invitation.
                If result = MsgBoxResult.No Then
                    If Microsoft.VisualBasic.Right(tmphynr, 1) = "," Or Microsoft.VisualBasic.Right(tmphynr, 1) = "，" Or Microsoft.VisualBasic.Right(tmphynr, 1) = "." Or Microsoft.VisualBasic.Right(tmphynr, 1) = "。" Then
                        tmphynr = Microsoft.VisualBasic.Left(tmphynr, Len(tmphynr) - 1)
                    End If
                    qxdxtzglgs1 = qxdxtzglgs '获取取消会议短信模板格式
                    qxdxtzglgs1 = Replace(qxdxtzglgs1, "{通知单位}", tmptzdw, , , CompareMethod.Text)
                    qxdxtzglgs1 = Replace(qxdxtzglgs1, "{会议名称}", tmphymc, , , CompareMethod.Text)
                    qxdxtzglgs1 = Replace(qxdxtzglgs1, "{会议时间}", tmphysj, , , CompareMethod.Text)
                    qxdxtzglgs1 = Replace(qxdxtzglgs1, "{会议地点}", tmphydz, , , CompareMethod.Text)
                    qxdxtzglgs1 = Replace(qxdxtzglgs1, "{会议内容}", tmphynr, , , CompareMethod.Text)
                    qxdxtzglgs1 = Replace(qxdxtzglgs1, "{主持领导}", tmpzcld, , , CompareMethod.Text)
                End If

                If result = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            Else
                result = MsgBox("请确认立即发送短信给会议参加人？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "提示信息")
                If result = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            conntosql()  '联接数据库

            ' Trimming runs again for the invitation text; on the No path it already ran once
            ' before the cancellation text was built.
            If Microsoft.VisualBasic.Right(tmphynr, 1) = "," Or Microsoft.VisualBasic.Right(tmphynr, 1) = "，" Or Microsoft.VisualBasic.Right(tmphynr, 1) = "." Or Microsoft.VisualBasic.Right(tmphynr, 1) = "。" Then
                tmphynr = Microsoft.VisualBasic.Left(tmphynr, Len(tmphynr) - 1)
            End If

            dxtzcontent = dxtzglgs
            dxtzcontent = Replace(dxtzcontent, "{通知单位}", tmptzdw, , , CompareMethod.Text)
            dxtzcontent = Replace(dxtzcontent, "{会议名称}", tmphymc, , , CompareMethod.Text)
            dxtzcontent = Replace(dxtzcontent, "{会议时间}", tmphysj, , , CompareMethod.Text)
            dxtzcontent = Replace(dxtzcontent, "{会议地点}", tmphydz, , , CompareMethod.Text)
            dxtzcontent = Replace(dxtzcontent, "{会议内容}", tmphynr, , , CompareMethod.Text)
            dxtzcontent = Replace(dxtzcontent, "{主持领导}", tmpzcld, , , CompareMethod.Text)
            ' A nonempty cancellation text replaces the invitation, so a voided meeting answered
            ' with No sends only the cancellation.
            If qxdxtzglgs1 <> "" Then
                dxtzcontent = qxdxtzglgs1
            End If

            Dim cjrlist() As String = Split(getstringczyxx(tmpcjr), "','")
            If sjklx = "sql" Then
                ' Writes one row per active participant with rwid 0, an empty hybh and fszt 0;
                ' only the message and the names are bound, in that order.
                sqlstr = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt)" & _
                    " select 0,''," & czybm_qj & ",'" & Now() & "',a.czy,a.sjhm," & _
                     "?,0 from bm_czy a where a.czy in(" & czyplaceholders(cjrlist) & ")  and a.qybj=1 "
            End If
            If sjklx = "access" Then
                sqlstr = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt)" & _
                    " select 0,''," & czybm_qj & ",now,a.czy,a.sjhm," & _
                     "?,0 from bm_czy a where a.czy in(" & czyplaceholders(cjrlist) & ")  and a.qybj=1 "
            End If
            conn.Connection = oleDbConnection1
            conn.CommandText = sqlstr
            conn.Parameters.AddWithValue("?", dxtzcontent & "")
            For Each cjrmc As String In cjrlist
                conn.Parameters.AddWithValue("?", cjrmc)
            Next
            conn.ExecuteNonQuery()
            MsgBox("已发送短信给参加人。", MsgBoxStyle.Information, "发送提示")
        Catch ex As Exception
            MsgBox("发送短信出错，未生成短信通知。" & ex.Message.ToString, MsgBoxStyle.Critical, "发送提示")

        End Try
       
    End Sub

    ''' <summary>
    ''' Checks every picker item, department rows included.
    ''' </summary>
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        Try
            For i As Integer = 0 To Me.ryxzdgv.Items.Count - 1
                Me.ryxzdgv.SetItemChecked(i, True)
            Next i
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unchecks every picker item.
    ''' </summary>
    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        Try
            For i As Integer = 0 To Me.ryxzdgv.Items.Count - 1
                Me.ryxzdgv.SetItemChecked(i, False)
            Next i
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dragging the picker group box reuses the form's drag fields. The stored offset mixes screen
    ''' cursor coordinates with the box's position in the form, but MouseMove subtracts the same
    ''' offset, so the box moves by exactly the cursor's displacement.
    ''' </summary>
    Private Sub ryxzGroupBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ryxzGroupBox.MouseDown, PictureBox13.MouseDown, PictureBox12.MouseDown
        Me.drag = True
        Me.mousex = Windows.Forms.Cursor.Position.X - ryxzGroupBox.Left
        Me.mousey = Windows.Forms.Cursor.Position.Y - ryxzGroupBox.Top
    End Sub

    Private Sub ryxzGroupBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ryxzGroupBox.MouseMove, PictureBox13.MouseMove, PictureBox12.MouseMove
        If Me.drag = True Then
            Me.ryxzGroupBox.Top = Windows.Forms.Cursor.Position.Y - Me.mousey
            Me.ryxzGroupBox.Left = Windows.Forms.Cursor.Position.X - Me.mousex
        End If
    End Sub

    Private Sub ryxzGroupBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ryxzGroupBox.MouseUp, PictureBox13.MouseUp, PictureBox12.MouseUp
        Me.drag = False
    End Sub

    ''' <summary>
    ''' Pressing Enter in the form or in the listed inputs moves focus to the next tab stop,
    ''' wrapping after the last one; Asc of the Enter character is 13, the value of Keys.Enter.
    ''' </summary>
    Private Sub focusmove(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress, tzdwbox.KeyPress, tzfsbox.KeyPress, hysjbox.KeyPress, hymcbox.KeyPress, hydzbox.KeyPress, zclgbox.KeyPress, ldhmbox.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then '
            Me.SelectNextControl(CType(sender, System.Windows.Forms.Control), True, True, True, False)
        End If

    End Sub

    Private Sub PictureBox21_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseEnter
        PictureBox21.BackgroundImage = My.Resources.tuichu6
    End Sub

    Private Sub PictureBox21_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseLeave
        PictureBox21.BackgroundImage = My.Resources.tuichu5
    End Sub

    ''' <summary>
    ''' Closing goes through hydjnew_FormClosed, which offers to save pending edits.
    ''' </summary>
    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Adds or updates a contact unit in bm_lxdw, keyed by unit name and leader. An unknown pair is
    ''' inserted with the address and the ldhmbox value from the form; for a known pair only those
    ''' two fields are updated. The unit name is required.
    ''' </summary>
    Private Sub PictureBox23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        Dim sel_conn, ist_conn As New OleDb.OleDbCommand  '数据库命令
        Dim drm As OleDb.OleDbDataReader
        If Trim(Me.tzdwbox.Text) = "" Then
            MsgBox("请输入通知单位名称！")
            Exit Sub
        End If
        Dim lxdwmc, lxdwld, lxdwldrmc, lxdwdz As String
        lxdwmc = Trim(Me.tzdwbox.Text)  '联系单位名称
        lxdwld = Trim(Me.zclgbox.Text)  '联系单位领导 dwld
        lxdwldrmc = Trim(Me.ldhmbox.Text) 'lxdwldrmc
        lxdwdz = Trim(Me.hydzbox.Text)  '会议地址
        Try
            conntosql()
            sel_conn.Connection = oleDbConnection1
            sel_conn.CommandText = "select * from bm_lxdw where dwmc = ? and dwld=?"
            sel_conn.Parameters.AddWithValue("?", lxdwmc)
            sel_conn.Parameters.AddWithValue("?", lxdwld)
            drm = sel_conn.ExecuteReader()
            ' An empty leader still counts as part of the key, so a unit can have one row with no
            ' leader alongside rows with leaders.
            If drm.HasRows = False Then
                ist_conn.Connection = oleDbConnection1
                ist_conn.CommandText = "insert into bm_lxdw(dwmc,hydz,lxrsj,dwld) values(?,?,?,?)"
                ist_conn.Parameters.AddWithValue("?", lxdwmc)
                ist_conn.Parameters.AddWithValue("?", lxdwdz)
                ist_conn.Parameters.AddWithValue("?", lxdwldrmc)
                ist_conn.Parameters.AddWithValue("?", lxdwld)
                ist_conn.ExecuteNonQuery() '执行添加从fom中获取的值，添加入bm_lxdw
                writetolog(czy_qj & "新增联系单位" & lxdwmc)
                MsgBox("联系单位增加成功！", MsgBoxStyle.Information, "提示信息")
            Else
                ist_conn.Connection = oleDbConnection1
                ist_conn.CommandText = "update bm_lxdw set lxrsj=?,hydz=?   where dwmc = ? and dwld=?"
                ist_conn.Parameters.AddWithValue("?", lxdwldrmc)
                ist_conn.Parameters.AddWithValue("?", lxdwdz)
                ist_conn.Parameters.AddWithValue("?", lxdwmc)
                ist_conn.Parameters.AddWithValue("?", lxdwld)
                ist_conn.ExecuteNonQuery() '执行修改从fom中获取的值，更新bm_lxdw
                writetolog(czy_qj & "修改联系单位" & lxdwmc)
                MsgBox("联系单位修改成功！", MsgBoxStyle.Information, "提示信息")
            End If
            drm.Close()
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub


    ''' <summary>
    ''' Hands the unit text to Dialog1 through cxlxdwgjz and shows the dialog modally.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        cxlxdwgjz = Trim(Me.tzdwbox.Text)
        Dialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Scrolls the picker so the item whose trimmed text matches the selected department becomes
    ''' the top row; a selection that matches no item leaves the list where it is.
    ''' </summary>
    Private Sub bmbmbox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bmbmbox.SelectedIndexChanged
        Try
            For i As Integer = 0 To Me.ryxzdgv.Items.Count - 1
                If Trim(Me.ryxzdgv.Items.Item(i).ToString) = Trim(Me.bmbmbox.Text) Then

                    Me.ryxzdgv.TopIndex = i

                    Exit For

                End If
            Next i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills bmbmbox with active departments in px order after a "未选择" entry; selecting index 0
    ''' fires bmbmbox_SelectedIndexChanged once the list exists.
    ''' </summary>
    Private Sub getbmlist()
        Dim sel_conn As New OleDb.OleDbCommand  '数据库命令

        Dim drm As OleDb.OleDbDataReader

        Me.bmbmbox.Items.Clear()
        Try '读取部门列表到bmbmbox中
            conntosql()
            sel_conn.Connection = oleDbConnection1
            sel_conn.CommandText = "select * from bm_bm where qybj=1 order by px"
            drm = sel_conn.ExecuteReader()
            ' The placeholder holds index 0 as "no choice", so real departments start at index 1.
            Me.bmbmbox.Items.Add("未选择")
            If drm.HasRows Then
                While drm.Read()
                    Me.bmbmbox.Items.Add(drm.Item("bmmc"))
                End While
            End If
            drm.Close()
            Me.bmbmbox.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills qzbox with active groups that are either shared (gybj=1) or owned by the current
    ''' operator, after the same "未选择" entry.
    ''' </summary>
    Private Sub getqzlist()
        Dim sel_conn As New OleDb.OleDbCommand  '数据库命令
        Dim drm As OleDb.OleDbDataReader
        Me.qzbox.Items.Clear()
        Try '读取群组列表到qzbox中
            conntosql()
            sel_conn.Connection = oleDbConnection1
            sel_conn.CommandText = "select * from bm_qz where qybj=1 and (gybj=1 or czybm=" & czybm_qj & ")"
            drm = sel_conn.ExecuteReader()

            Me.qzbox.Items.Add("未选择")
            If drm.HasRows Then
                While drm.Read()
                    Me.qzbox.Items.Add(drm.Item("qzmc"))
                End While
            End If
            drm.Close()
            Me.qzbox.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches the lookup between groups and departments; setting qzbox back to index 0 when it
    ''' becomes visible resets the group choice.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Try
            If Me.CheckBox1.Checked Then
                Me.CheckBox1.Text = "群组"
                Me.qzbox.Visible = True
                Me.bmbmbox.Visible = False
                Me.qzbox.SelectedIndex = 0

            Else
                Me.CheckBox1.Text = "部门"
                Me.qzbox.Visible = False
                Me.bmbmbox.Visible = True

            End If
        Catch ex As Exception

        End Try
        

    End Sub

    ''' <summary>
    ''' Adds checks for each picker item whose trimmed text is a member name returned by getqzryxx
    ''' for the chosen group. Existing checks are kept, so choosing several groups in turn adds up
    ''' their members; an empty result ends without changes.
    ''' </summary>
    Private Sub qzbox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qzbox.SelectedIndexChanged
        Dim tmp() As String
        Dim tmpubound As Integer
        Dim qzryxx As String
        Try
            qzryxx = getqzryxx(Trim(Me.qzbox.Text))
            If qzryxx = "" Then
                Exit Sub
            End If
            tmp = Split(qzryxx, ",")
            tmpubound = tmp.GetUpperBound(0)
            For i As Integer = 0 To Me.ryxzdgv.Items.Count - 1
                For j As Integer = 0 To tmpubound
                    If Trim(Me.ryxzdgv.Items.Item(i).ToString) = Trim(tmp(j)) Then
                        Me.ryxzdgv.SetItemChecked(i, True)
                        Exit For
                    End If
                Next j
            Next i
        Catch ex As Exception

        End Try


    End Sub
End Class
