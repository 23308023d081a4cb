Imports System.IO
Imports System.Reflection
Imports Npgsql
Imports 会议管理系统

''' <summary>
''' What the tests share: fresh databases made from the schema file, the program's message boxes
''' (recorded and answered), clicks raised as a user's, and the login that every job starts behind.
''' </summary>
Public Module Harness
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next Yes/No or OK/Cancel box; Yes or OK when None.</summary>
    Public Answer As DialogResult = DialogResult.None
    Private watcher As Timer
    Private templateready As Boolean

    Public ReadOnly Property Folder As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Private Function connect(ByVal db As String) As NpgsqlConnection
        Dim b As New NpgsqlConnectionStringBuilder With {.Host = If(Environment.GetEnvironmentVariable("PGHOST"), "localhost"), .Database = db, .Pooling = False}
        Dim port As String = Environment.GetEnvironmentVariable("PGPORT")
        If Not String.IsNullOrEmpty(port) Then b.Port = CInt(port)
        Dim c As New NpgsqlConnection(b.ConnectionString)
        c.Open()
        Return c
    End Function

    ''' <summary>Runs a statement on a database (sysdb unless named) and returns the first value.</summary>
    Public Function Sql(ByVal query As String, Optional ByVal db As String = "sysdb") As Object
        Using c As NpgsqlConnection = connect(db), cmd As New NpgsqlCommand(query, c)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Rows(ByVal query As String, Optional ByVal db As String = "sysdb") As DataTable
        Using c As NpgsqlConnection = connect(db), cmd As New NpgsqlCommand(query, c)
            Dim t As New DataTable
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    ''' <summary>
    ''' Closes every window, restores the shipped sms.ini and default settings, and makes sysdb and
    ''' hyinfo anew from the schema file.
    ''' </summary>
    Public Sub Fresh()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Messages.Clear()
        Answer = DialogResult.None
        File.WriteAllText(Path.Combine(Folder, "sms.ini"), "[基本配置]" & vbLf & "数据库类型=access" & vbLf)
        Global.会议管理系统.My.MySettings.Default.Reset()
        Module1.oleDbConnection1.Close()
        Module1.sjklx = ""
        NpgsqlConnection.ClearAllPools()
        Using c As NpgsqlConnection = connect("postgres")
            If Not templateready Then
                run(c, "drop database if exists hytemplate with (force)")
                run(c, "create database hytemplate")
                Using t As NpgsqlConnection = connect("hytemplate")
                    run(t, File.ReadAllText(Path.Combine(Folder, "schema.sql")))
                End Using
                templateready = True
            End If
            For Each db As String In {"sysdb", "hyinfo"}
                run(c, "drop database if exists " & db & " with (force)")
                run(c, "create database " & db & " template hytemplate")
            Next
        End Using
        Watch()
    End Sub

    Private Sub run(ByVal c As NpgsqlConnection, ByVal query As String)
        Using cmd As New NpgsqlCommand(query, c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Answers each message box the program shows on this thread, and records its text.</summary>
    Private Sub Watch()
        If watcher IsNot Nothing Then Return
        watcher = New Timer With {.Interval = 50}
        AddHandler watcher.Tick, AddressOf answerboxes
        watcher.Start()
    End Sub

    Private Sub answerboxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim t As Type = f.GetType()
            Messages.Add(CStr(t.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            Dim buttons As MessageBoxButtons = CType(t.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
            Dim result As DialogResult = Answer
            If result = DialogResult.None Then
                result = If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
            End If
            Answer = DialogResult.None
            f.DialogResult = result
        Next
    End Sub

    ''' <summary>Lets the program's timers and events run for the given time.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim till As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < till
    End Sub

    Private Sub raise(ByVal c As Object, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Raises the control's Click event, as a click of the mouse does.</summary>
    Public Sub Click(ByVal c As Control)
        raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub DoubleClick(ByVal c As Control)
        raise(c, "OnDoubleClick", EventArgs.Empty)
    End Sub

    Public Sub PressKey(ByVal c As Control, ByVal key As Char)
        raise(c, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    ''' <summary>Starts the program's login window and logs in; returns the main window.</summary>
    Public Function Login(Optional ByVal user As String = "admin", Optional ByVal password As String = "admin") As hydjmain
        Dim f As LoginForm1 = Global.会议管理系统.My.MyProject.Forms.LoginForm1
        f.Show()
        Pump()
        f.UsernameTextBox.Text = user
        f.PasswordTextBox.Text = password
        Click(f.PictureBox1)
        Pump()
        Return Global.会议管理系统.My.MyProject.Forms.hydjmain
    End Function

    ''' <summary>Makes a cell of the grid current and raises MouseDoubleClick, as a double-click on the cell does.</summary>
    Public Sub DoubleClickCell(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal column As Integer = 1)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        raise(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
    End Sub
End Module
