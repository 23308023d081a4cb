Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.OleDb
''' <summary>
''' Layout screen for the task sheet that shiwuchuli prints: twelve MyMoveabilityLabel fields over
''' the swd background, with positions loaded for the operator from bm_dygs layout 4 (the
''' operator's own row, else the shared czybm=0 row). The task sheet has one layout, so there is
''' no template choice.
''' </summary>
Public Class shiwudanprn1
    Inherits System.Windows.Forms.Form
    Public WithEvents PrintDoc As New PrintDocument
    Dim backImage As Image

    ''' <summary>
    ''' Sizes the page to A4 at one pixel per hundredth of an inch (827 x 1169) inside Panel1 and
    ''' shows the background on it. settoorder loads backImage first.
    ''' </summary>
    Public Sub setpjtp()
        Dim backImage2 As Bitmap
        Dim pjwidth As Integer = 827
        Dim pjhight As Integer = 1169
        Panel1.VerticalScroll.Value = 0
        Panel1.Refresh()
        Panel2.Refresh()
        Panel2.Width = pjwidth
        Panel2.Height = pjhight
        If pjhight > Panel1.Height Then
            Panel2.Top = 0
        Else
            Panel2.Top = (Panel1.Height - pjhight) / 2
        End If
        If pjwidth > Panel1.Width Then
            Panel2.Left = 0
        Else
            Panel2.Left = (Panel1.Width - pjwidth) / 2
        End If
        backImage2 = New Bitmap(backImage, pjwidth, pjhight)
        backImage = backImage2
        Panel2.BackgroundImage = backImage
        Panel2.BackgroundImageLayout = ImageLayout.None
        Panel2.SendToBack()
    End Sub

    ''' <summary>
    ''' Loads the background and places the fields from the saved layout: stored millimetres times
    ''' the row's scale, plus the offsets in pixels. With no row the fields stay where they are.
    ''' </summary>
    Private Sub settoorder(ByVal tleft As Integer, ByVal ttop As Integer)
        Dim oleDbCommand1 As OleDbCommand = New OleDbCommand()
        Dim mya As OleDbDataReader
        Dim sfx, sfy As Double
        Try
            Try
                ' A swd.png beside the program takes precedence over the built-in background. The
                ' path is combined, not written with "\", as the image loader opens it natively.
                backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "swd.png"))
            Catch ex As Exception
                backImage = My.Resources.swd
            End Try

            conntosql()
            oleDbCommand1.Connection = oleDbConnection1
            ' The operator's own row sorts ahead of the shared czybm=0 row, as shiwuchuli reads it.
            oleDbCommand1.CommandText = "select * from bm_dygs where dygsbm=4 and (czybm=0 or czybm=?) order by czybm desc"
            oleDbCommand1.Parameters.AddWithValue("@czybm", czybm_qj)
            mya = oleDbCommand1.ExecuteReader
            If mya.HasRows Then
                mya.Read()
                sfx = mya("sfx")
                sfy = mya("sfy")
                Label1.Left = mya("c1x") * sfx + tleft
                Label1.Top = mya("c1y") * sfy + ttop
                Label2.Left = mya("c2x") * sfx + tleft
                Label2.Top = mya("c2y") * sfy + ttop
                Label3.Left = mya("c3x") * sfx + tleft
                Label3.Top = mya("c3y") * sfy + ttop
                Label4.Left = mya("c4x") * sfx + tleft
                Label4.Top = mya("c4y") * sfy + ttop
                Label5.Left = mya("c5x") * sfx + tleft
                Label5.Top = mya("c5y") * sfy + ttop
                Label6.Left = mya("c6x") * sfx + tleft
                Label6.Top = mya("c6y") * sfy + ttop
                Label7.Left = mya("c7x") * sfx + tleft
                Label7.Top = mya("c7y") * sfy + ttop
                Label8.Left = mya("c8x") * sfx + tleft
                Label8.Top = mya("c8y") * sfy + ttop
                Label9.Left = mya("c9x") * sfx + tleft
                Label9.Top = mya("c9y") * sfy + ttop
                Label10.Left = mya("c10x") * sfx + tleft
                Label10.Top = mya("c10y") * sfy + ttop
                Label11.Left = mya("c11x") * sfx + tleft
                Label11.Top = mya("c11y") * sfy + ttop
                Label12.Left = mya("c12x") * sfx + tleft
                Label12.Top = mya("c12y") * sfy + ttop
            End If
            mya.Close()
        Catch ex As Exception
            MsgBox("初始化位置出错，请重新再试！", MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub

    Private Sub shiwudanprn1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        ' Names under 10 characters go before the title on one line, longer ones on a line of their
        ' own, as the task sheet prints them.
        If Len(dwmc) < 10 Then
            Label1.Text = dwmc & "事务办理单"
        Else
            Label1.Text = dwmc & vbCrLf & "事务办理单"
        End If
        Label2.Text = "登记人"
        Label3.Text = Format(Now, "yyyy-MM-dd")
        Label4.Text = "SWBH1"
        Label5.Text = "事务名称"
        Label6.Text = "事务类型"
        Label7.Text = "事务来源"
        Label8.Text = Format(Now, "yyyy-MM-dd HH:mm")
        Label9.Text = "事务内容"
        Label10.Text = "办理要求"
        Label11.Text = "办理人员"
        Label12.Text = "办理情况"

        settoorder(0, 0)
        setpjtp()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '重置
        NumericUpDown1.Value = 0
        NumericUpDown2.Value = 0
        settoorder(0, 0)
    End Sub

    ''' <summary>
    ''' Stores each field's position in whole millimetres as the operator's own layout 4; the shared
    ''' czybm=0 row is never changed. The positions include the current offsets.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim oleDbCommand1 As OleDbCommand = New OleDbCommand()
        Dim oleDbCommand2 As OleDbCommand = New OleDbCommand()
        Dim mya As OleDbDataReader
        Dim sfx As Double = 3.93701
        Dim sfy As Double = 3.93701
        Dim fields() As MyMoveabilityLabel = {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label11, Label12}
        Dim mm(23) As Integer
        For i As Integer = 0 To 11
            mm(i * 2) = fields(i).Location.X / sfx
            mm(i * 2 + 1) = fields(i).Location.Y / sfy
        Next
        Try
            conntosql()
            oleDbCommand1.Connection = oleDbConnection1
            oleDbCommand1.CommandText = "select * from bm_dygs where dygsbm=4 and czybm=?"
            oleDbCommand1.Parameters.AddWithValue("@czybm", czybm_qj)
            mya = oleDbCommand1.ExecuteReader
            oleDbCommand2.Connection = oleDbConnection1
            If mya.HasRows = False Then
                oleDbCommand2.CommandText = "insert into bm_dygs(mb,sfx,sfy,c1x,c1y,c2x,c2y,c3x,c3y,c4x,c4y,c5x,c5y,c6x,c6y,c7x,c7y,c8x,c8y,c9x,c9y,c10x,c10y,c11x,c11y,c12x,c12y,c13x,c13y,c14x,c14y,c15x,c15y,dygsbm,czybm) values(4,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,0,0,0,0,4,?)"
            Else
                oleDbCommand2.CommandText = "update bm_dygs set mb=4,sfx=?,sfy=?,c1x=?,c1y=?,c2x=?,c2y=?,c3x=?,c3y=?,c4x=?,c4y=?,c5x=?,c5y=?,c6x=?,c6y=?,c7x=?,c7y=?,c8x=?,c8y=?,c9x=?,c9y=?,c10x=?,c10y=?,c11x=?,c11y=?,c12x=?,c12y=? where dygsbm=4 and czybm=?"
            End If
            oleDbCommand2.Parameters.AddWithValue("@sfx", sfx)
            oleDbCommand2.Parameters.AddWithValue("@sfy", sfy)
            For i As Integer = 0 To 23
                oleDbCommand2.Parameters.AddWithValue("@c" & i, mm(i))
            Next
            oleDbCommand2.Parameters.AddWithValue("@czybm", czybm_qj)
            oleDbCommand2.ExecuteNonQuery()
            mya.Close()
            MsgBox("打印格式保存成功。", MsgBoxStyle.OkOnly, "提示信息")
            writetolog(czy_qj & "保存事务单打印格式")
        Catch ex As Exception
            MsgBox("打印格式保存出错，请重新再试！" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印预览
        Try
            PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("打印预览错误!", MsgBoxStyle.OkOnly, "打印预览")
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '打印测试
        Try
            ' Removing first keeps one subscription however often the test print is clicked.
            RemoveHandler PrintDoc.PrintPage, AddressOf Me.PrintDocument1_PrintPage
            AddHandler PrintDoc.PrintPage, AddressOf Me.PrintDocument1_PrintPage
            PrintDoc.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
            PrintDoc.Print()
            writetolog(czy_qj & "打印测试事务单格式")
        Catch ex As Exception
            MsgBox("打印测试出错，请重新再试！" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' Draws the sample sheet from the fields' current texts and positions, with the fonts and
    ''' boxes that shiwuchuli prints the task sheet with.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        setprnunit(sender, e)
        Dim rytdate As New Rectangle(0, 0, 827, 1169)
        e.Graphics.DrawImage(backImage, rytdate)
        Dim font As Drawing.Font
        font = New Drawing.Font("宋体", 22, FontStyle.Bold)
        Dim sizedwmc, sizetitle As Size
        If Len(dwmc) < 10 Then
            e.Graphics.DrawString(dwmc & "事务办理单", font, Brushes.Black, Label1.Location.X, Label1.Location.Y)
        Else
            sizedwmc = TextRenderer.MeasureText(dwmc, font)
            sizetitle = TextRenderer.MeasureText("事务办理单", font)
            e.Graphics.DrawString(dwmc, font, Brushes.Black, Label1.Location.X, Label1.Location.Y)
            e.Graphics.DrawString("事务办理单", font, Brushes.Black, Label1.Location.X + sizedwmc.Width / 2 - sizetitle.Width / 2, Label1.Location.Y + sizedwmc.Height + 10)
        End If
        font = New System.Drawing.Font("宋体", 12)
        e.Graphics.DrawString(Label2.Text, font, Brushes.Black, Label2.Location.X, Label2.Location.Y)
        e.Graphics.DrawString(Label3.Text, font, Brushes.Black, Label3.Location.X, Label3.Location.Y)
        e.Graphics.DrawString(Label4.Text, font, Brushes.Black, Label4.Location.X, Label4.Location.Y)
        If Len(Label5.Text) > 20 Then
            myPrintingArea(Label5.Text, Label5.Location.X, Label5.Location.Y, 300, 100, 11, e)
        Else
            e.Graphics.DrawString(Label5.Text, font, Brushes.Black, Label5.Location.X, Label5.Location.Y)
        End If
        e.Graphics.DrawString(Label6.Text, font, Brushes.Black, Label6.Location.X, Label6.Location.Y)
        If Len(Label7.Text) > 20 Then
            myPrintingArea(Label7.Text, Label7.Location.X, Label7.Location.Y, 300, 100, 11, e)
        Else
            e.Graphics.DrawString(Label7.Text, font, Brushes.Black, Label7.Location.X, Label7.Location.Y)
        End If
        e.Graphics.DrawString(Label8.Text, font, Brushes.Black, Label8.Location.X, Label8.Location.Y)
        e.Graphics.DrawString(Label9.Text, font, Brushes.Black, New RectangleF(Label9.Location.X, Label9.Location.Y, 500, 150), StringFormat.GenericTypographic)
        myPrintingArea(Label10.Text, Label10.Location.X, Label10.Location.Y, 500, 300, 11, e)
        myPrintingArea(Label11.Text, Label11.Location.X, Label11.Location.Y, 500, 300, 11, e)
        e.Graphics.DrawString(Label12.Text, font, Brushes.Black, New RectangleF(Label12.Location.X, Label12.Location.Y, 500, 200), StringFormat.GenericTypographic)
    End Sub

    Private Sub myPrintingArea(ByVal dynr As String, ByVal Areax As Integer, ByVal Areay As Integer, ByVal Areawidth As Integer, ByVal Areaheight As Integer, ByVal Areafontsize As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim font As Drawing.Font
            font = New Drawing.Font("宋体", Areafontsize)
            Dim printArea As New RectangleF(Areax, Areay, Areawidth, Areaheight)
            Dim fs1 As New StringFormat(StringFormatFlags.LineLimit)
            e.Graphics.DrawString(dynr, font, Brushes.Black, printArea, fs1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged
        '位置移动：左边、上边的偏移
        settoorder(NumericUpDown1.Value, NumericUpDown2.Value)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
