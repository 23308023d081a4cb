''' <summary>
''' The main window of a meeting-registration and SMS program. It shows a collapsible menu panel,
''' picture-box buttons and menu items that open other forms, a tray icon for restoring a hidden
''' window, and an image slideshow. On load it restores its position and menu layout from settings;
''' setrole then enables the menu items the operator's roles allow, disables the buttons tied to
''' them, and runs a registration check. Dragging PictureBox1 or PictureBox5 moves the form, along
''' with hydjlist and hydjlist2 when their dock flags are set, using offsets captured on mouse down.
''' The slideshow has showpicture fill files for one of four patterns, and Timer1 steps curimgfile
''' through that list.
''' </summary>
Public Class hydjmain
    ''' <summary>
    ''' Set between MouseDown and MouseUp on PictureBox1 or PictureBox5; MouseMove moves the form
    ''' only while it is True.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' mousex and mousey hold the cursor's offset from the form's top-left corner at mouse down, so
    ''' the form keeps the same grip point while dragged.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer
    ''' <summary>
    ''' Index of the next image in files. A value of 0 means the list was never loaded or was just
    ''' reloaded; PictureBox6_Click uses this to decide whether to call showpicture first.
    ''' </summary>
    Dim curimgfile As Integer = 0
    ''' <summary>
    ''' Filled only by showpicture and Nothing before its first call. Timer1_Tick reading
    ''' files.Count before then throws, and its catch swallows the error.
    ''' </summary>
    Dim files As ObjectModel.ReadOnlyCollection(Of String)
    ''' <summary>
    ''' Four search patterns filled in Load. imgtypelx picks the one the next showpicture uses and
    ''' wraps from 3 back to 0.
    ''' </summary>
    Dim imgtype(3) As String
    Dim imgtypelx As Integer = 0
    Dim myfolder As String
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Toggles the Panel1 menu. When it is shown, Panel3, Panel1 and Panel2 are stacked top to
        ' bottom and the form height becomes their sum. For example, heights of 30, 25 and 200
        ' give Panel1.Top 30, Panel2.Top 55 and a form height of 255.
        If Not Panel1.Visible Then
            Panel1.Visible = True
            Panel1.Top = Panel3.Height
            Panel2.Top = Panel1.Height + Panel3.Height
            Me.Height = Panel1.Height + Panel2.Height + Panel3.Height
            ' Saved so that Load rebuilds the same layout on the next start.
            My.MySettings.Default("showmenubj") = True
            ' hydjlist moves by the menu's height only when it is docked and sits below this
            ' window, so it keeps touching the bottom edge. hydjlist2 is not moved here.
            If hydjlist.Visible And dragwithhydjlist And hydjlist.Top > Me.Top Then
                hydjlist.Top = hydjlist.Top + Panel1.Height
            End If
        Else
            ' Hiding reverses the layout: Panel2 moves up under Panel3 and the form shrinks by
            ' Panel1.Height.
            Panel1.Visible = False
            Panel2.Top = Panel3.Height
            Me.Height = Panel2.Height + Panel3.Height
            My.MySettings.Default("showmenubj") = False
            ' The docked list moves back up by the same amount it moved down when the menu was
            ' shown.
            If hydjlist.Visible And dragwithhydjlist And hydjlist.Top > Me.Top Then
                hydjlist.Top = hydjlist.Top - Panel1.Height
            End If
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Only hides the window, without closing it or saving anything; double-clicking the tray
        ' icon brings it back.
        Me.Hide()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ' ShowInTaskbar is set again and WindowState is reset to Normal, so a minimized window
        ' also comes back at its normal size.
        Me.ShowInTaskbar = True
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub hydjmain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Position is stored as text, and Load assigns it back to Left and Top through implicit
        ' conversion.
        My.MySettings.Default("pleft") = Me.Location.X.ToString
        My.MySettings.Default("ptop") = Me.Location.Y.ToString
        writetolog(czy_qj + "退出系统")
        ' The tray icon goes before the program ends: Mono's finalizer cannot remove it once X is closed.
        NotifyIcon1.Dispose()
        ' LoginForm1 is closed only after this form has saved its position, logged the exit and
        ' released the tray icon.
        LoginForm1.Close()
    End Sub

    Private Sub hydjmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Appends the assembly's product version to the caption each time the form loads.
        Me.Text = Me.Text + " " + "Ver:" + Me.ProductVersion
        ' The settings hold text that is implicitly converted to Integer here, outside the Try, so
        ' a non-numeric value makes Load throw.
        Me.Left = My.MySettings.Default("pleft").ToString
        Me.Top = My.MySettings.Default("ptop").ToString
        ' Any exception below is swallowed silently. The steps after the failing one, such as
        ' filling imgtype, setting the timer interval or setrole, are then skipped with no
        ' message.
        Try
            ' Both results go into variables declared outside this class, where other forms can
            ' read them.
            hydqzbj = getcurhybhqsfs()
            xsbbmhydj = getxsbbmhydj()
            ' The collapsed layout here matches the hide branch of PictureBox4_Click; otherwise
            ' only the height is set, since the designer positions are kept.
            If My.MySettings.Default("showmenubj") = False Then
                Panel1.Visible = False
                Panel2.Top = Panel3.Height
                Me.Height = Panel2.Height + Panel3.Height
            Else
                Me.Height = Panel1.Height + Panel2.Height + Panel3.Height
            End If
            imgtype(0) = "*.jpg"
            imgtype(1) = "*.bmp"
            imgtype(2) = "*.png"
            imgtype(3) = "*.gif"
            ' 10000 ms makes each slide last 10 seconds; the mouse wheel changes this in steps of
            ' 100 ms.
            Timer1.Interval = 10000
            setrole()
            ' Status 0 is treated as running (run disabled, pause enabled) and 1 as paused,
            ' matching the codes the menu handlers pass to setprocessstatus. Any other value
            ' leaves both items as the designer set them. The status is read twice.
            If getprocessstatus() = 0 Then
                运行服务ToolStripMenuItem.Enabled = False
                暂停服务ToolStripMenuItem.Enabled = True
            End If
            If getprocessstatus() = 1 Then
                运行服务ToolStripMenuItem.Enabled = True
                暂停服务ToolStripMenuItem.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Has two independent Try blocks. A failure in the permission part shows a message and
    ''' execution still continues to the registration part.
    ''' </summary>
    Private Sub setrole()
        Dim str As String
        Dim str1 As String
        Dim str2 As String
        Dim sslen As Integer
        Dim cd1 As New OleDb.OleDbCommand
        Dim rd1 As OleDb.OleDbDataReader
        Dim prptyinfo As System.Reflection.FieldInfo
        Dim i As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim tsmenu As ToolStripMenuItem
        Dim thistype As Type = Me.GetType()
        Try
            conntosql()
            cd1.Connection = oleDbConnection1
            ' Joins modules, module-role links, roles and operators to list the modules granted to
            ' the current operator czybm_qj. The OLE DB placeholder ? is positional, so the name
            ' @czybm is only a label.
            cd1.CommandText = "select a.mkmc,a.mkxh,a.obj from xt_mk a,xt_mkroledy b,xt_role c,bm_czy d where a.mkxh=b.mkxh and b.rid=c.rid and c.rid=d.rid and d.czybm=?"
            cd1.Parameters.AddWithValue("@czybm", czybm_qj)
            rd1 = cd1.ExecuteReader
            If rd1.HasRows Then
                While rd1.Read
                    ' The obj column names a menu item. Its field is looked up with a leading
                    ' underscore, which is how Visual Basic backs WithEvents controls, and
                    ' non-public fields are included. A name with no matching field makes GetValue
                    ' fail, and the catch reports it and skips the remaining rows.
                    prptyinfo = thistype.GetField("_" & rd1!obj, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)
                    tsmenu = prptyinfo.GetValue(Me)
                    ' This loop only ever enables items. Items not returned by the query keep
                    ' whatever Enabled value they already had.
                    tsmenu.Enabled = True
                End While
            End If
            rd1.Close()

            ' Menu permissions are copied to the toolbar buttons: the meeting-registration item
            ' governs PictureBox7, 10, 11 and 13, the query item governs PictureBox8, and the SMS
            ' item governs PictureBox9.
            If 会议登记ToolStripMenuItem.Enabled = False Then
                PictureBox7.Enabled = False
                PictureBox10.Enabled = False
                PictureBox11.Enabled = False
                PictureBox13.Enabled = False
            End If
            If 登记查询ToolStripMenuItem.Enabled = False Then
                PictureBox8.Enabled = False
            End If
            If 发送短信ToolStripMenuItem.Enabled = False Then
                PictureBox9.Enabled = False
            End If
        Catch ex As Exception
            MsgBox("设置权限失败！" + ex.Message.ToString)
        End Try
        ' Registration check: a code string is built from dwmc and hfyetxsjbl with ascg and
        ' HEX_to_DEC and compared with softzcm. Any error here, including one from the division
        ' steps, only shows a message.
        Try
            i2 = Len(Trim(dwmc))
            str = ascg(dwmc)
            ' When dwmc is shorter than 3 characters after trimming, the whole check is skipped
            ' and no restriction applies.
            If Len(Trim(dwmc)) < 3 Then
                Exit Sub
            End If
            str1 = Microsoft.VisualBasic.Right(str, 4)
            i3 = i2 * HEX_to_DEC(str1)
            str1 = Microsoft.VisualBasic.Right(str, 2)
            i3 = i3 * HEX_to_DEC(str1)
            i3 = i3 + 30219540
            str = ascg(hfyetxsjbl)
            i2 = Len(str)
            str1 = Microsoft.VisualBasic.Right(str, 4)
            i3 = i3 + i2 * HEX_to_DEC(str1)
            str1 = Microsoft.VisualBasic.Right(str, 2)
            i3 = i3 + i2 * HEX_to_DEC(str1)
            i3 = i3 + 63158419
            sslen = 10
            i1 = 0
            i = i3
            For i2 = 1 To 8
                i1 = i1 + (i Mod sslen)
                sslen = sslen * 10
                i = i / 10
            Next
            i2 = (i3 Mod i1)
            i2 = i2 + i1
            str2 = Trim(Microsoft.VisualBasic.Str(i3)) + Trim(Microsoft.VisualBasic.Str(i2))
            ' Only a mismatch leads to the row-count limit below; a matching code leaves
            ' everything as setrole enabled it.
            If str2 <> softzcm Then
                Dim cd As New OleDb.OleDbCommand
                conntosql()
                cd.Connection = oleDbConnection1

                Dim s As String
                s = "select count(1) as cnt from dj_hydjb "
                cd.CommandText = s
                Dim rd As OleDb.OleDbDataReader
                Dim cnt As Integer
                rd = cd.ExecuteReader
                If rd.HasRows Then
                    rd.Read()
                    cnt = rd("cnt")
                    ' Up to 30 rows in dj_hydjb nothing changes. Above 30, the name gets a prefix,
                    ' a notice is shown, and the SMS menu item and buttons 9 and 13 are disabled.
                    If cnt > 30 Then
                        ' The prefix is written into dwmc itself, so any later reader of that
                        ' variable sees it.
                        dwmc = "【未注册】" + dwmc
                        MsgBox("你好，你正在使用的会议通知管理系统属于付费软件，" + vbCrLf + "请至网站 draletra www.mimedor.com 联系购买版权！", MsgBoxStyle.Exclamation, "注册提示")
                        发送短信ToolStripMenuItem.Enabled = False
                        PictureBox9.Enabled = False
                        PictureBox13.Enabled = False
                    End If
                End If
                rd.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try

    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown, PictureBox5.MouseDown
        drag = True
        ' The offset is taken from the screen cursor position rather than the event's coordinates,
        ' because e is relative to the picture box and not the form.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
        If hydjlist.Visible Then
            ' The names are swapped: hydjlisttop holds the X offset and hydjlistleft the Y offset.
            ' MouseMove pairs them the same way, so any change must keep both places in step; the
            ' same holds for the hydjlist2 pair.
            hydjlisttop = Windows.Forms.Cursor.Position.X - hydjlist.Left
            hydjlistleft = Windows.Forms.Cursor.Position.Y - hydjlist.Top
        End If
        If hydjlist2.Visible Then
            hydjlisttop2 = Windows.Forms.Cursor.Position.X - hydjlist2.Left
            hydjlistleft2 = Windows.Forms.Cursor.Position.Y - hydjlist2.Top
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox5.MouseMove
        If drag Then
            ' The form and each docked list are placed from the same cursor position, so they keep
            ' the spacing they had at mouse down.
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
            ' A list follows only while it is visible and its drag flag is set; the click handlers
            ' for PictureBox10 and PictureBox11 set that flag.
            If hydjlist.Visible And dragwithhydjlist Then
                hydjlist.Top = Windows.Forms.Cursor.Position.Y - hydjlistleft
                hydjlist.Left = Windows.Forms.Cursor.Position.X - hydjlisttop
            End If
            If hydjlist2.Visible And dragwithhydjlist2 Then
                hydjlist2.Top = Windows.Forms.Cursor.Position.Y - hydjlistleft2
                hydjlist2.Left = Windows.Forms.Cursor.Position.X - hydjlisttop2
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp, PictureBox5.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dragwithhydjlist = True
        If hydjlist2.Visible And hydjlist2.Top = Me.Top + Me.Height Then
            hydjlist.Visible = True
            hydjlist.Left = Me.Left
            hydjlist.Top = hydjlist2.Top + hydjlist2.Height
        Else
            hydjlist.Visible = True
            hydjlist.Left = Me.Left
            hydjlist.Top = Me.Top + Me.Height
        End If
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dragwithhydjlist2 = True
        If hydjlist.Visible And hydjlist.Top = Me.Top + Me.Height Then
            hydjlist2.Visible = True
            hydjlist2.Left = Me.Left
            hydjlist2.Top = hydjlist.Top + hydjlist.Height
        Else
            hydjlist2.Visible = True
            hydjlist2.Left = Me.Left
            hydjlist2.Top = Me.Top + Me.Height
        End If
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Hover effect: MouseEnter swaps in the highlighted background and MouseLeave restores the
        ' normal one. The same pattern repeats for each picture button below.
        PictureBox2.BackgroundImage = My.Resources.mix2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.mix11
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.BackgroundImage = My.Resources.xj4
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.BackgroundImage = My.Resources.xj3

    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.BackgroundImage = My.Resources.cx4

    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.BackgroundImage = My.Resources.cx3

    End Sub

    Private Sub PictureBox9_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseEnter
        PictureBox9.BackgroundImage = My.Resources.fs4

    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.BackgroundImage = My.Resources.fs3

    End Sub

    Private Sub PictureBox10_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.MouseEnter
        PictureBox10.BackgroundImage = My.Resources.jrdj4

    End Sub

    Private Sub PictureBox10_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.MouseLeave
        PictureBox10.BackgroundImage = My.Resources.jrdj3

    End Sub

    Private Sub PictureBox11_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseEnter
        PictureBox11.BackgroundImage = My.Resources.jrhy4

    End Sub

    Private Sub PictureBox11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseLeave
        PictureBox11.BackgroundImage = My.Resources.jrhy3

    End Sub

    Private Sub PictureBox13_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseEnter
        PictureBox13.BackgroundImage = My.Resources.js2
    End Sub

    Private Sub PictureBox13_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseLeave
        PictureBox13.BackgroundImage = My.Resources.js1
    End Sub

    ''' <summary>
    ''' Loads files for one pattern and advances to the next, so successive calls search jpg, bmp,
    ''' png, gif, then jpg again.
    ''' </summary>
    Private Sub showpicture()
        Try
            ' An empty folder setting falls back to My Documents. Every subdirectory is searched,
            ' so a large tree can take a long time on the UI thread.
            If My.MySettings.Default("tpxswjj") <> "" Then
                files = My.Computer.FileSystem.GetFiles(My.MySettings.Default("tpxswjj"), FileIO.SearchOption.SearchAllSubDirectories, imgtype(imgtypelx))
            Else
                files = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments, FileIO.SearchOption.SearchAllSubDirectories, imgtype(imgtypelx))
            End If
            ' The index advances only after GetFiles succeeds. If GetFiles throws, for example on
            ' a missing folder or denied access, files keeps its old value and the same pattern is
            ' tried on the next call.
            If imgtypelx < 3 Then
                imgtypelx = imgtypelx + 1
            Else
                imgtypelx = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the slideshow, with PictureBox12 visible while it is paused. Resuming with
    ''' curimgfile above 0 continues the current list; at 0 it loads a list first.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Try
            If Timer1.Enabled = True Then
                Timer1.Enabled = False
                PictureBox12.Visible = True
            Else
                If curimgfile > 0 Then
                    Timer1.Enabled = True
                    PictureBox12.Visible = False
                Else
                    showpicture()
                    Timer1.Enabled = True
                    PictureBox12.Visible = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each tick shows files(curimgfile) and advances the index. At the end of the list the tick
    ''' shows nothing and instead loads the next pattern's list. For example, with 3 jpg files,
    ''' ticks show indexes 0, 1 and 2, and the fourth tick loads the bmp list.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If curimgfile < files.Count Then
                ' If a file cannot be loaded, the exception fires before the index advances, so
                ' the same file is tried again on the next tick.
                PictureBox6.Image = Image.FromFile(files(curimgfile))
                PictureBox6.Refresh()
                curimgfile = curimgfile + 1
            Else
                showpicture()
                curimgfile = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.DoubleClick
        ' The path is saved whatever button closes the dialog. An empty path makes showpicture
        ' fall back to My Documents.
        FolderBrowserDialog1.ShowDialog()
        myfolder = FolderBrowserDialog1.SelectedPath()
        My.MySettings.Default("tpxswjj") = myfolder
    End Sub

    Private Sub PictureBox6_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseWheel, Me.MouseWheel
        Try
            ' Wheel up adds 100 ms. Wheel down subtracts 100 ms only while the interval is at
            ' least 150, so starting from 10000 the interval bottoms out at 100 (200 passes the
            ' test, 100 does not).
            If e.Delta > 0 Then
                Timer1.Interval = Timer1.Interval + 100
            Else
                If Timer1.Interval >= 150 Then
                    Timer1.Interval = Timer1.Interval - 100
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Try
            ' The selection is cleared before the form opens. Setting djblckdafs = 1 reuses the
            ' default hydjnew instance, closing and reopening it if it is shown; any other value
            ' opens a new independent instance on each click. The meeting-registration menu item
            ' below does the same thing.
            curselecthybh = ""
            If My.MySettings.Default("djblckdafs") = 1 Then
                If hydjnew.Visible = True Then
                    hydjnew.Close()
                End If
                hydjnew.Visible = True
            Else
                Dim myhydjnew As New hydjnew
                myhydjnew.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        hydjlistmainxg.Visible = True
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        hydjsms.Visible = True
    End Sub

    Private Sub PictureBox10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ' The list is closed first so that it reopens fresh. It docks under hydjlist2 when
        ' hydjlist2 is visible and sits exactly at this form's bottom edge, otherwise directly
        ' under this form. For example, a form with Top 100 and Height 255 puts it at Top 355.
        If hydjlist.Visible Then
            hydjlist.Close()
        End If
        dragwithhydjlist = True

        If hydjlist2.Visible And hydjlist2.Top = Me.Top + Me.Height Then
            hydjlist.Visible = True
            hydjlist.Left = Me.Left
            hydjlist.Top = hydjlist2.Top + hydjlist2.Height
        Else
            hydjlist.Visible = True
            hydjlist.Left = Me.Left
            hydjlist.Top = Me.Top + Me.Height
        End If
    End Sub

    Private Sub PictureBox11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' This mirrors PictureBox10_Click_1 with the roles of the two lists swapped.
        If hydjlist2.Visible Then
            hydjlist2.Close()
        End If
        dragwithhydjlist2 = True

        If hydjlist.Visible And hydjlist.Top = Me.Top + Me.Height Then
            hydjlist2.Visible = True
            hydjlist2.Left = Me.Left
            hydjlist2.Top = hydjlist.Top + hydjlist.Height
        Else
            hydjlist2.Visible = True
            hydjlist2.Left = Me.Left
            hydjlist2.Top = Me.Top + Me.Height
        End If
    End Sub

    ''' <summary>
    ''' Most menu handlers below set Visible on a form's default instance; an already open form
    ''' simply stays open.
    ''' </summary>
    Private Sub 参数设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参数设置ToolStripMenuItem.Click
        hydjset.Visible = True
    End Sub

    Private Sub 操作员设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作员设置ToolStripMenuItem.Click
        czyset.Visible = True
    End Sub

    Private Sub 部门设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部门设置ToolStripMenuItem.Click
        bmset.Visible = True
    End Sub

    Private Sub 人员设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 人员设置ToolStripMenuItem.Click
        userset.Visible = True
    End Sub

    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        ' Closing raises FormClosed, which saves the position and writes the exit log, unlike the
        ' hide button.
        Me.Close()
    End Sub

    Private Sub 会议登记ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会议登记ToolStripMenuItem.Click
        Try
            curselecthybh = ""
            If My.MySettings.Default("djblckdafs") = 1 Then
                If hydjnew.Visible = True Then
                    hydjnew.Close()
                End If
                hydjnew.Visible = True
            Else
                Dim myhydjnew As New hydjnew
                myhydjnew.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 登记查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登记查询ToolStripMenuItem.Click
        hydjlistmainxg.Visible = True
    End Sub

    Private Sub 发送短信ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 发送短信ToolStripMenuItem.Click
        hydjsms.Visible = True
    End Sub

    Private Sub 余额查询ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 余额查询ToolStripMenuItem.Click
        chaxunyuee.Visible = True
    End Sub

    Private Sub 短信发送管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 短信发送管理ToolStripMenuItem.Click
        mangersms.Visible = True
    End Sub

    Private Sub 会议登记清册ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会议登记清册ToolStripMenuItem.Click
        hydjlistmain.Visible = True
    End Sub


    Private Sub 短信发送清册ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 短信发送清册ToolStripMenuItem.Click
        dxfsbb.Visible = True
    End Sub

    Private Sub 系统日志ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统日志ToolStripMenuItem.Click
        syslog.Visible = True
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于ToolStripMenuItem.Click
        AboutBox1.Visible = True
    End Sub

    Private Sub 定时任务管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 定时任务管理ToolStripMenuItem.Click
        mangertask.Visible = True
    End Sub

    Private Sub 运行服务ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 运行服务ToolStripMenuItem.Click
        运行服务ToolStripMenuItem.Enabled = False
        暂停服务ToolStripMenuItem.Enabled = True
        setprocessstatus(0)
    End Sub

    Private Sub 暂停服务ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 暂停服务ToolStripMenuItem.Click
        运行服务ToolStripMenuItem.Enabled = True
        暂停服务ToolStripMenuItem.Enabled = False
        setprocessstatus(1)
    End Sub

    Private Sub 短信接收清册ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 短信接收清册ToolStripMenuItem.Click
        dxjsbb.Visible = True
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        bmryxxdr.Visible = True
    End Sub

    Private Sub 人员关联设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 人员关联设置ToolStripMenuItem.Click
        czyglsz.Visible = True
    End Sub

    Private Sub 操作说明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作说明ToolStripMenuItem.Click
        Dim helpFile As String
        ' The help file is expected next to the executable, and the path is joined with a
        ' backslash separator.
        helpFile = Application.StartupPath + "\会议登记管理系统帮助.chm"
        Help.ShowHelp(Me, helpFile)
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        dxjsjk.Visible = True
    End Sub

    Private Sub 生日短信发送ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 生日短信发送ToolStripMenuItem.Click
        hydjsmsbirthday.Visible = True
    End Sub

    ''' <summary>
    ''' Another exit path that goes through FormClosed, so the position is saved and the exit is
    ''' logged as well.
    ''' </summary>
    Private Sub quitme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitme.Click
        Me.Close()
    End Sub

    Private Sub 人员群组设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 人员群组设置ToolStripMenuItem.Click
        qunzuset.Visible = True
    End Sub

    Private Sub 批量导入发送ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量导入发送ToolStripMenuItem.Click
        dxdr.Visible = True
    End Sub

    Private Sub 事务录入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事务录入ToolStripMenuItem.Click
        shiwuchuli.Visible = True
    End Sub

    Private Sub 会议单格式设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会议单格式设置ToolStripMenuItem.Click
        hydjprntest1.Visible = True
    End Sub

    Private Sub 事务单格式设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事务单格式设置ToolStripMenuItem.Click
        shiwudanprn1.Visible = True
    End Sub

    Private Sub 事务处理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事务处理ToolStripMenuItem.Click
        shiwuchulixg.Visible = True
    End Sub

    Private Sub 事务类型设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事务类型设置ToolStripMenuItem.Click
        swlxset.Visible = True
    End Sub

    Private Sub 事务类型ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事务类型ToolStripMenuItem.Click
        shiwuchulibl1.Visible = True
    End Sub

    Private Sub 事务登记清册ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事务登记清册ToolStripMenuItem.Click
        shiwuchulicxbb.Visible = True
    End Sub

    Private Sub 权限设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 权限设置ToolStripMenuItem.Click
        roleset.Visible = True
    End Sub

End Class
