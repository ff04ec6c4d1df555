''' <summary>
''' What the whole program shares: the main form, the request fields the user sets, and the helpers
''' every command uses.
''' </summary>
Public Module Globals
    Public Opener As FrmMain
    Public FunctionInput As New Classes.CFunctionInput
    Public ErrorHandler As New CErrorHandler
    Public RegistryManager As New CRegistryManager

    ''' <summary>
    ''' Names the selected function in the request's Command, so the request says what it asks for.
    ''' </summary>
    Public Sub CommandInit(deal As CaspitPayment.RequestTreatment, input As CaspitPayment.Request)
        input.Command = FunctionInput.ApiFunctionCode.ToString
    End Sub
End Module
