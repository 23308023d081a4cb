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
    Private ReadOnly answered As New List(Of Form)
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
        ' Answered message boxes go first, newest first, while the windows that own them live.
        For i As Integer = answered.Count - 1 To 0 Step -1
            answered(i).Dispose()
        Next
        answered.Clear()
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
            ' A box left to its finalizer would reach into its owner, whose font may be gone.
            GC.SuppressFinalize(f)
            answered.Add(f)
        Next
    End Sub

    ''' <summary>The program's default form instances.</summary>
    Friend ReadOnly Property Forms As Global.会议管理系统.My.MyProject.MyForms
        Get
            Return Global.会议管理系统.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Lets the program's timers and events run for the given time.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim till As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < till
    End Sub

    ''' <summary>Raises one of the On… methods of a control or component, as the user's action does.</summary>
    Public Sub raise(ByVal c As Object, ByVal name As String, ByVal e As EventArgs)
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

    ''' <summary>Makes a cell of the grid current and raises CellClick, as a click on the cell does.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal column As Integer = 0)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        raise(grid, "OnCellClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    ''' <summary>Raises the control's MouseDoubleClick with the left button, as a double-click on a grid row does.</summary>
    Public Sub MouseDoubleClick(ByVal c As Control)
        raise(c, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
    End Sub

    Public PreviewPages As New List(Of Image)
    Private WithEvents previewcatcher As Timer

    ''' <summary>Arms a catch for the next print preview: once drawn, its pages go to PreviewPages and it closes.</summary>
    Public Sub CatchPreview()
        PreviewPages.Clear()
        previewcatcher = New Timer With {.Interval = 100}
        previewcatcher.Start()
    End Sub

    Private Sub previewcatcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles previewcatcher.Tick
        For Each d As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog)().ToList()
            Dim pages As Printing.PreviewPageInfo() = CType(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d.PrintPreviewControl), Printing.PreviewPageInfo())
            If Not d.Visible OrElse pages Is Nothing Then Continue For
            PreviewPages.AddRange(pages.Select(Function(p) CType(New Bitmap(p.Image), Image)))
            previewcatcher.Stop()
            d.Close()
        Next
    End Sub

    ''' <summary>Drags the control with the left mouse button by dx, dy pixels: down, move, up.</summary>
    Public Sub Drag(ByVal c As Control, ByVal dx As Integer, ByVal dy As Integer)
        raise(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        raise(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5 + dx, 5 + dy, 0))
        raise(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5 + dx, 5 + dy, 0))
    End Sub

    ''' <summary>Answers the dialog's next ShowDialog as a user does: the path into its file name box (or the folder picked), then its OK button.</summary>
    Public Sub AnswerDialog(ByVal dialog As CommonDialog, ByVal path As String)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                Dim form As Form = CType(GetType(CommonDialog).GetField("form", flags).GetValue(dialog), Form)
                If form Is Nothing OrElse Not form.Visible Then Return
                t.Dispose()
                If TypeOf dialog Is FolderBrowserDialog Then
                    CType(dialog, FolderBrowserDialog).SelectedPath = path
                    Click(CType(GetType(FolderBrowserDialog).GetField("okButton", flags).GetValue(dialog), Button))
                Else
                    CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
                    Click(CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button))
                End If
            End Sub
        t.Start()
    End Sub

    ''' <summary>Points sms.ini at the local server in SQL Server mode, as 参数设置 writes it.</summary>
    Public Sub SqlServerMode()
        Dim ini As String = Folder & "\sms.ini"
        Module1.WriteINI("基本配置", "数据库类型", "sql", ini)
        Module1.WriteINI("基本配置", "SQL地址", "localhost", ini)
        Module1.WriteINI("基本配置", "SQL用户", "hy", ini)
        Module1.WriteINI("基本配置", "SQL密码", Module1.ascg("hy"), ini)
    End Sub

    ''' <summary>Makes a cell of the grid current and raises MouseDoubleClick, as a double-click on the cell does.</summary>
    Public Sub DoubleClickCell(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal column As Integer = 1)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        MouseDoubleClick(grid)
    End Sub

    ''' <summary>
    ''' Runs the print, which goes to the default printer (CUPS-PDF), and returns the first page of the
    ''' PDF that holds the text, as pdftoppm draws it at 100 dpi (a hundredth of an inch a pixel).
    ''' CUPS-PDF writes a root job's PDF into /root/PDF (Out in /etc/cups/cups-pdf.conf).
    ''' </summary>
    Public Function PrintedPage(ByVal text As String, ByVal print As Action) As Bitmap
        Dim pdfs As Func(Of String()) = Function() {"/root/PDF", "/var/spool/cups-pdf/ANONYMOUS"}.Where(AddressOf Directory.Exists).SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).ToArray()
        Dim before As String() = pdfs()
        print()
        Dim till As Date = Now.AddSeconds(60)
        Do While Now < till
            Pump(500)
            For Each pdf As String In pdfs().Except(before).Where(Function(f) File.GetLastWriteTime(f) < Now.AddSeconds(-1))
                Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                If Not p.StandardOutput.ReadToEnd().Contains(text) Then Continue For
                Dim png As String = Path.Combine(Folder, "printed")
                Process.Start("pdftoppm", "-r 100 -png -singlefile """ & pdf & """ """ & png & """").WaitForExit()
                Return New Bitmap(png & ".png")
            Next
        Loop
        Return Nothing
    End Function
End Module
