' Lays out and prints a one-page form on one of three background templates, with fifteen labels
' standing for the printed fields and their positions stored per template and per czybm value in
' table bm_dygs. settoorder and settoorder2 read a layout row and move the labels, setpjtp scales
' the current background to an 827 by 1169 page and places it in Panel1, and Button1 writes the
' labels' present positions back. The field mb holds the template number shared by every method:
' it is loaded from the hyddygs setting, changed by the radio buttons, and written back to the
' setting only after a layout is saved. PrintDocument1_PrintPage draws the background and each
' label's text at that label's on-screen position, so the printout follows the layout seen on the
' form.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.OleDb
Public Class hydjprntest1
    Inherits System.Windows.Forms.Form
    Public printers As New PrinterSettings
    ''' <summary>
    ''' A second print document, used only by Button4, which attaches PrintDocument1_PrintPage to it
    ''' before printing.
    ''' </summary>
    Public WithEvents PrintDoc As New PrintDocument
    ''' <summary>
    ''' Template number, 1 to 3 in the branches below; it picks the background picture, decides
    ''' whether Label14 and Label15 are shown and printed, and is the dygsbm key of the layout row.
    ''' </summary>
    Dim mb As Integer = 1
    ' Template 1's background until settoorder reads a saved layout, so setpjtp has a page to
    ' scale when no row is read.
    Dim backImage As Image = My.Resources.mba


    ''' <summary>
    ''' Sizes Panel2 to the page, places it inside Panel1, and makes it show backImage scaled to
    ''' that page; it must run after backImage is replaced, or the panel keeps showing the previous
    ''' template.
    ''' </summary>
    Public Sub setpjtp()
        Dim backImage2 As Bitmap
        Dim bls As Double
        ' 827 by 1169 is the same size PrintPage gives its PaperSize, which counts in hundredths
        ' of an inch; here the numbers are used as pixels for Panel2.
        Dim pjwidth As Integer = 827
        Dim pjhight As Integer = 1169
        ' Scrolling back to the top first means the Top and Left values set below are not shifted
        ' by an earlier scroll position.
        Panel1.VerticalScroll.Value = 0
        '临时设置为A4纸。
        
        Panel1.Refresh()
        Panel2.Refresh()
        ' A page wider than Panel1 is pinned to the left edge; a narrower one is centred.
        ' Vertically the same rule applies. For a 900 by 600 Panel1, Left = (900 - 827) / 2 =
        ' 36.5, which converts to the Integer 36, and Top = 0 because 1169 exceeds 600.
        If pjwidth > Panel1.Width Then
            Panel2.Width = pjwidth
            Panel2.Height = pjhight
            Panel2.Left = 0
            If pjhight > Panel1.Height Then
                Panel2.Top = 0
            Else
                Panel2.Top = (Panel1.Height - pjhight) / 2
            End If
        Else
            Panel2.Width = pjwidth
            Panel2.Height = pjhight
            If pjhight > Panel1.Height Then
                Panel2.Top = 0
            Else
                Panel2.Top = (Panel1.Height - pjhight) / 2
            End If
            Panel2.Left = (Panel1.Width - pjwidth) / 2
        End If
        ' The Bitmap constructor stretches the picture to exactly 827 by 1169, and the scaled copy
        ' replaces backImage, so a later call scales that copy again and PrintPage draws the same
        ' copy.
        backImage2 = New Bitmap(backImage, pjwidth, pjhight)
        backImage = backImage2
        Panel2.BackgroundImage = backImage
        ' With no layout scaling, the page-sized bitmap is drawn once at Panel2's top-left corner
        ' at its own size.
        Panel2.BackgroundImageLayout = ImageLayout.None
        Panel2.SendToBack()


    End Sub
    ''' <summary>
    ''' Reads the template number from the hyddygs setting, fetches that template's layout row,
    ''' loads its background, selects its radio button, and positions Label1 to Label15 at the
    ''' stored coordinates times the row's scale factors plus the offsets tleft and ttop.
    ''' </summary>
    Private Sub settoorder(ByVal tleft As Integer, ByVal ttop As Integer)
        Dim myc10x, myc10y, myc11x, myc11y, myc12x, myc12y, myc13x, myc13y, myc14x, myc14y, myc15x, myc15y As Integer
        Dim myc1x, myc1y, myc2x, myc2y, myc3x, myc3y, myc4x, myc4y, myc5x, myc5y, myc6x, myc6y As Integer
        Dim myc7x, myc7y, myc8x, myc8y, myc9x, myc9y As Integer
        Dim oleDbCommand1 As OleDbCommand = New OleDbCommand()
        Dim mya As OleDbDataReader
        Dim sqlstr As String
        Dim sfx, sfy As Double
        Try
            ' mb is overwritten from the saved setting here, so a template picked with the radio
            ' buttons but not saved is replaced by the saved one.
            mb = My.Settings.Item("hyddygs") '把XML配置档保存到内存
            conntosql()
            oleDbCommand1.Connection = oleDbConnection1
            ' Both the shared row with czybm 0 and the row for czybm_qj qualify; sorting czybm
            ' descending puts the czybm_qj row first when it exists and is above 0, and only that
            ' first row is read.
            oleDbCommand1.CommandText = "select * from bm_dygs where dygsbm=" & mb & " and (czybm=0 or czybm=" & czybm_qj & ") order by czybm desc"

            mya = oleDbCommand1.ExecuteReader

            ' With no row, the labels keep their current positions and backImage, the radio
            ' buttons and the Label14 and Label15 visibility are left unchanged.
            If mya.HasRows Then

                mya.Read()
                sfx = mya("sfx")
                sfy = mya("sfy")
                myc1x = mya("c1x")
                myc1y = mya("c1y")
                myc2x = mya("c2x")
                myc2y = mya("c2y")
                myc3x = mya("c3x")
                myc3y = mya("c3y")

                myc4x = mya("c4x")
                myc4y = mya("c4y")
                myc5x = mya("c5x")
                myc5y = mya("c5y")
           
                myc6x = mya("c6x")
                myc6y = mya("c6y")
                myc7x = mya("c7x")
                myc7y = mya("c7y")
                myc8x = mya("c8x")
                myc8y = mya("c8y")

                myc9x = mya("c9x")
                myc9y = mya("c9y")
                myc10x = mya("c10x")
                myc10y = mya("c10y")
                myc11x = mya("c11x")
                myc11y = mya("c11y")

                myc12x = mya("c12x")
                myc12y = mya("c12y")
                myc13x = mya("c13x")
                myc13y = mya("c13y")
                myc14x = mya("c14x")
                myc14y = mya("c14y")

                myc15x = mya("c15x")
                myc15y = mya("c15y")
                ' Each template first tries its picture file in the program folder and falls back
                ' to the embedded resource if loading throws for any reason.
                If mb = 1 Then
                    Try
                        backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "mba.jpg"))

                    Catch ex As Exception
                        backImage = My.Resources.mba
                    End Try
                    ' Setting Checked raises CheckedChanged when the state changes, which runs
                    ' settoorder2 with the offsets from the spin boxes' text and then setpjtp;
                    ' this method then goes on and repositions the labels with its own tleft and
                    ' ttop.
                    RadioButton1.Checked = True
                    Label14.Visible = False
                    Label15.Visible = False


                End If
                If mb = 2 Then
                    Try
                        backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "mbb.jpg"))

                    Catch ex As Exception
                        backImage = My.Resources.mbb
                    End Try
                    RadioButton2.Checked = True
                    Label14.Visible = True
                    Label15.Visible = False
                End If
                If mb = 3 Then
                    Try
                        backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "mbc.jpg"))

                    Catch ex As Exception
                        backImage = My.Resources.mbc
                    End Try
                    RadioButton3.Checked = True
                    Label14.Visible = True
                    Label15.Visible = True
                End If

                ' Example: c1x = 50, sfx = 3.93701 and tleft = 10 give 50 * 3.93701 + 10 = 206.85,
                ' stored in Left as 207.
                Label1.Left = myc1x * sfx + tleft
                Label1.Top = myc1y * sfy + ttop

                Label2.Left = myc2x * sfx + tleft
                Label2.Top = myc2y * sfy + ttop

                Label3.Left = myc3x * sfx + tleft
                Label3.Top = myc3y * sfy + ttop


                Label4.Left = myc4x * sfx + tleft
                Label4.Top = myc4y * sfy + ttop

                Label5.Left = myc5x * sfx + tleft
                Label5.Top = myc5y * sfy + ttop

                Label6.Left = myc6x * sfx + tleft
                Label6.Top = myc6y * sfy + ttop


                Label7.Left = myc7x * sfx + tleft
                Label7.Top = myc7y * sfy + ttop
                Label8.Left = myc8x * sfx + tleft
                Label8.Top = myc8y * sfy + ttop
                Label9.Left = myc9x * sfx + tleft
                Label9.Top = myc9y * sfy + ttop

                Label10.Left = myc10x * sfx + tleft
                Label10.Top = myc10y * sfy + ttop
                Label11.Left = myc11x * sfx + tleft
                Label11.Top = myc11y * sfy + ttop
                Label12.Left = myc12x * sfx + tleft
                Label12.Top = myc12y * sfy + ttop

                Label13.Left = myc13x * sfx + tleft
                Label13.Top = myc13y * sfy + ttop
                Label14.Left = myc14x * sfx + tleft
                Label14.Top = myc14y * sfy + ttop
                Label15.Left = myc15x * sfx + tleft
                Label15.Top = myc15y * sfy + ttop

            End If
            mya.Close()
        Catch ex As Exception
            ' Any failure here, including a missing column or a failed connection, ends in this
            ' message, and positions already assigned stay as they are.
            MsgBox("初始化位置出错，请重新再试！", MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub
    ''' <summary>
    ''' Same lookup and positioning as settoorder, but it keeps the current mb instead of reading
    ''' the setting and never sets a radio button, so calling it from the CheckedChanged handlers
    ''' raises no further CheckedChanged.
    ''' </summary>
    Private Sub settoorder2(ByVal tleft As Integer, ByVal ttop As Integer)
        Dim myc10x, myc10y, myc11x, myc11y, myc12x, myc12y, myc13x, myc13y, myc14x, myc14y, myc15x, myc15y As Integer
        Dim myc1x, myc1y, myc2x, myc2y, myc3x, myc3y, myc4x, myc4y, myc5x, myc5y, myc6x, myc6y As Integer
        Dim myc7x, myc7y, myc8x, myc8y, myc9x, myc9y As Integer
        Dim oleDbCommand1 As OleDbCommand = New OleDbCommand()
        Dim mya As OleDbDataReader
        Dim sqlstr As String
        Dim sfx, sfy As Double
        Try


            conntosql()
            oleDbCommand1.Connection = oleDbConnection1
            oleDbCommand1.CommandText = "select * from bm_dygs where dygsbm=" & mb & " and (czybm=0 or czybm=" & czybm_qj & ") order by czybm desc"

            mya = oleDbCommand1.ExecuteReader
            ' The background and label visibility are chosen before the row check, so switching
            ' templates changes the picture even when the template has no stored layout.
            If mb = 1 Then
                Try
                    backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "mba.jpg"))

                Catch ex As Exception
                    backImage = My.Resources.mba
                End Try

                Label14.Visible = False
                Label15.Visible = False


            End If
            If mb = 2 Then
                Try
                    backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "mbb.jpg"))

                Catch ex As Exception
                    backImage = My.Resources.mbb
                End Try
               
                Label14.Visible = True
                Label15.Visible = False
            End If
            If mb = 3 Then
                Try
                    backImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "mbc.jpg"))

                Catch ex As Exception
                    backImage = My.Resources.mbc
                End Try
                
                Label14.Visible = True
                Label15.Visible = True
            End If
            If mya.HasRows Then

                mya.Read()
                sfx = mya("sfx")
                sfy = mya("sfy")
                myc1x = mya("c1x")
                myc1y = mya("c1y")
                myc2x = mya("c2x")
                myc2y = mya("c2y")
                myc3x = mya("c3x")
                myc3y = mya("c3y")

                myc4x = mya("c4x")
                myc4y = mya("c4y")
                myc5x = mya("c5x")
                myc5y = mya("c5y")

                myc6x = mya("c6x")
                myc6y = mya("c6y")
                myc7x = mya("c7x")
                myc7y = mya("c7y")
                myc8x = mya("c8x")
                myc8y = mya("c8y")

                myc9x = mya("c9x")
                myc9y = mya("c9y")
                myc10x = mya("c10x")
                myc10y = mya("c10y")
                myc11x = mya("c11x")
                myc11y = mya("c11y")

                myc12x = mya("c12x")
                myc12y = mya("c12y")
                myc13x = mya("c13x")
                myc13y = mya("c13y")
                myc14x = mya("c14x")
                myc14y = mya("c14y")

                myc15x = mya("c15x")
                myc15y = mya("c15y")


                Label1.Left = myc1x * sfx + tleft
                Label1.Top = myc1y * sfy + ttop

                Label2.Left = myc2x * sfx + tleft
                Label2.Top = myc2y * sfy + ttop

                Label3.Left = myc3x * sfx + tleft
                Label3.Top = myc3y * sfy + ttop


                Label4.Left = myc4x * sfx + tleft
                Label4.Top = myc4y * sfy + ttop

                Label5.Left = myc5x * sfx + tleft
                Label5.Top = myc5y * sfy + ttop

                Label6.Left = myc6x * sfx + tleft
                Label6.Top = myc6y * sfy + ttop


                Label7.Left = myc7x * sfx + tleft
                Label7.Top = myc7y * sfy + ttop
                Label8.Left = myc8x * sfx + tleft
                Label8.Top = myc8y * sfy + ttop
                Label9.Left = myc9x * sfx + tleft
                Label9.Top = myc9y * sfy + ttop

                Label10.Left = myc10x * sfx + tleft
                Label10.Top = myc10y * sfy + ttop
                Label11.Left = myc11x * sfx + tleft
                Label11.Top = myc11y * sfy + ttop
                Label12.Left = myc12x * sfx + tleft
                Label12.Top = myc12y * sfy + ttop

                Label13.Left = myc13x * sfx + tleft
                Label13.Top = myc13y * sfy + ttop
                Label14.Left = myc14x * sfx + tleft
                Label14.Top = myc14y * sfy + ttop
                Label15.Left = myc15x * sfx + tleft
                Label15.Top = myc15y * sfy + ttop

            End If
            mya.Close()
        Catch ex As Exception
            ' Unlike settoorder, the message includes the exception text and stack details.
            MsgBox("初始化位置出错，请重新再试！" & ex.Message.ToString & "，" & ex.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the labels with sample captions so the layout can be judged, then applies the saved
    ''' layout and shows the scaled background.
    ''' </summary>
    Private Sub hydjprntest1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        Label5.Visible = True
        Label10.Visible = True
        Label12.Visible = True
        Label13.Visible = True
        ' The title label gets dwmc in front of its own text; a value of 10 or more characters
        ' gets a line break after it, e.g. a 12-character dwmc makes a two-line title. PrintPage
        ' applies the same length test.
        If Len(dwmc) < 10 Then
            Label1.Text = dwmc & Label1.Text
        Else
            Label1.Text = dwmc & vbCrLf & Label1.Text

        End If

        Label2.Text = "制表人"
        Label3.Text = Format(Now, "yyyy-MM-dd")
        Label4.Text = "BH_1"
        Label5.Text = "通知单位名称"
        Label6.Text = "通知方式"
        Label7.Text = "接话人"
        Label8.Text = "来电号码"
        Label9.Text = Format(Now, "yyyy-MM-dd hh:mm")
        Label10.Text = "会议召开地址"
        Label11.Text = "主持领导"
        Label12.Text = "会议主要内容"
        Label13.Text = "领导批示内容"
        Label14.Text = "会议名称"

        Label15.Text = "参加人员"


        ' settoorder runs first because it may replace backImage, which setpjtp then scales onto
        ' Panel2.
        settoorder(0, 0)
       
        setpjtp()
    End Sub

    ''' <summary>
    ''' Restores the stored positions with zero offsets; the spin boxes keep whatever values they
    ''' show.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        settoorder(0, 0)
       
    End Sub

    ''' <summary>
    ''' Saves the labels' current positions for the current mb and czybm_qj: each coordinate is
    ''' divided by 3.93701, rounded to an Integer, and written with 3.93701 as both scale factors,
    ''' so settoorder multiplies it back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myc10x, myc10y, myc11x, myc11y, myc12x, myc12y, myc13x, myc13y, myc14x, myc14y, myc15x, myc15y As Integer
        Dim myc1x, myc1y, myc2x, myc2y, myc3x, myc3y, myc4x, myc4y, myc5x, myc5y, myc6x, myc6y As Integer
        Dim myc7x, myc7y, myc8x, myc8y, myc9x, myc9y As Integer

        Dim oleDbCommand1 As OleDbCommand = New OleDbCommand()

        Dim oleDbCommand2 As OleDbCommand = New OleDbCommand()
        Dim mya As OleDbDataReader

        Dim sfx As Double = 3.93701
        Dim sfy As Double = 3.93701

        ' Positions are stored as they stand, including any spin-box offset; a label at X 207
        ' becomes 207 / 3.93701 = 52.58, stored as 53, which reloads as 53 * 3.93701 = 208.66,
        ' i.e. 209.
        myc1x = Label1.Location.X / 3.93701
        myc1y = Label1.Location.Y / 3.93701
        myc2x = Label2.Location.X / sfx
        myc2y = Label2.Location.Y / sfy
        myc3x = Label3.Location.X / sfx
        myc3y = Label3.Location.Y / sfy
        myc4x = Label4.Location.X / sfx
        myc4y = Label4.Location.Y / sfy
        myc5x = Label5.Location.X / sfx
        myc5y = Label5.Location.Y / sfy
        myc6x = Label6.Location.X / sfx
        myc6y = Label6.Location.Y / sfy
        myc7x = Label7.Location.X / sfx
        myc7y = Label7.Location.Y / sfy
        myc8x = Label8.Location.X / sfx
        myc8y = Label8.Location.Y / sfy
        myc9x = Label9.Location.X / sfx
        myc9y = Label9.Location.Y / sfy
        myc10x = Label10.Location.X / sfx
        myc10y = Label10.Location.Y / sfy
        myc11x = Label11.Location.X / sfx
        myc11y = Label11.Location.Y / sfy
        myc12x = Label12.Location.X / sfx
        myc12y = Label12.Location.Y / sfy
        myc13x = Label13.Location.X / sfx
        myc13y = Label13.Location.Y / sfy
        myc14x = Label14.Location.X / sfx
        myc14y = Label14.Location.Y / sfy
        myc15x = Label15.Location.X / sfx
        myc15y = Label15.Location.Y / sfy

        Try

            conntosql()

            oleDbCommand1.Connection = oleDbConnection1
            ' Only an exact czybm_qj match counts here, so saving never changes the shared czybm 0
            ' row; the first save inserts a row of its own, which settoorder then prefers.
            oleDbCommand1.CommandText = "select * from bm_dygs where dygsbm=" & mb & " and czybm=" & czybm_qj
            mya = oleDbCommand1.ExecuteReader
            If mya.HasRows = False Then
                oleDbCommand2.Connection = oleDbConnection1
                oleDbCommand2.CommandText = "insert into bm_dygs(dygsbm,czybm,mb,sfx,sfy,c1x,c1y,c2x,c2y,c3x,c3y,c4x,c4y,c5x,c5y,c6x,c6y,c7x,c7y,c8x,c8y,c9x,c9y,c10x,c10y,c11x,c11y,c12x,c12y,c13x,c13y,c14x,c14y,c15x,c15y) values(" _
        & mb & "," & czybm_qj & "," & mb & "," & sfx & "," & sfy & "," & myc1x & "," & myc1y & "," & myc2x & "," & myc2y & "," & myc3x & "," & myc3y & "," & myc4x & "," & myc4y & "," & myc5x & "," & myc5y & "," & myc6x & "," & myc6y & "," & myc7x & "," & myc7y & "," & myc8x & "," & myc8y & "," & myc9x & "," & myc9y & "," & myc10x & "," & myc10y & "," & myc11x & "," & myc11y & "," & myc12x & "," & myc12y & "," & myc13x & "," & myc13y & "," & myc14x & "," & myc14y & "," & myc15x & "," & myc15y & ")"
                oleDbCommand2.ExecuteNonQuery()
            Else
                oleDbCommand2.Connection = oleDbConnection1
                oleDbCommand2.CommandText = "update bm_dygs set mb=" & mb & ",sfx=" & sfx & ",sfy=" & sfy & ",c1x=" & myc1x & ",c1y=" & myc1y & ",c2x=" & myc2x & ",c2y=" & myc2y & ",c3x=" & myc3x & ",c3y=" & myc3y & ",c4x=" & myc4x & ",c4y=" & myc4y & ",c5x=" & myc5x & ",c5y=" & myc5y & ",c6x=" & myc6x & ",c6y=" & myc6y & ",c7x=" & myc7x & ",c7y=" & myc7y & ",c8x=" & myc8x & ",c8y=" & myc8y & ",c9x=" & myc9x & ",c9y=" & myc9y & ",c10x=" & myc10x & ",c10y=" & myc10y & ",c11x=" & myc11x & ",c11y=" & myc11y & ",c12x=" & myc12x & ",c12y=" & myc12y & ",c13x=" & myc13x & ",c13y=" & myc13y & ",c14x=" & myc14x & ",c14y=" & myc14y & ",c15x=" & myc15x & ",c15y=" & myc15y & " where dygsbm=" & mb & " and czybm=" & czybm_qj
                oleDbCommand2.ExecuteNonQuery()
            End If
            mya.Close()
            ' The template choice changes only once its layout is stored.
            My.Settings.Item("hyddygs") = mb
            MsgBox("打印格式保存成功。", MsgBoxStyle.OkOnly, "提示信息")
        Catch ex As Exception
            MsgBox("打印格式保存出错，请重新再试！" & ex.Message.ToString, MsgBoxStyle.Critical, "提示信息")
        End Try
    End Sub

    ''' <summary>
    ''' Shows PrintDocument1 in the preview dialog, which runs PrintDocument1_PrintPage to build the
    ''' preview page.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            PrintPreviewDialog1.Document = PrintDocument1

            PrintPreviewDialog1.ShowDialog()

            Label5.Visible = True
            Label10.Visible = True
            Label12.Visible = True
            Label13.Visible = True

        Catch ex As Exception
            MsgBox("An error occurred while trying to load the document for Print Preview. Make sure you currently have access to a printer. A printer must be connected and accessible for Print Preview to work.", MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' PrintDoc has no Handles clause, so the page handler must be attached before Print, or
        ' nothing would be drawn.
        AddHandler PrintDoc.PrintPage, AddressOf PrintDocument1_PrintPage
        PrintDoc.Print()

    End Sub

    ''' <summary>
    ''' Draws one page: the background stretched to the page rectangle, the title in 22-point bold,
    ''' then each label's Text at that label's Location, so screen coordinates are used directly as
    ''' page coordinates after setprnunit has prepared the Graphics.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        setprnunit(sender, e)
        Dim x0, xbf As Integer
        x0 = Panel2.Width
        xbf = Panel2.Height

        Dim pjwidth As Integer = 827
        Dim pjhight As Integer = 1169

        '临时设置为A4纸。
        Dim pparr As New PaperSize("p", pjwidth, pjhight)
        ' The paper size is assigned on PrintDocument1 even when the page being drawn belongs to
        ' PrintDoc.
        PrintDocument1.DefaultPageSettings.PaperSize = pparr
        Dim xxb, xxs As String
        Dim xx As Integer

        Dim rytdate As Rectangle = New Rectangle()

        Dim bls1 As Double
        Dim bls2 As Double
        bls1 = pjwidth / x0
        bls2 = pjhight / xbf

        With rytdate
            .X = 0
            .Y = 0
            .Width = pjwidth
            .Height = pjhight

        End With
        ' The background is drawn stretched into 827 by 1169 in whatever units the Graphics uses
        ' after setprnunit.
        e.Graphics.DrawImage(backImage, rytdate)
        Dim font As Drawing.Font
        font = New Drawing.Font("宋体", 22, FontStyle.Bold)
        Dim size1 As New Size
        size1 = TextRenderer.MeasureText(Label1.Text, font)
        Dim pointtitle1, pointtitle2 As Point
        Dim sizedwmc As New Size
        Dim sizetitle As New Size

        ' The title is built from dwmc and a fixed caption, not from Label1.Text. For a long dwmc
        ' the caption goes 10 units below the name and is centred under it: with the name 400 wide
        ' and the caption 200 wide, it starts 400 / 2 - 200 / 2 = 100 to the right of Label1.
        If Len(dwmc) < 10 Then
            e.Graphics.DrawString(dwmc & "会议通知单", font, Brushes.Black, Label1.Location.X, Label1.Location.Y)
            size1 = New Size
        Else
            sizedwmc = TextRenderer.MeasureText(dwmc, font)
            sizetitle = TextRenderer.MeasureText("会议通知单", font)

            e.Graphics.DrawString(dwmc, font, Brushes.Black, Label1.Location.X, Label1.Location.Y)
            e.Graphics.DrawString("会议通知单", font, Brushes.Black, Label1.Location.X + sizedwmc.Width / 2 - sizetitle.Width / 2, Label1.Location.Y + sizedwmc.Height + 10)
            sizedwmc = New Size
            sizetitle = New Size
        End If
        font = New System.Drawing.Font("宋体", 12)

        e.Graphics.DrawString(Label2.Text, font, Brushes.Black, Label2.Location.X, Label2.Location.Y)
        e.Graphics.DrawString(Label3.Text, font, Brushes.Black, Label3.Location.X, Label3.Location.Y)
        e.Graphics.DrawString(Label4.Text, font, Brushes.Black, Label4.Location.X, Label4.Location.Y)

        ' Label5 and Label10 texts longer than 11 characters are wrapped in an 11-point box 175
        ' wide and 100 high at the label's position; shorter ones are drawn on one line at 12
        ' points like the other fields.
        If Len(Label5.Text) > 11 Then
            myPrintingArea(Label5.Text, Label5.Location.X, Label5.Location.Y, 175, 100, 11, e)
        Else

            e.Graphics.DrawString(Label5.Text, font, Brushes.Black, Label5.Location.X, Label5.Location.Y)
        End If
        e.Graphics.DrawString(Label6.Text, font, Brushes.Black, Label6.Location.X, Label6.Location.Y)
        e.Graphics.DrawString(Label7.Text, font, Brushes.Black, Label7.Location.X, Label7.Location.Y)

        e.Graphics.DrawString(Label8.Text, font, Brushes.Black, Label8.Location.X, Label8.Location.Y)
        e.Graphics.DrawString(Label9.Text, font, Brushes.Black, Label9.Location.X, Label9.Location.Y)
        If Len(Label10.Text) > 11 Then
            myPrintingArea(Label10.Text, Label10.Location.X, Label10.Location.Y, 175, 100, 11, e)
        Else
            e.Graphics.DrawString(Label10.Text, font, Brushes.Black, Label10.Location.X, Label10.Location.Y)
        End If
        e.Graphics.DrawString(Label11.Text, font, Brushes.Black, Label11.Location.X, Label11.Location.Y)

        e.Graphics.DrawString(Label12.Text, font, Brushes.Black, Label12.Location.X, Label12.Location.Y)
        e.Graphics.DrawString(Label13.Text, font, Brushes.Black, Label13.Location.X, Label13.Location.Y)
        ' Label14 is printed only for templates 2 and 3 and Label15 only for template 3, the same
        ' rule that sets their visibility on screen.
        If mb = 2 Or mb = 3 Then
            e.Graphics.DrawString(Label14.Text, font, Brushes.Black, Label14.Location.X, Label14.Location.Y)

        End If
        If mb = 3 Then
            e.Graphics.DrawString(Label15.Text, font, Brushes.Black, Label15.Location.X, Label15.Location.Y)

        End If
    End Sub
    ''' <summary>
    ''' Draws dynr word-wrapped inside the rectangle at Areax, Areay with the given size and font
    ''' size; any exception is swallowed so one field failing leaves it blank while the rest of the
    ''' page still prints.
    ''' </summary>
    Private Sub myPrintingArea(ByVal dynr As String, ByVal Areax As Integer, ByVal Areay As Integer, ByVal Areawidth As Integer, ByVal Areaheight As Integer, ByVal Areafontsize As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try
            Dim font As Drawing.Font
            font = New Drawing.Font("宋体", Areafontsize)
            Dim printArea As New RectangleF(Areax, Areay, Areawidth, Areaheight)
            Dim StringLen As Integer
            Dim Stringlines As Integer
            ' LineLimit keeps only lines that fit whole in the rectangle, so text beyond the
            ' 100-unit height is dropped rather than shown half cut.
            Dim fs1 As New StringFormat(StringFormatFlags.LineLimit)
            e.Graphics.MeasureString(dynr, font, New SizeF(Areawidth, Areaheight), fs1, StringLen, Stringlines)
            e.Graphics.DrawString(dynr, font, Brushes.Black, printArea, fs1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Try
            ' ValueChanged comes before the box shows the new text, so the values are read.
            ' Offsets run from -100 to the default maximum of 100 pixels.
            settoorder(NumericUpDown1.Value, NumericUpDown2.Value)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        ' Either spin box reapplies the layout with both current offsets, so changing one keeps
        ' the other's shift.
        Try
            settoorder(NumericUpDown1.Value, NumericUpDown2.Value)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the form without saving; positions that were moved but not saved with Button1 are
        ' lost.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each radio button sets mb to its template, reloads that template's layout and background
    ''' with the current offsets, and rescales the page; CheckedChanged is raised on unchecking as
    ''' well as checking, so both the button losing the check and the one gaining it run their
    ''' handler.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        mb = 1
        ' The spin boxes' text is trimmed and implicitly converted to Integer for the offset
        ' parameters.
        settoorder2(Trim(NumericUpDown1.Text), Trim(NumericUpDown2.Text))
        ' Needed after settoorder2 because it reloads backImage at file size, and only setpjtp
        ' scales it and puts it on Panel2.
        setpjtp()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        mb = 2
        settoorder2(Trim(NumericUpDown1.Text), Trim(NumericUpDown2.Text))
        setpjtp()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        mb = 3
        settoorder2(Trim(NumericUpDown1.Text), Trim(NumericUpDown2.Text))
        setpjtp()
    End Sub

End Class
