''' <summary>
''' The program's own return codes.
''' </summary>
Public Class SmartRetailReturnCode
    Public Class SRCodesIns
        Public Const iSuccess As Integer = 0
    End Class
End Class
