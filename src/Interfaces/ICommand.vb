Namespace Interfaces
''' <summary>
''' One pinpad function. Execute builds the request from Globals.FunctionInput and sends it through
''' the given deal; ExecuteXml sends a request XML as it is. Both return a result code, 0 on success.
''' </summary>
Public Interface ICommand
    Function GetXml() As String
    Function IsSupported() As Boolean
    Function Execute(ByRef deal As CaspitPayment.RequestTreatment) As Integer
    Function ExecuteXml(xml As String) As Integer
End Interface
End Namespace
