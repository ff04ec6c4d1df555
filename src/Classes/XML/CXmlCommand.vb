Namespace Classes.XML
''' <summary>
''' Base of every command: the request and response XML and what is read from the response.
''' </summary>
Public MustInherit Class CXmlCommand
    Property RequestXML As String
    Property ResponseXML As String
    Property ResultCode As Integer
    Property TransactionId As String
    Property CustomerReceipt As String
    Property MerchantReceipt As String
    Property Command As String
    Property TerminalId As String
    Property TimeoutInSeconds As Integer
    Property Amount As Integer

    Public MustOverride Function BuildRequestXml() As Integer

    ''' <summary>
    ''' An empty response gives 10053. Otherwise the response is logged and ResultCode is read from
    ''' the root's ResultCode element; any exception gives 20022.
    ''' </summary>
    Public Overridable Function ParseResponseXml() As Integer
        If String.IsNullOrEmpty(ResponseXML) Then Return 10053
        Globals.Opener.AddToLog($"XML Response is {ResponseXML}", True)
        Try
            Dim tag As XElement = XElement.Parse(ResponseXML).Element("ResultCode")
            If tag IsNot Nothing Then ResultCode = CInt(tag.Value)
            Return SmartRetailReturnCode.SRCodesIns.iSuccess
        Catch ex As Exception
            Return 20022
        End Try
    End Function

    ''' <summary>
    ''' Shows the response on the form's XML viewer and returns the code the pinpad answered.
    ''' </summary>
    Public Function XmlParse() As Integer
        Globals.Opener.DisplayXmlOnXmlViewer(ResponseXML)
        Return ResultCode
    End Function
End Class
End Namespace
