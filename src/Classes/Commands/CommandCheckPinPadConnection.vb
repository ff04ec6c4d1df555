' Builds a request carrying six check flags from the shared function input, logs and shows its
' XML, sends it through a RequestTreatment and, on success, parses and shows the reply. Execute
' fills the Request from the form's settings, while ExecuteXml sends caller-supplied XML as it is.
' In both, an exception during the send becomes the code 20023, and ParseResponseXml must return 0
' before XmlParse runs. The Request and the reply object are fields reused across calls, so any
' value not set again keeps its earlier content.
Imports SmartRetailTester.Classes.XML
Imports CaspitPayment

Namespace Classes.Commands

    Public Class CommandCheckPinPadConnection
        Inherits CXmlCommand
        Implements SmartRetailTester.Interfaces.ICommand

        Private _pFunctionInput As CFunctionInput
        ''' <summary>
        ''' Used only by ExecuteXml; Execute sends through the RequestTreatment it is given.
        ''' </summary>
        Private ReadOnly _deal As New RequestTreatment
        Private _input As New Request
        Private _output As New GlobalObject

        Public Sub New()
            Globals.CommandInit(_deal, _input)

        End Sub


        ''' <summary>
        ''' Also writes the XML into the form's request box, so each call refreshes that display.
        ''' </summary>
        Public Function GetXml() As String Implements SmartRetailTester.Interfaces.ICommand.GetXml
            Try
                Dim xml As String = _input.GetXml()
                Globals.Opener.txtRequestXML.Text = xml
                Return xml
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
            End Try
            Return 0
        End Function

        Public Function IsSupported() As Boolean Implements SmartRetailTester.Interfaces.ICommand.IsSupported
            Return True
        End Function

        Public Function Execute(ByRef deal As RequestTreatment) As Integer Implements SmartRetailTester.Interfaces.ICommand.Execute
            ' Re-initialises with the caller's RequestTreatment, the object that will actually
            ' send this Request.
            Globals.CommandInit(deal, _input)
            _pFunctionInput = FunctionInput
            ' The ID is the local time as 14 digits, year through second, so two requests made
            ' within the same second share an ID.
            _input.RequestId = Date.Now.ToString("yyyyMMddHHmmss")
            _input.TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalID, "")
            _input.TimeoutInSeconds = _pFunctionInput.TimeoutInSeconds
            _input.TermNo = _pFunctionInput.TermNo
            ' Each Boolean flag is sent as a string: "1" for True and "0" for False, so CheckShva
            ' True sends "1".
            _input.CheckShva = IIf(_pFunctionInput.CheckShva, "1", "0")
            _input.CheckSwitch = IIf(_pFunctionInput.CheckSwitch, "1", "0")
            _input.CheckCaspitHost = IIf(_pFunctionInput.CheckCaspitHost, "1", "0")
            _input.CheckTMS = IIf(_pFunctionInput.CheckTms, "1", "0")
            _input.CheckCertServer = IIf(_pFunctionInput.CheckCertServer, "1", "0")
            _input.CheckReportServer = IIf(_pFunctionInput.CheckReportServer, "1", "0")

            Opener.ClearOutputFields()
            Opener.AddToLog(GetXml(), True)

            Dim rc As Integer
            Try
                ' In build-only mode the XML has already been logged and shown; 0 is returned
                ' without sending.
                If _pFunctionInput.IsBuildXmlOnly = True Then Return 0
                rc = deal.PerformingTransactionObj(_input, _output)
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try

            If rc <> 0 Then
                Return rc

            End If

            ' The response box is filled only when both parsing steps return 0.
            ResponseXML = _output.Xml
            rc = ParseResponseXml()
            If rc <> 0 Then Return rc
            rc = XmlParse()
            If rc = 0 Then Opener.txtResponse.Text = ResponseXML
            Return rc

        End Function

        Public Overrides Function BuildRequestXml() As Integer
            Return 0
        End Function

        Public Function ExecuteXml(ByVal xml As String) As Integer Implements SmartRetailTester.Interfaces.ICommand.ExecuteXml
            Dim rc As Integer
            Dim response As String = ""
            Try
                If (_input Is Nothing) Then _input = New Request
                rc = _deal.PerformingTransactionXml(xml, response)
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try
            If rc <> 0 Then Return rc
            ResponseXML = response
            rc = ParseResponseXml()
            If rc = 0 Then rc = XmlParse()
            Return rc
        End Function
    End Class

End Namespace
