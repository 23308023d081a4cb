' Bare forms for the windows that hydjmain opens and that are written in full by their own issues.
Public Class dxjsjk
    Inherits System.Windows.Forms.Form
End Class

Public Class dxjsbb
    Inherits System.Windows.Forms.Form
End Class

Public Class dxfsbb
    Inherits System.Windows.Forms.Form
End Class

Public Class hydjsmsbirthday
    Inherits System.Windows.Forms.Form
End Class

Public Class dxxs
    Inherits System.Windows.Forms.Form
    Friend WithEvents Label1 As New Label
    Friend WithEvents Label3 As New Label
    Friend WithEvents TextBox1 As New TextBox
End Class

Public Class dxxscxbb
    Inherits System.Windows.Forms.Form
    Friend WithEvents Label1 As New Label
    Friend WithEvents Label3 As New Label
    Friend WithEvents TextBox1 As New TextBox
End Class

