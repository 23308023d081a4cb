' Shows the stored phone-bill balance and lets the user queue a balance-query text message. A
' one-second timer then counts down from 80 and, in the last ten seconds, polls the message table
' for a reply. When today's newest reply holds a numeric amount, it is shown and written back as
' the stored balance. A picture box on the form can be dragged to move the window.
Imports System.Data.OleDb
Public Class chaxunyuee
    Dim waittime As Integer
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer
    ''' <summary>
    ''' Counts down by one per tick while waittime is at least 1; at 0 it stops the timer. From 80,
    ''' the first poll happens on the tick that takes waittime from 11 to 10, about 70 seconds in.
    ''' Polling then repeats each tick, and the stopping tick still polls once. Any result other
    ''' than "0" ends the wait and shows PictureBox1 again so another query can be sent.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim tempstring As String
        tempstring = ""
        If waittime >= 1 Then
            waittime = waittime - 1
            Label1.Text = "最新话费余额正在查询中，请稍等(" & Str(waittime) & "秒)"
        Else
            Timer1.Enabled = False
            PictureBox1.Visible = False
        End If

        If waittime <= 10 Then
            tempstring = gettellye()
            If tempstring <> "0" Then
                Label1.Text = "查询成功，最新话费余额 " & Str(tempstring) & " 元。"
                Timer1.Enabled = False
                PictureBox1.Visible = True
            End If
        End If



    End Sub


    Private Sub chaxunyuee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setwinpostion(Me)

        waittime = 80
        ' The balance shown here is the last one saved by gettellye, or 0 if the table is empty or
        ' the read fails.
        Label1.Text = "当前余额为：" & Trim(Str(gethfye())) & "元，" & vbNewLine & "查询最新余额请发送查询短信。"
    End Sub
    ''' <summary>
    ''' Returns "0" for no usable reply, so the callers treat "0" as not found rather than as a zero
    ''' balance.
    ''' </summary>
    Private Function gettellye() As String
        Dim oleDbCommand1 As New OleDbCommand
        Dim sqlstr As String
        Dim returntext As String
        Dim locat1, locat2 As Integer
        Dim dataread As OleDbDataReader
        gettellye = "0"
        returntext = "0"
        Try

            ' sjklx selects the date syntax for the back end: a plain string compare for "sql",
            ' cdate() for "access". Only messages from today onward match, newest first.
            If sjklx = "sql" Then
                sqlstr = "select * from dj_sms where fsh='10086' and fsrq>='" & Format(Now, "yyyy-MM-dd") & "' and dxnr like '%可用余额%' order by fsrq desc"
            End If

            If sjklx = "access" Then
                sqlstr = "select * from dj_sms where fsh='10086' and fsrq>=cdate('" & Format(Now, "yyyy-MM-dd") & "')  and dxnr like '%可用余额%' order by fsrq desc"
            End If


            Call conntosql()
            oleDbCommand1.Connection = oleDbConnection1
            oleDbCommand1.CommandText = sqlstr
            dataread = oleDbCommand1.ExecuteReader()
            If dataread.HasRows Then
                dataread.Read()
                ' The amount is the text between the 4-character marker and the next "元". With the
                ' marker at 1 and "元" at 10, Mid starts at 5 with length 10-1-4=5. If "元" is
                ' missing, the length is negative, Mid raises, and the catch returns "0".
                locat1 = InStr(dataread.Item("dxnr"), "可用余额", CompareMethod.Text)
                locat2 = InStr(locat1 + 1, dataread.Item("dxnr"), "元", CompareMethod.Text)
                returntext = Mid(dataread.Item("dxnr"), locat1 + 4, locat2 - locat1 - 4)

                If returntext <> "" And IsNumeric(returntext) = True Then
                    Dim TOHFYEString As New OleDbCommand
                    TOHFYEString.Connection = oleDbConnection1
                    ' This update has no WHERE clause, so it sets ye on every row of dj_hfye;
                    ' gethfye reads the first row back.
                    TOHFYEString.CommandText = "update dj_hfye set ye= " & CDbl(returntext)
                    TOHFYEString.ExecuteNonQuery()
                Else
                    ' A reply whose amount is not a number counts as no reply.
                    returntext = "0"
                End If

            End If


            dataread.Close()
            gettellye = returntext


        Catch ex As Exception
            gettellye = "0"

        End Try
    End Function

    Public Function gethfye() As Double
        Dim oleDbCommand1 As New OleDbCommand
        Dim dataread As OleDbDataReader
        gethfye = 0.0
        Dim returntext As Double
        returntext = 0.0
        Try
            Call conntosql()
            oleDbCommand1.Connection = oleDbConnection1
            oleDbCommand1.CommandText = "select * from dj_hfye"
            dataread = oleDbCommand1.ExecuteReader()


            If dataread.HasRows Then
                dataread.Read()
                returntext = dataread.Item("ye")
            End If
            dataread.Close()
            gethfye = returntext
        Catch ex As Exception

            ' Any read error skips the assignment, so the function keeps its initial 0.0.
            GoTo procede
        End Try
procede:
    End Function
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim oleDbCommand2 As New OleDbCommand
        Dim sqlstr As String
        Try
            If sjklx = "sql" Then
                ' Queues the query as a row in dj_dxtz with the fixed values shown. Only the
                ' timestamp form differs between the two back ends.
                sqlstr = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt) values(0,''," & czybm_qj & ",'" & Now & "','10086','10086','101',0)"
            End If

            If sjklx = "access" Then
                sqlstr = "insert into dj_dxtz(rwid,hybh,czybm,czrq,jsr,jsrsj,dxnr,fszt) values(0,''," & czybm_qj & ",now,'10086','10086','101',0)"
            End If
            Call conntosql()
            oleDbCommand2.Connection = oleDbConnection1
            oleDbCommand2.CommandText = sqlstr
            oleDbCommand2.ExecuteNonQuery()
            Call writetolog(czy_qj & "发送查询余额短信")

        Catch ex As Exception
            MsgBox("发送查询短信出错：" & ex.Message.ToString & "，请重试！")

        End Try
        ' The countdown restarts even if the insert failed, so the wait runs without a message
        ' having been queued.
        PictureBox1.Visible = False
        ' Each query waits the full time for its own reply.
        waittime = 80
        Label1.Text = "最新话费余额正在查询中，请稍等(" & Str(waittime) & "秒)"
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim getnewhfye As Double
        ' The string result is converted to Double implicitly; "0" shows as a zero balance.
        getnewhfye = gettellye()
        Label1.Text = "移动10086短信返回最新话费余额 " & Str(getnewhfye) & " 元。"
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()

    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        drag = True
        '记录鼠标按下时的坐标
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left
        ' Stores the cursor's offset from the form's top-left corner. MouseMove subtracts it so
        ' the form keeps the same grip point while dragged.
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top

    End Sub

    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If drag Then
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
        End If

    End Sub

    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        drag = False

    End Sub
End Class
