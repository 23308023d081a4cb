' Bare forms for the windows that hydjmain opens and that are written in full by their own issues.
Public Class hydjlist
    Inherits System.Windows.Forms.Form
End Class

Public Class bmset
    Inherits System.Windows.Forms.Form
End Class

Public Class syslog
    Inherits System.Windows.Forms.Form
End Class

Public Class AboutBox1
    Inherits System.Windows.Forms.Form
End Class

Public Class shiwudanprn1
    Inherits System.Windows.Forms.Form
End Class
