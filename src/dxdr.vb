' Loads a worksheet from an Excel file into a grid and inserts its rows as records in database
' tables. Picking a file fills DataGridView1 from the first sheet and lists every sheet in
' ComboBox1. Choosing a sheet there reloads the grid from the path kept in tmpFilePath. The
' header-promotion button can turn the first data row into column headers, which the send button
' needs before it can find its three named columns. The send button then writes one record per
' valid grid row, either into dj_dxtz at once or into dj_task with a one-hour window, depending on
' which radio button is checked.
Imports System.Data.OleDb
Imports System.Drawing.Color

Public Class dxdr
    ''' <summary>
    ''' Set by MouseDown on PictureBox5 and cleared by its MouseUp; MouseMove repositions the form
    ''' only while it is True.
    ''' </summary>
    Private drag As Boolean
    ''' <summary>
    ''' Cursor offset from the form's top-left corner, captured at MouseDown so the form keeps the
    ''' same grip point while it is dragged.
    ''' </summary>
    Private mousex As Integer
    Private mousey As Integer
    ''' <summary>
    ''' Path of the last chosen workbook; ComboBox1_SelectedIndexChanged reopens this path, so
    ''' switching sheets depends on PictureBox1 having set it first.
    ''' </summary>
    Dim tmpFilePath As String
    Dim SheetName As String

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the connection string from the file extension, reads the first table the provider
    ''' reports, and refills both the sheet list and the grid. The path is stored before connecting,
    ''' so it stays set even if opening the file fails.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        Try
            If Me.OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then
                Exit Sub
            End If
            tmpFilePath = OpenFileDialog1.FileName '取得文件路径
            TextBox1.Text = tmpFilePath

            ' Cleared here, so the If below always runs and every file pick rebuilds the sheet
            ' list.
            SheetName = ""
            Dim strConnect As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & tmpFilePath & ";Extended Properties='Excel 8.0; HDR=yes; IMEX=1'" '"HDR=NO"表示工作表中的第一行不是标题行 每一列默认为F1,F2...
            strConnect = "Provider=Microsoft.Ace.OleDb.12.0;data source=" & tmpFilePath & ";Extended Properties='Excel 12.0; HDR=NO; IMEX=1'"  '"HDR=NO"表示工作表中的第一行不是标题行 每一列默认为F1,F2...
            ' For book.xls the last three characters are xls, giving Jet with HDR=yes. For
            ' book.xlsx they are lsx, so only the next line matches and ACE with HDR=NO applies.
            ' Any other ending keeps the ACE string set just above.
            If Microsoft.VisualBasic.Right(Trim(tmpFilePath), 3) = "xls" Then strConnect = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & tmpFilePath & ";Extended Properties='Excel 8.0; HDR=yes; IMEX=1'"  '"HDR=NO"表示工作表中的第一行不是标题行 每一列默认为F1,F2...
            If Microsoft.VisualBasic.Right(Trim(tmpFilePath), 4) = "xlsx" Then strConnect = "Provider=Microsoft.Ace.OleDb.12.0;data source=" & tmpFilePath & ";Extended Properties='Excel 12.0; HDR=NO; IMEX=1'"  '"HDR=NO"表示工作表中的第一行不是标题行 每一列默认为F1,F2...

            ' The Using block disposes the connection even when Open or Fill throws.
            Using Ole2007Conn As New OleDbConnection(strConnect)
                Ole2007Conn.Open()

                If SheetName = "" Then
                    ' 取得EXCEC文档里所有的表  
                    SheetName = Ole2007Conn.GetSchema("tables").Rows(0).Item(2).ToString
                    Me.ComboBox1.Items.Clear()
                    ' The placeholder entry goes first so that selecting it makes
                    ' ComboBox1_SelectedIndexChanged load nothing.
                    Me.ComboBox1.Items.Add("无选择")
                    Me.ComboBox1.Text = "无选择"
                    For I As Integer = 0 To Ole2007Conn.GetSchema("tables").Rows.Count - 1
                        Me.ComboBox1.Items.Add(Ole2007Conn.GetSchema("tables").Rows(I).Item(2).ToString)
                    Next
                End If

                Dim ds As New DataSet
                ' Excel sheet names usually end in a dollar sign, so a name like Sheet1$ becomes
                ' SELECT * FROM [Sheet1$]. The brackets allow spaces in the name.
                Dim dataadapter2007 As New OleDbDataAdapter(String.Format("SELECT * FROM [{0}]", SheetName), Ole2007Conn)
                dataadapter2007.Fill(ds, SheetName)
                Ole2007Conn.Close()

                ' The fresh DataSet holds only the filled table, so Tables(0) is that table.
                ' PictureBox7_Click later casts this DataSource back to DataTable.
                Me.DataGridView1.DataSource = ds.Tables(0)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
        End Try

    End Sub

    ''' <summary>
    ''' Checks that there is data and that the three required headers exist, asks for confirmation,
    ''' and connects through conntosql. It then inserts one record per qualifying grid row in the
    ''' mode the radio buttons select.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.Click
        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox("无导入短信数据，请确认。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示信息")
            Exit Sub
        End If

        Dim i As Integer, j As Integer = 0
        ' j counts header matches, and fewer than three blocks sending. After an HDR=NO load the
        ' headers are F1, F2 and so on, so this check fails until PictureBox7 promotes the first
        ' row.
        For i = 0 To DataGridView1.Columns.Count - 1
            If Trim(DataGridView1.Columns(i).HeaderText) = "姓名" Then j = j + 1
            If Trim(DataGridView1.Columns(i).HeaderText) = "手机号码" Then j = j + 1
            If Trim(DataGridView1.Columns(i).HeaderText) = "短信内容" Then j = j + 1
        Next
        If j < 3 Then
            MsgBox("请确认标题行有 姓名、手机号码、短信内容 三个字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示信息")
            Exit Sub
        End If


        Dim t As MsgBoxResult = MsgBox("是否确认发送？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "发送提示")
        If t = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim cmd As New OleDb.OleDbCommand '创建命令
        Try
            Call conntosql()
            ' The one command object is reused for every row; only its text and parameters change.
            cmd.Connection = oleDbConnection1
            Dim sjr As String, sjhm As String, dxnr As String, dxsql As String, j1 As Integer
            If RadioButton1.Checked = True Then
                Try
                    For i = 0 To DataGridView1.RowCount - 1
                        sjr = ""
                        sjhm = ""
                        dxnr = ""
                        ' Each row is read by header name, so column order in the sheet does not
                        ' matter. If a header appears twice, the later column wins.
                        For j1 = 0 To DataGridView1.Columns.Count - 1 '如果列名等于“姓名”，则取该列保存
                            If Trim(DataGridView1.Columns(j1).HeaderText) = "姓名" Then sjr = Trim(Convert.ToString(DataGridView1.Rows.Item(i).Cells(j1).Value))
                            If Trim(DataGridView1.Columns(j1).HeaderText) = "手机号码" Then sjhm = Trim(Convert.ToString(DataGridView1.Rows.Item(i).Cells(j1).Value))
                            If Trim(DataGridView1.Columns(j1).HeaderText) = "短信内容" Then dxnr = Trim(Convert.ToString(DataGridView1.Rows.Item(i).Cells(j1).Value))
                        Next
                        ' A blank field is filled from the other one through getczytel, with mode
                        ' 1 taking the first value and mode 2 the number. A name that stays blank
                        ' becomes the literal on the next lines, so a row with only a number can
                        ' still pass.
                        If sjr <> "" And sjhm = "" Then sjhm = getczytel(sjr, 1)
                        If sjr = "" And sjhm <> "" Then
                            sjr = getczytel(sjhm, 2)
                            If sjr = "" Then sjr = "未知"
                        End If

                        ' Rows failing this gate are skipped without a message and keep their
                        ' colour. For example, 12345678901 passes, while a 10-digit value or an
                        ' 11-character value containing letters does not.
                        If sjr <> "" And sjhm <> "" And dxnr <> "" And Len(sjhm) = 11 And IsNumeric(sjhm) Then
                            If sjklx = "sql" Then
                                ' The sql variant embeds the client's current time as a quoted
                                ' string, while the access variant uses the database's own now
                                ' function.
                                dxsql = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt,xsbj) values(0,''," & czybm_qj & ",'" & Now & "',?,?,?,0,1)"
                            End If
                            If sjklx = "access" Then
                                dxsql = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt,xsbj) values(0,''," & czybm_qj & ",now,?,?,?,0,1)"
                            End If

                            cmd.CommandText = dxsql
                            ' OleDb binds ? placeholders by position, not by name, so the three
                            ' AddWithValue calls must stay in the order jsr, jsrsj, dxnr. Clear
                            ' drops the previous row's values.
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@jsr", sjr)
                            cmd.Parameters.AddWithValue("@jsrsj", sjhm)
                            cmd.Parameters.AddWithValue("@dxnr", dxnr)
                            cmd.ExecuteNonQuery()
                            ' The colour marks rows that were inserted, so after an error the user
                            ' can see where the loop stopped.
                            Me.DataGridView1.Rows.Item(i).DefaultCellStyle.ForeColor = Color.SkyBlue
                        End If
                    Next
                    ' Shown after the loop even when every row was skipped by the gate.
                    MsgBox("短信发送成功。")
                Catch ex As Exception
                    ' A failure stops the remaining rows; rows already executed are not undone
                    ' here.
                    MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
                End Try
            End If

            ' Scheduled mode reads rows and applies the gate in the same way, but writes to
            ' dj_task with start and end times taken from zzsjbox.
            If RadioButton2.Checked = True Then
                Try
                    For i = 0 To DataGridView1.RowCount - 1
                        sjr = ""
                        sjhm = ""
                        dxnr = ""
                        For j1 = 0 To DataGridView1.Columns.Count - 1 '如果列名等于“姓名”，则取该列保存
                            If Trim(DataGridView1.Columns(j1).HeaderText) = "姓名" Then sjr = Trim(Convert.ToString(DataGridView1.Rows.Item(i).Cells(j1).Value))
                            If Trim(DataGridView1.Columns(j1).HeaderText) = "手机号码" Then sjhm = Trim(Convert.ToString(DataGridView1.Rows.Item(i).Cells(j1).Value))
                            If Trim(DataGridView1.Columns(j1).HeaderText) = "短信内容" Then dxnr = Trim(Convert.ToString(DataGridView1.Rows.Item(i).Cells(j1).Value))
                        Next
                        If sjr <> "" And sjhm = "" Then sjhm = getczytel(sjr, 1)
                        If sjr = "" And sjhm <> "" Then
                            sjr = getczytel(sjhm, 2)
                            If sjr = "" Then sjr = "未知"
                        End If

                        If sjr <> "" And sjhm <> "" And dxnr <> "" And Len(sjhm) = 11 And IsNumeric(sjhm) Then
                            Dim sqsj As String = Trim(zzsjbox.Text)
                            ' CDate parses the box text and DateAdd adds one hour, so a start of
                            ' 08:00 gives an end of 09:00. Unparsable text throws into the Catch
                            ' below before this row is inserted.
                            Dim sqjssj As String = DateAdd(DateInterval.Hour, 1, CDate(zzsjbox.Text))
                            If sjklx = "sql" Then
                                dxsql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq,xsbj) values('" & Now & "'," & czybm_qj & ",'',?,?,?,'" & sqsj & "','" & sqjssj & "','d',1,'9999-12-31',1)"
                            End If
                            If sjklx = "access" Then
                                dxsql = "insert into dj_task(czrq,czybm,hybh,rwdx,rwdx_sj,rwmc,qsrq,zzrq,jgfs,jgz,zfrq,xsbj) values(Now," & czybm_qj & ",'',?,?,?,cdate('" & sqsj & "'),cdate('" & sqjssj & "'),'d',1,cdate('9999-12-31'),1)"
                            End If

                            cmd.CommandText = dxsql
                            cmd.Parameters.Clear()
                            ' Positional binding again: rwdx, rwdx_sj and rwmc must follow the
                            ' order of the question marks.
                            cmd.Parameters.AddWithValue("@rwdx", sjr)
                            cmd.Parameters.AddWithValue("@rwdx_sj", sjhm)
                            cmd.Parameters.AddWithValue("@rwmc", dxnr)
                            cmd.ExecuteNonQuery()
                            Me.DataGridView1.Rows.Item(i).DefaultCellStyle.ForeColor = Color.SkyBlue
                        End If
                    Next
                    MsgBox("短信发送成功。")
                Catch ex As Exception
                    MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' The hover handlers swap each image button between a highlighted and a normal picture and
    ''' change nothing else.
    ''' </summary>
    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox4_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.MouseEnter
        PictureBox4.BackgroundImage = My.Resources.mix2
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.BackgroundImage = My.Resources.mix11
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.daoru2
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.daoru1
    End Sub

    Private Sub PictureBox6_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.BackgroundImage = My.Resources.tuichu8
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.BackgroundImage = My.Resources.tuichu7
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackgroundImage = My.Resources.openfile2
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackgroundImage = My.Resources.openfile1
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox6 both close the form.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The form starts fully transparent. Timer1 raises opacity by 0.1 every 100 ms, so the form
    ''' fades in over about ten ticks, roughly one second.
    ''' </summary>
    Private Sub bmryxxdr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setwinpostion(Me)
        Me.Opacity = 0.0
        Me.Timer1.Interval = 100
        Me.Timer1.Enabled = True
        Me.ComboBox1.Text = "无选择"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer stops once opacity is no longer below 1.0, so later ticks do nothing.
        If Me.Opacity < 1.0 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Me.Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        drag = True
        ' For example, a cursor at x 300 with the form's left edge at 250 stores 50. Moving the
        ' cursor to 400 then puts the form at 350.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        drag = False
    End Sub

    ''' <summary>
    ''' Reloads the grid from the chosen sheet of the file at tmpFilePath; the placeholder entry is
    ''' ignored.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Any failure while switching sheets is reported, and the grid keeps whatever it showed
            ' before.
            If Me.ComboBox1.Text <> "无选择" Then
                Dim strConnect As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & tmpFilePath & ";Extended Properties='Excel 8.0; HDR=yes; IMEX=1'" '"HDR=NO"表示工作表中的第一行不是标题行 每一列默认为F1,F2...
                ' Here only an xlsx ending switches to ACE with HDR=NO. Every other ending,
                ' including xls, uses Jet with HDR=yes, so whether the first row becomes headers
                ' depends on the extension.
                If Microsoft.VisualBasic.Right(Trim(tmpFilePath), 4) = "xlsx" Then strConnect = "Provider=Microsoft.Ace.OleDb.12.0;data source=" & tmpFilePath & ";Extended Properties='Excel 12.0; HDR=NO; IMEX=1'"
                Using Ole2007Conn As New OleDbConnection(strConnect)
                    Ole2007Conn.Open()

                    Dim ds As New DataSet
                    ' The combo text is used as the table name, so it must match a name from the
                    ' schema list, such as Sheet1$.
                    Dim dataadapter2007 As New OleDbDataAdapter(String.Format("SELECT * FROM [{0}]", Trim(Me.ComboBox1.Text)), Ole2007Conn)
                    dataadapter2007.Fill(ds, Trim(Me.ComboBox1.Text))
                    Ole2007Conn.Close()

                    Me.DataGridView1.DataSource = ds.Tables(0)
                End Using

            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示信息")
        End Try
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' zzsjbox is enabled only in scheduled mode, the one branch of PictureBox2_Click that
        ' reads it. Each handler acts only when its own button becomes checked.
        If RadioButton2.Checked = True Then
            zzsjbox.Enabled = True
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            zzsjbox.Enabled = False
        End If
    End Sub

    Private Sub PictureBox7_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.BackgroundImage = My.Resources.fangx10
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.BackgroundImage = My.Resources.fangx1
    End Sub

    '标题行上移——将导入的第一行数据作为标题行
    Private Sub PictureBox7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox7.Click
        ' Copies row 0's values into each column's Name and HeaderText, then deletes that row from
        ' the bound DataTable so it is not sent as data. This lets an HDR=NO load pass the header
        ' check in PictureBox2_Click. A null cell or an empty grid throws, and the empty Catch
        ' hides it, possibly after some columns were already renamed.
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).Name = DataGridView1.Rows(0).Cells(i).Value.ToString
                DataGridView1.Columns(i).HeaderText = DataGridView1.Rows(0).Cells(i).Value.ToString
            Next
            CType(DataGridView1.DataSource, DataTable).Rows.RemoveAt(0)
        Catch ex As Exception

        End Try


    End Sub

End Class
