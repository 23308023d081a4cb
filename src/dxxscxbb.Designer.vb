<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxxscxbb
    Inherits dxxs

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'dxxscxbb
        '
        Me.Name = "dxxscxbb"
        Me.Text = "短信查询显示"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
