''' <summary>
''' Shows a login window that fades in, loads message templates and database settings from sms.ini
''' into shared variables, and tests the database connection before accepting input. Load starts
''' Timer1, which raises Opacity in steps, and Timer2, which waits until the fade is complete and
''' then runs autologin once if the remember box is checked. PictureBox1_Click and autologin follow
''' the same sequence: check the clock with getsysdate, refresh the registry values, open
''' oleDbConnection1 and look up the operator in bm_czy. On a match they fill the *_qj shared
''' variables, show hydjmain and hide this form. The window position is kept in My.Settings
''' lpleft/lptop and saved on drag, on login and on close.
''' </summary>
Public Class LoginForm1
    ''' <summary>
    ''' True only between MouseDown and MouseUp on PictureBox3; MouseMove moves the form only while
    ''' it is set.
    ''' </summary>
    Private drag As Boolean
    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, captured at MouseDown. With the cursor
    ''' at (500,300) and the form at (450,280), the offset is (50,20), so a cursor at (600,350)
    ''' places the form at (550,330).
    ''' </summary>
    Private mousex, mousey As Integer
    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved values are strings converted implicitly to Integer. This runs before the Try
        ' below, so a conversion error here is not handled by that Catch.
        Me.Left = My.Settings("lpleft").ToString
        Me.Top = My.Settings("lptop").ToString

        Try
            ' Starts fully transparent so Timer1 can fade it in. The Catch below sets Opacity back
            ' to 1.0 so the form is visible behind the error message.
            Me.Opacity = 0.0
            Dim txtFilepath As String
            Dim dxgs, qxdxgs As String
            txtFilepath = Application.StartupPath & "\sms.ini"
            dxgs = GetINI("基本配置", "短信格式", "", txtFilepath)
            qxdxgs = GetINI("基本配置", "取消会议短信格式", "", txtFilepath)
            sjklx = GetINI("基本配置", "数据库类型", "", txtFilepath)
            sqlipadd = GetINI("基本配置", "SQL地址", "", txtFilepath)
            sqluserbl = GetINI("基本配置", "SQL用户", "", txtFilepath)
            ' The stored password passes through chg before it is kept in sqlpwdbl for the
            ' connection calls.
            sqlpwdbl = chg(GetINI("基本配置", "SQL密码", "", txtFilepath))
            ' Trim treats a missing or whitespace-only entry as empty, so the built-in template
            ' with {…} placeholders is used instead.
            If Trim(dxgs) = "" Then
                dxtzglgs = "{通知单位}通知：{会议时间}在{会议地点}开会,内容{会议内容}，请你参加该会议。"
            Else
                dxtzglgs = dxgs
            End If
            If Trim(qxdxgs) = "" Then
                qxdxtzglgs = "原{通知单位}定于{会议时间}在{会议地点}召开的会议已因故取消，请知照。"
            Else
                qxdxtzglgs = qxdxgs
            End If
            ' If reading or assigning this value throws, for example on text that cannot be
            ' converted, the reminder lead time falls back to 5.
            Try
                swtqtsbl = GetINI("基本配置", "事务提前提醒天数", "", txtFilepath)
            Catch ex As Exception
                swtqtsbl = 5
            End Try

            swtzglgs = GetINI("基本配置", "事务办理提醒格式", "", txtFilepath)
            qxswtzglgs = GetINI("基本配置", "取消事务提醒格式", "", txtFilepath)
            If Trim(swtzglgs) = "" Then
                swtzglgs = "事务办理提醒：你参与的{事务名称}还未办理完毕。"
            End If
            If Trim(qxswtzglgs) = "" Then
                qxswtzglgs = "事务办理提醒：你参与的{事务名称}已因故取消，请知照。"
            End If
            ' When remember-login is on, the saved name and password (passed through chg) are
            ' filled in here, and the box is checked. Timer2 later relies on this to start
            ' autologin.
            If My.Settings("zddlbj") = True Then
                UsernameTextBox.Text = Trim(My.Settings("zddlyhm"))
                PasswordTextBox.Text = chg(My.Settings("zddlmm"))
                zddlBox.Checked = True
            End If
            ' A failed connection test closes the form, so nothing further can be entered.
            If Not conntosqlok(sjklx, sqlipadd, sqluserbl, sqlpwdbl) Then
                MsgBox("数据库连接失败，系统无法登录！", MsgBoxStyle.Critical, "登录提示")
                Me.Close()
            End If
            ' Timer1 drives the fade in 100 ms steps; Timer2 checks once a second whether the fade
            ' has finished.
            Timer1.Interval = 100
            Timer1.Enabled = True
            Timer2.Interval = 1000
            Timer2.Enabled = True
        Catch ex As Exception
            Me.Opacity = 1.0
            MsgBox("登录出错，请检查配置信息。", MsgBoxStyle.Critical, "登录提示")
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the user name box moves focus forward to the next tab stop, searching nested
    ''' controls, without wrapping to the first control.
    ''' </summary>
    Private Sub focusmove(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _
            UsernameTextBox.KeyPress
        ' Character code 13 is the carriage return produced by the Enter key.
        If Asc(e.KeyChar) = 13 Then
            Call SelectNextControl(CType(sender, Control), True, True, True, False)
        End If

    End Sub

    ''' <summary>
    ''' Manual login. Timer2 is disabled first so a pending automatic login cannot start once this
    ''' click is handled.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim loginname As String = Trim(UsernameTextBox.Text)
        Dim loginpwd As String = PasswordTextBox.Text
        Dim rq As String
        Dim sqlmd As New OleDb.OleDbCommand
        Dim sdr As OleDb.OleDbDataReader
        Timer2.Enabled = False
        Try
            Call getdwxx()
            rq = getsysdate()
            ' getsysdate returns "ok" when the clocks agree; any other value is shown as the
            ' server time, and login stops.
            If rq <> "ok" Then
                MsgBox("系统时间" & Now & "与服务器时间" & rq & "不一致，请核对修改！", MsgBoxStyle.Critical, "登录提示")
            Else
                Dim regcun As Microsoft.Win32.RegistryKey
                ' Opens the per-user key as writable. If the key is absent, it is created with all
                ' four values. Otherwise each value is rewritten only when it differs, and
                ' My.Settings sydw is brought in line with dwmc.
                regcun = My.Computer.Registry.CurrentUser.OpenSubKey("Software\meetingnservice\all", True)
                If regcun Is Nothing Then
                    regcun = My.Computer.Registry.CurrentUser.CreateSubKey("Software\meetingnservice\all")
                    regcun.SetValue("sysname", "会议通知管理系统")
                    regcun.SetValue("version_client", My.Application.Info.Version.ToString)
                    regcun.SetValue("dwmc", dwmc)
                    regcun.SetValue("apppath_client", Application.StartupPath)
                Else
                    If regcun.GetValue("dwmc") <> dwmc Then
                        regcun.SetValue("dwmc", dwmc)
                    End If
                    If dwmc <> My.Settings("sydw") Then
                        My.Settings("sydw") = dwmc
                    End If
                    If regcun.GetValue("apppath_client") <> Application.StartupPath Then
                        regcun.SetValue("apppath_client", Application.StartupPath)
                    End If
                    If regcun.GetValue("version_client") <> My.Application.Info.Version.ToString Then
                        regcun.SetValue("version_client", My.Application.Info.Version.ToString)
                    End If
                End If
                ' The key is closed before the database work, so a later failure does not leave it
                ' open.
                regcun.Close()
                Call conntosql()


                ' State 1 is ConnectionState.Open; any other state ends the login here.
                If oleDbConnection1.State <> 1 Then
                    MsgBox("无法连接数据库，请检查！", MsgBoxStyle.Critical, "登陆提示")
                    Exit Sub
                End If
                sqlmd.Connection = oleDbConnection1
                ' OleDb binds ? placeholders by position, not by name, so the login name must be
                ' added before the password. Only enabled operators (qybj=1) with a matching
                ' department row in bm_bm are found.
                sqlmd.CommandText = "select a.czybm,a.czy,a.rid,b.bmid,b.bmmc from bm_czy a,bm_bm b where a.bmid=b.bmid and a.czydlm=? and a.pwd=? and a.qybj=1 "
                sqlmd.Parameters.AddWithValue("@czydlm", loginname)
                sqlmd.Parameters.AddWithValue("@pwd", loginpwd)
                sdr = sqlmd.ExecuteReader
                ' Only the first matching row is read.
                If sdr.HasRows Then
                    sdr.Read()
                    czybm_qj = sdr("czybm")
                    czy_qj = sdr("czy")
                    czybmid_qj = sdr("bmid")
                    czybmmc_qj = sdr("bmmc")
                    czyqx_qj = sdr("rid")
                    hydjmain.Visible = True
                    Call writetolog(czy_qj & "登录系统")
                    ' A checked box stores the name and the password passed through ascg. An
                    ' unchecked box clears the stored password and the flag but leaves zddlyhm as
                    ' it was.
                    If zddlBox.Checked Then
                        My.Settings("zddlbj") = True
                        My.Settings("zddlyhm") = loginname
                        My.Settings("zddlmm") = ascg(loginpwd)
                    Else
                        My.Settings("zddlbj") = False
                        My.Settings("zddlmm") = ""
                    End If
                    sdr.Close()
                    sqlmd.Dispose()
                    ' The position is saved before hiding, so the next Load restores it.
                    My.Settings("lpleft") = Me.Location.X.ToString
                    My.Settings("lptop") = Me.Location.Y.ToString
                    Me.Hide()


                Else

                    sdr.Close()
                    ' A failure for any name other than admin ends here. For admin, a second query
                    ' runs without the bm_bm join, so admin can log in even without a department
                    ' row.
                    If loginname <> "admin" Then
                        MsgBox("你输入的登录名或密码错误，请重新输入！", MsgBoxStyle.Critical, "登录提示")
                        Call writetolog(loginname & "登录失败")
                        Exit Sub
                    End If
                    sqlmd.CommandText = "select a.czybm,a.czy,a.rid,a.bmid from bm_czy a where  a.czydlm='admin' and a.pwd=? and a.qybj=1 "
                    ' Clearing is required because the two earlier parameters would otherwise
                    ' still be bound, while this query has only one placeholder.
                    sqlmd.Parameters.Clear()
                    sqlmd.Parameters.AddWithValue("@pwd", loginpwd)
                    sdr = sqlmd.ExecuteReader
                    If sdr.HasRows Then
                        sdr.Read()
                        czybm_qj = sdr("czybm")
                        czy_qj = sdr("czy")
                        ' The admin path fixes the department to 0, the department name to 管理员 and
                        ' the rid value to 1 instead of reading them from the row.
                        czybmid_qj = 0
                        czybmmc_qj = "管理员"
                        czyqx_qj = 1
                        hydjmain.Visible = True
                        If zddlBox.Checked Then
                            My.Settings("zddlbj") = True
                            My.Settings("zddlyhm") = loginname
                            My.Settings("zddlmm") = ascg(loginpwd)
                        Else
                            My.Settings("zddlbj") = False
                            My.Settings("zddlmm") = ""
                        End If
                        Call writetolog("登录系统")
                        My.Settings("lpleft") = Me.Location.X.ToString
                        My.Settings("lptop") = Me.Location.Y.ToString
                        Me.Hide()
                        sdr.Close()
                        sqlmd.Dispose()
                    Else
                        sdr.Close()
                        sqlmd.Dispose()
                        MsgBox("你输入的登录名或密码错误，请重新输入！", MsgBoxStyle.Critical, "登录提示")
                        Call writetolog(loginname & "登录失败")

                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in the sequence above ends with this one generic message.
            MsgBox("登录失败", MsgBoxStyle.Critical, "登录提示")
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same steps as PictureBox1_Click but does not disable Timer2. Timer2_Tick
    ''' disables itself before calling this, and the Enter key in the password box also calls it. A
    ''' change to one login path usually needs the same change in the other.
    ''' </summary>
    Private Sub autologin()
        Dim loginname As String = Trim(UsernameTextBox.Text)
        Dim loginpwd As String = PasswordTextBox.Text
        Dim rq As String
        Dim sqlmd As New OleDb.OleDbCommand
        Dim sdr As OleDb.OleDbDataReader
        Try
            Call getdwxx()
            rq = getsysdate()
            If rq <> "ok" Then
                MsgBox("系统时间" & Now & "与服务器时间" & rq & "不一致，请核对修改！", MsgBoxStyle.Critical, "登录提示")
            Else
                Dim regcun As Microsoft.Win32.RegistryKey
                regcun = My.Computer.Registry.CurrentUser.OpenSubKey("Software\meetingnservice\all", True)
                If regcun Is Nothing Then
                    regcun = My.Computer.Registry.CurrentUser.CreateSubKey("Software\meetingnservice\all")
                    regcun.SetValue("sysname", "会议通知管理系统")
                    regcun.SetValue("version_client", My.Application.Info.Version.ToString)
                    regcun.SetValue("dwmc", dwmc)
                    regcun.SetValue("apppath_client", Application.StartupPath)
                Else
                    If regcun.GetValue("dwmc") <> dwmc Then
                        regcun.SetValue("dwmc", dwmc)
                    End If
                    If dwmc <> My.Settings("sydw") Then
                        My.Settings("sydw") = dwmc
                    End If
                    If regcun.GetValue("apppath_client") <> Application.StartupPath Then
                        regcun.SetValue("apppath_client", Application.StartupPath)
                    End If
                    If regcun.GetValue("version_client") <> My.Application.Info.Version.ToString Then
                        regcun.SetValue("version_client", My.Application.Info.Version.ToString)
                    End If
                End If
                regcun.Close()
                Call conntosql()


                If oleDbConnection1.State <> 1 Then
                    MsgBox("无法连接数据库，请检查！", MsgBoxStyle.Critical, "登陆提示")
                    Exit Sub
                End If
                sqlmd.Connection = oleDbConnection1
                sqlmd.CommandText = "select a.czybm,a.czy,a.rid,b.bmid,b.bmmc from bm_czy a,bm_bm b where a.bmid=b.bmid and a.czydlm=? and a.pwd=? and a.qybj=1 "
                sqlmd.Parameters.AddWithValue("@czydlm", loginname)
                sqlmd.Parameters.AddWithValue("@pwd", loginpwd)
                sdr = sqlmd.ExecuteReader
                If sdr.HasRows Then
                    sdr.Read()
                    czybm_qj = sdr("czybm")
                    czy_qj = sdr("czy")
                    czybmid_qj = sdr("bmid")
                    czybmmc_qj = sdr("bmmc")
                    czyqx_qj = sdr("rid")
                    hydjmain.Visible = True
                    Call writetolog(czy_qj & "登录系统")
                    If zddlBox.Checked Then
                        My.Settings("zddlbj") = True
                        My.Settings("zddlyhm") = loginname
                        My.Settings("zddlmm") = ascg(loginpwd)
                    Else
                        My.Settings("zddlbj") = False
                        My.Settings("zddlmm") = ""
                    End If
                    sdr.Close()
                    sqlmd.Dispose()
                    My.Settings("lpleft") = Me.Location.X.ToString
                    My.Settings("lptop") = Me.Location.Y.ToString
                    Me.Hide()


                Else

                    sdr.Close()
                    If loginname <> "admin" Then
                        MsgBox("你输入的登录名或密码错误，请重新输入！", MsgBoxStyle.Critical, "登录提示")
                        Call writetolog(loginname & "登录失败")
                        Exit Sub
                    End If
                    sqlmd.CommandText = "select a.czybm,a.czy,a.rid,a.bmid from bm_czy a where  a.czydlm='admin' and a.pwd=? and a.qybj=1 "
                    sqlmd.Parameters.Clear()
                    sqlmd.Parameters.AddWithValue("@pwd", loginpwd)
                    sdr = sqlmd.ExecuteReader
                    If sdr.HasRows Then
                        sdr.Read()
                        czybm_qj = sdr("czybm")
                        czy_qj = sdr("czy")
                        czybmid_qj = 0
                        czybmmc_qj = "管理员"
                        czyqx_qj = 1
                        hydjmain.Visible = True
                        If zddlBox.Checked Then
                            My.Settings("zddlbj") = True
                            My.Settings("zddlyhm") = loginname
                            My.Settings("zddlmm") = ascg(loginpwd)
                        Else
                            My.Settings("zddlbj") = False
                            My.Settings("zddlmm") = ""
                        End If
                        Call writetolog("登录系统")
                        My.Settings("lpleft") = Me.Location.X.ToString
                        My.Settings("lptop") = Me.Location.Y.ToString
                        Me.Hide()
                        sdr.Close()
                        sqlmd.Dispose()
                    Else
                        MsgBox("你输入的登录名或密码错误，请重新输入！", MsgBoxStyle.Critical, "登录提示")
                        Call writetolog(loginname & "登录失败")
                        sdr.Close()
                        sqlmd.Dispose()

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("登录失败", MsgBoxStyle.Critical, "登录提示")
        End Try
    End Sub
    ''' <summary>
    ''' Cancel saves the current position and closes the form.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        My.Settings("lpleft") = Me.Location.X.ToString
        My.Settings("lptop") = Me.Location.Y.ToString
        Me.Close()
    End Sub
    ''' <summary>
    ''' Adds 0.1 per 100 ms tick, so the fade from 0 takes about ten ticks, roughly one second.
    ''' Form.Opacity caps at 1.0, so the Else branch stops the timer on the following tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1.0 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Records the grip offset used by MouseMove.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        drag = True
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' Each move also stores the new position, so the last dragged position survives even if the
    ''' form is later closed another way.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If drag = True Then
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
            My.Settings("lpleft") = Me.Location.X.ToString
            My.Settings("lptop") = Me.Location.Y.ToString
        End If
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' Hover images for the confirm and cancel pictures; leaving clears the background again.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackgroundImage = My.Resources.loginqueren1
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackgroundImage = Nothing
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.loginqux1
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Nothing happens while the fade is still running. Once Opacity reaches 1.0, the timer turns
    ''' itself off, so autologin is started from here at most once, and only when the remember box
    ''' is checked. With the fade ending near one second, the first or second tick triggers it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Me.Opacity < 1.0 Then

        Else
            Timer2.Enabled = False
            If zddlBox.Checked Then
                Call autologin()

            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens a web address with the system's default handler. Any failure to start it is silently
    ''' ignored.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        Try
            System.Diagnostics.Process.Start("http://www.mimedor.example")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter in the password box runs autologin directly rather than PictureBox1_Click, so Timer2
    ''' is not disabled on this path.
    ''' </summary>
    Private Sub PasswordTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordTextBox.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Call autologin()
        End If
    End Sub
End Class
