' Runs a swipe request through the object API of RequestTreatment. Execute fills a Request from
' the shared function input, config file and current time, logs its XML, and sends it through the
' deal the caller passes. The response's Xml goes through ParseResponseXml and then XmlParse.
' ExecuteXml sends a raw XML string through this command's own _deal instead. BuildRequestXml
' returns 20006 and writes no RequestXML.
Imports System.ComponentModel
Imports CaspitPayment
Imports SmartRetailTester.Classes.XML
Imports SmartRetailTester.Interfaces

Namespace Classes.Commands
    Public Class CommandSwipe
        Inherits CXmlCommand
        Implements ICommand


        Private _pFunctionInput As CFunctionInput
        ' ReSharper disable once InconsistentNaming
        Private ReadOnly _deal As New RequestTreatment()
        Private _input As New Request
        Private ReadOnly _output As New GlobalObject


        ' ReSharper disable once RedundantOverridden
        Public Sub New()
            Globals.CommandInit(_deal, _input)
        End Sub


        Public Overrides Function BuildRequestXml() As Integer
            Return 20006
        End Function

        Public Function IsSupported() As Boolean Implements ICommand.IsSupported
            Return True
        End Function

        Public Function Execute(ByRef deal As RequestTreatment) As Integer Implements ICommand.Execute

            ' Re-initialises with the caller's deal, which is the object the send below goes
            ' through, rather than _deal.
            Globals.CommandInit(deal, _input)
            _pFunctionInput = Globals.FunctionInput

            ' The id is a 14-digit yyyyMMddHHmmss timestamp, so two requests built within the same
            ' second get the same id.
            _input.RequestId = DateAndTime.Now.ToString("yyyyMMddHHmmss")
            Globals.Opener.TextBoxRequestId.Text = _input.RequestId
            _input.Language = _pFunctionInput.Language
            ' Unlike the payment command, the terminal id here comes from the POS_ID config entry.
            _input.TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.POS_ID, "")
            _input.TermNo = _pFunctionInput.TermNo

            _input.TimeoutInSeconds = _pFunctionInput.TimeoutInSeconds


            Globals.Opener.ClearOutputFields()
            ' GetXml also copies the request into the request text box as it is logged.
            Globals.Opener.AddToLog(GetXml(), True)
            Dim iReturnCode As Integer
            Try
                ' Returning inside the Try means build-only mode logs the request but sends
                ' nothing, and reports success.
                If _pFunctionInput.IsBuildXmlOnly Then Return SmartRetailReturnCode.SRCodesIns.iSuccess
                iReturnCode = deal.PerformingTransactionObj(_input, _output)
            Catch ex As Exception
                Globals.Opener.AddToLog(ex.Message, True)
                iReturnCode = 20023
            End Try

            ' A failed send returns its code without parsing.
            If iReturnCode <> SmartRetailReturnCode.SRCodesIns.iSuccess Then Return iReturnCode

            ' The response text comes from the output object filled by the call, not from a string
            ' argument.
            ResponseXML = _output.Xml

            iReturnCode = ParseResponseXml()
            If iReturnCode = SmartRetailReturnCode.SRCodesIns.iSuccess Then iReturnCode = XmlParse()


            Return iReturnCode
        End Function


        ''' <summary>
        ''' Does the same send-and-parse steps as Execute but takes prepared XML and uses _deal. A
        ''' failed send returns its code before any parsing.
        ''' </summary>
        Public Function ExecuteXml(xml As String) As Integer Implements ICommand.ExecuteXml
            ' printer
            Dim iReturnCode As Integer
            Dim strResponseXml As String = ""
            Try
                If _input Is Nothing Then _input = New Request()
                iReturnCode = _deal.PerformingTransactionXml(xml, strResponseXml)
            Catch ex As Exception
                Globals.Opener.AddToLog(ex.Message, True)
                iReturnCode = 20023
            End Try

            If iReturnCode <> SmartRetailReturnCode.SRCodesIns.iSuccess Then Return iReturnCode

            ResponseXML = strResponseXml
            iReturnCode = ParseResponseXml()
            If iReturnCode = SmartRetailReturnCode.SRCodesIns.iSuccess Then iReturnCode = XmlParse()

            Return iReturnCode
        End Function


        Public Function GetXml() As String Implements ICommand.GetXml
            Dim output As String = _input.GetXml()
            Globals.Opener.txtRequestXML.Text = output
            Return output
        End Function


    End Class
End Namespace
