''' <summary>
''' A received message opened from the register dxjsbb. It is dxxs with the flag value 2, which
''' makes hydjnew_Load and shiwuchuli_Load read this window rather than dxxs.
''' </summary>
Public Class dxxscxbb
    Protected Overrides ReadOnly Property dxbj() As Integer
        Get
            Return 2
        End Get
    End Property
End Class
