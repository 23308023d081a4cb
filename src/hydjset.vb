Public Class hydjset
    ''' <summary>
    ''' Set on a mouse press over PictureBox4 and cleared on release; while it is True, mouse moves
    ''' over PictureBox4 reposition the form.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' Horizontal distance from the form's left edge to the cursor, captured at the press so the
    ''' grab point stays under the pointer while dragging.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer
    ''' <summary>
    ''' Tests the entered connection first and writes to sms.ini beside the executable only if
    ''' conntosqlok returns True. The database type goes in as "sql" or "access", the address and
    ''' user trimmed, and the password as typed. Any exception after that point is swallowed, so a
    ''' failed write shows no message.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            Dim sjklx As String
            If RadioButton1.Checked Then
                sjklx = "sql"
            Else
                sjklx = "access"
            End If
            ' A failed connection ends the handler here, so neither sms.ini nor the two settings
            ' change. The user must get a working connection before anything is saved.
            If Not conntosqlok(sjklx, Trim(sqlip.Text), Trim(sqluser.Text), sqlpwd.Text) Then
                MsgBox("保存失败！数据库无法连接，请核对！", MsgBoxStyle.Exclamation, "保存提示")
                Exit Sub
            Else
                MsgBox("数据库连接成功！", MsgBoxStyle.Exclamation, "保存提示")
            End If

            Dim inifile As String = Application.StartupPath + "\sms.ini"
            If RadioButton1.Checked Then
                WriteINI("基本配置", "数据库类型", "sql", inifile)
            Else
                WriteINI("基本配置", "数据库类型", "access", inifile)
            End If
            WriteINI("基本配置", "SQL地址", Trim(sqlip.Text), inifile)
            WriteINI("基本配置", "SQL用户", Trim(sqluser.Text), inifile)
            ' The password is stored only after passing through ascg; hydjset_Load and the import
            ' handler read it back through chg.
            WriteINI("基本配置", "SQL密码", ascg(sqlpwd.Text), inifile)
            ' At most one of RadioButton3 to RadioButton5 is expected to be checked. If none is,
            ' hyddygs keeps its previous value rather than being reset.
            If RadioButton3.Checked Then
                My.MySettings.Default("hyddygs") = 1
            End If
            If RadioButton4.Checked Then
                My.MySettings.Default("hyddygs") = 2
            End If
            If RadioButton5.Checked Then
                My.MySettings.Default("hyddygs") = 3
            End If
            ' djblckdafs takes 1 or 2 in the same way; with neither RadioButton6 nor RadioButton7
            ' checked, the stored value is left as it was.
            If RadioButton6.Checked Then
                My.MySettings.Default("djblckdafs") = 1
            End If
            If RadioButton7.Checked Then
                My.MySettings.Default("djblckdafs") = 2
            End If
            MsgBox("配置保存成功，请退出重新登录！", MsgBoxStyle.Information, "保存提示")

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form from sms.ini and the two settings. An error here is shown to the user, unlike
    ''' in the save handler.
    ''' </summary>
    Private Sub hydjset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            setwinpostion(Me)
            Dim inifile As String = Application.StartupPath + "\sms.ini"
            Dim sjklx As String
            sjklx = GetINI("基本配置", "数据库类型", "", inifile)
            ' Only the exact value "sql" selects SQL mode. A missing key returns the "" default
            ' and falls to the Access branch, with the SQL fields disabled.
            If sjklx = "sql" Then
                ' The Enabled flags are set explicitly after the radio buttons because both
                ' CheckedChanged handlers fire on any change of state, including unchecking.
                ' Whichever fires last would otherwise decide the fields' state.
                RadioButton1.Checked = True
                RadioButton2.Checked = False
                sqlip.Enabled = True
                sqluser.Enabled = True
                sqlpwd.Enabled = True
            Else
                RadioButton1.Checked = False
                RadioButton2.Checked = True
                sqlip.Enabled = False
                sqluser.Enabled = False
                sqlpwd.Enabled = False
            End If
            sqlip.Text = GetINI("基本配置", "SQL地址", "", inifile)
            sqluser.Text = GetINI("基本配置", "SQL用户", "", inifile)
            sqlpwd.Text = chg(GetINI("基本配置", "SQL密码", "", inifile))
            ' A stored value outside 1 to 3 leaves RadioButton3 to RadioButton5 as the designer
            ' set them. The same holds for djblckdafs outside 1 or 2.
            If My.MySettings.Default("hyddygs") = 1 Then
                RadioButton3.Checked = True
            End If
            If My.MySettings.Default("hyddygs") = 2 Then
                RadioButton4.Checked = True
            End If
            If My.MySettings.Default("hyddygs") = 3 Then
                RadioButton5.Checked = True
            End If
            If My.MySettings.Default("djblckdafs") = 1 Then
                RadioButton6.Checked = True
            End If
            If My.MySettings.Default("djblckdafs") = 2 Then
                RadioButton7.Checked = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when RadioButton1 becomes checked or unchecked, and always enables the fields. It never
    ''' inspects Checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        sqlip.Enabled = True
        sqluser.Enabled = True
        sqlpwd.Enabled = True
    End Sub
    ''' <summary>
    ''' Always disables the fields, even when RadioButton2 is being unchecked. The final state
    ''' therefore depends on which handler runs last.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        sqlip.Enabled = False
        sqluser.Enabled = False
        sqlpwd.Enabled = False
    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the form. For example, with Left = 100 and cursor X = 130,
    ''' mousex is 30.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        drag = True
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub
    ''' <summary>
    ''' Applies the stored offset to the new cursor position. Continuing the example, moving the
    ''' cursor to X = 200 gives Left = 170.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If drag = True Then
            Me.Top = Cursor.Position.Y - mousey
            Me.Left = Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        drag = False
    End Sub
    ''' <summary>
    ''' The MouseEnter/MouseLeave pairs only swap each button's image between a hover and a normal
    ''' resource.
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
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackgroundImage = My.Resources.save2
    End Sub
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackgroundImage = My.Resources.save1
    End Sub
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.quit2
    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.quit1
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
    End Sub
    Private Sub PictureBox5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.BackgroundImage = My.Resources.daorupeiz2
    End Sub
    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.BackgroundImage = My.Resources.daorupeiz1
    End Sub
    ''' <summary>
    ''' Loads the connection fields from a chosen INI file into the controls only. Nothing is
    ''' written to sms.ini, and hyddygs and djblckdafs are untouched until the user clicks save.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Try
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim inifile As String = OpenFileDialog1.FileName()
                Dim sjklx As String
                sjklx = GetINI("基本配置", "数据库类型", "", inifile)
                If sjklx = "sql" Then
                    RadioButton1.Checked = True
                    RadioButton2.Checked = False
                    sqlip.Enabled = True
                    sqluser.Enabled = True
                    sqlpwd.Enabled = True
                Else
                    RadioButton1.Checked = False
                    RadioButton2.Checked = True
                    sqlip.Enabled = False
                    sqluser.Enabled = False
                    sqlpwd.Enabled = False
                End If
                sqlip.Text = GetINI("基本配置", "SQL地址", "", inifile)
                sqluser.Text = GetINI("基本配置", "SQL用户", "", inifile)
                sqlpwd.Text = chg(GetINI("基本配置", "SQL密码", "", inifile))
                ' The values are still unverified at this point; the connection is only tested
                ' when PictureBox1 is clicked.
                MsgBox("配置文件导入成功，请及时保存！", MsgBoxStyle.Information, "提示信息")
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.daochupeiz2
    End Sub
    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.daochupeiz1
    End Sub
    ''' <summary>
    ''' Writes the current connection fields to a user-chosen file using the same section and keys
    ''' as sms.ini, so the file can be loaded again by PictureBox5. Unlike saving, this runs no
    ''' connection test and does not trim the address or user.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Try
            ' Suggests sms.ini as the file name; the user may still pick any path.
            SaveFileDialog1.FileName = "sms.ini"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim inifile As String = SaveFileDialog1.FileName()
                If RadioButton1.Checked Then
                    WriteINI("基本配置", "数据库类型", "sql", inifile)
                Else
                    WriteINI("基本配置", "数据库类型", "access", inifile)
                End If
                WriteINI("基本配置", "SQL地址", sqlip.Text, inifile)
                WriteINI("基本配置", "SQL用户", sqluser.Text, inifile)
                ' The password goes through ascg here as in the save handler, so an exported file
                ' reads back correctly through chg on import.
                WriteINI("基本配置", "SQL密码", ascg(sqlpwd.Text), inifile)
                MsgBox("配置文件导出成功！", MsgBoxStyle.Information, "提示信息")
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills in a local SQL connection without saving it. Checking RadioButton1 fires its handler
    ''' and enables the SQL fields.
    ''' </summary>
    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        Try
            RadioButton1.Checked = True
            ' Uses the first IPv4 address in the host's DNS entry. If the host has only IPv6
            ' addresses, sqlip keeps whatever text it already had.
            Dim localIpList As System.Net.IPAddress() = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList
            For Each ipa As System.Net.IPAddress In localIpList
                If ipa.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then

                    sqlip.Text = ipa.ToString()
                    Exit For
                End If

            Next
            ' The user and password are fixed defaults; the message asks the user to check them
            ' before saving.
            sqluser.Text = "sa"
            sqlpwd.Text = "YOUR_SA_PASSWORD"
            MsgBox("数据库配置信息已恢复为本机SQL默认连接！" & vbCrLf & "请核对修改后保存！", MsgBoxStyle.Information, "提示信息")
        Catch ex As Exception

        End Try
    End Sub
End Class
