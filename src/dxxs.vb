''' <summary>
''' One received message: Label1 the sender's name (the number when no contact unit has it),
''' Label2 the time it came, Label3 the number and TextBox1 the text. The window that opens it
''' fills them; hydjnew_Load and shiwuchuli_Load read them when a button here opens those windows.
''' </summary>
Public Class dxxs
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    ''' <summary>
    ''' The value the buttons give dxjszhydjbj and dxjszswdjbj: 1 makes hydjnew_Load and
    ''' shiwuchuli_Load read dxxs, 2 (dxxscxbb) makes them read dxxscxbb.
    ''' </summary>
    Protected Overridable ReadOnly Property dxbj() As Integer
        Get
            Return 1
        End Get
    End Property

    Private Sub dxxs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setwinpostion(Me)
        Me.Opacity = 0.0
        Timer1.Interval = 100
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a new meeting registration as hydjmain's 会议登记 does; hydjnew_Load then takes the
    ''' number, the sender and the text from this window.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            curselecthybh = ""
            dxjszhydjbj = dxbj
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

    ''' <summary>
    ''' Opens a new task; shiwuchuli_Load names it after the number and takes the sender and the
    ''' text from this window.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            curselectswbh = ""
            dxjszswdjbj = dxbj
            If shiwuchuli.Visible = True Then
                shiwuchuli.Close()
            End If
            shiwuchuli.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Close()
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.BackgroundImage = My.Resources.x21
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BackgroundImage = My.Resources.x20
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub
End Class
