Imports System.IO
Imports 会议管理系统

''' <summary>事务单格式设置 (shiwudanprn1): the task-sheet layout that shiwuchuli prints (job 30).</summary>
Public Class TaskSheetTests
    ''' <summary>
    ''' Each test starts from the state that Fresh sets up, so values saved by one test do not reach
    ''' the next.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>
    ''' The layout window opens only through the main window's menu item. Pump lets the click's
    ''' handlers run before the form is read back from My.Forms.
    ''' </summary>
    Private Function openlayout() As shiwudanprn1
        Global.会议管理系统.My.MyProject.Forms.hydjmain.事务单格式设置ToolStripMenuItem.PerformClick()
        Pump()
        Return Global.会议管理系统.My.MyProject.Forms.shiwudanprn1
    End Function

    ''' <summary>The number of dark pixels of the page inside the rectangle.</summary>
    Private Function ink(ByVal page As Image, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Integer
        ' The cast throws if the page is not a Bitmap. The rectangle must lie inside the image, or
        ' GetPixel throws.
        Dim b As Bitmap = CType(page, Bitmap)
        ' Columns x to x+w-1 and rows y to y+h-1 are scanned. Each pixel darker than half
        ' brightness adds one to the implicit result, which starts at 0, so an all-light area
        ' returns 0.
        For i As Integer = x To x + w - 1
            For j As Integer = y To y + h - 1
                If b.GetPixel(i, j).GetBrightness() < 0.5 Then ink += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub AFieldMovedAndSavedMovesOnTheTaskSheetThatShiwuchuliPreviews()
        Login()
        Dim f As shiwudanprn1 = openlayout()
        Assert.True(f.Visible)
        Assert.Equal(New Point(138, 197), f.Label5.Location)
        ' The drag shifts the label by (453, 79): (138, 197) becomes (591, 276), as the next
        ' assert checks.
        Drag(f.Label5, 453, 79)
        Assert.Equal(New Point(591, 276), f.Label5.Location)
        Click(f.Button1)
        Assert.Contains("打印格式保存成功。", Messages)
        ' Only the logged-in operator's row (czybm 1) takes the new values. The czybm 0 row still
        ' reads 35, so other operators keep the layout they had.
        Dim own As DataRow = Rows("select * from bm_dygs where dygsbm = 4 and czybm = 1").Rows(0)
        Assert.Equal({150, 70, 35, 30}, {own("c5x"), own("c5y"), own("c2x"), own("c2y")})
        Assert.Equal(35, Sql("select c5x from bm_dygs where dygsbm = 4 and czybm = 0"))
        Click(f.Button3)
        Assert.False(f.Visible)

        Dim t As shiwuchuli = TaskTests.newtask("整理档案")
        CatchPreview()
        Click(t.PictureBox14)
        Assert.Equal(1, PreviewPages.Count)
        ' The preview must show ink where the label was dropped and none where it started, which
        ' ties the saved layout to what shiwuchuli draws.
        Assert.True(ink(PreviewPages(0), 591, 276, 60, 20) > 0)
        Assert.Equal(0, ink(PreviewPages(0), 138, 197, 60, 20))
    End Sub

    <Fact>
    Public Sub OffsetsShiftTheFieldsAndResetPutsThemBack()
        Login()
        Messages.Clear()
        Dim f As shiwudanprn1 = openlayout()
        ' The offsets move every field together: Label5 goes from (138, 197) to (158, 187), x + 20
        ' and y − 10, and Label1 must then sit 20 right of and 10 above its base of (228, 47).
        f.NumericUpDown1.Value = 20
        f.NumericUpDown2.Value = -10
        Assert.Equal(New Point(158, 187), f.Label5.Location)
        Assert.Equal(New Point(248, 37), f.Label1.Location)
        ' Dragging Label9 as well checks that the reset restores dragged positions, not only the
        ' offsets.
        Drag(f.Label9, 40, 0)
        Click(f.Button6)
        Assert.Equal(0D, f.NumericUpDown1.Value)
        Assert.Equal(New Point(138, 197), f.Label5.Location)
        Assert.Equal(New Point(138, 315), f.Label9.Location)
        ' The reset must finish without any message box.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PreviewAndTestPrintDrawTheSampleSheet()
        Login()
        Messages.Clear()
        Dim f As shiwudanprn1 = openlayout()
        CatchPreview()
        Click(f.Button2)
        Assert.Equal(1, PreviewPages.Count)
        Assert.Equal(New Size(827, 1169), PreviewPages(0).Size)
        ' The sample sheet is drawn where the designer's Label12 stands, so ink is looked for at
        ' that label's position.
        Assert.True(ink(PreviewPages(0), f.Label12.Left, f.Label12.Top, 60, 20) > 0)
        Click(f.Button4)
        Assert.Empty(Messages)
        ' The test print must log one entry ending in this text.
        Assert.Equal(1L, Sql("select count(*) from dj_log where nr like '%打印测试事务单格式'"))
    End Sub

    <Fact>
    Public Sub ASwdPngBesideTheProgramIsTheSheetsBackground()
        Dim png As String = Path.Combine(Folder, "swd.png")
        ' The gray image is only 8×8. Gray at (400, 600), far outside it, shows that the
        ' background covers the panel and the page and is not drawn at its own size in the corner.
        Using b As New Bitmap(8, 8)
            Graphics.FromImage(b).Clear(Color.Gray)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Try
            Login()
            Dim f As shiwudanprn1 = openlayout()
            Assert.Equal(Color.Gray.ToArgb(), CType(f.Panel2.BackgroundImage, Bitmap).GetPixel(400, 600).ToArgb())
            CatchPreview()
            Click(f.Button2)
            Assert.Equal(Color.Gray.ToArgb(), CType(PreviewPages(0), Bitmap).GetPixel(400, 600).ToArgb())
            Click(f.Button3)
            Dim t As shiwuchuli = TaskTests.newtask("整理档案")
            CatchPreview()
            Click(t.PictureBox14)
            Assert.Equal(Color.Gray.ToArgb(), CType(PreviewPages(0), Bitmap).GetPixel(400, 600).ToArgb())
        Finally
            ' Deleting the file in Finally keeps it out of later tests even when an assert fails.
            File.Delete(png)
        End Try
    End Sub
End Class
