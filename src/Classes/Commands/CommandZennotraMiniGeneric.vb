' Sends a Request identified by a sub-command, adding an address only for sub-command "8", and
' parses the reply. Execute stamps a fresh request ID, shows it on the form, fills the Request and
' sends it through the RequestTreatment passed in. ExecuteXml sends ready-made XML through the
' instance's own RequestTreatment. In both paths, a send exception becomes 20023, and XmlParse
' runs only when ParseResponseXml returns 0.
Imports SmartRetailTester.Classes.XML
Imports CaspitPayment

Namespace Classes.Commands

    Public Class CommandZennotraMiniGeneric
        Inherits CXmlCommand
        Implements SmartRetailTester.Interfaces.ICommand

        Private _pFunctionInput As CFunctionInput
        Private ReadOnly _deal As New RequestTreatment
        Private _input As New Request
        Private _globalObj As New GlobalObject

        Public Sub New()
            Globals.CommandInit(_deal, _input)

        End Sub

        Public Function GetXml() As String Implements SmartRetailTester.Interfaces.ICommand.GetXml
            Dim xml As String = _input.GetXml()
            Globals.Opener.txtRequestXML.Text = xml
            Return xml

        End Function

        Public Overrides Function BuildRequestXml() As Integer
            Return 0
        End Function

        Public Function IsSupported() As Boolean Implements SmartRetailTester.Interfaces.ICommand.IsSupported
            Return True
        End Function

        Public Function Execute(ByRef deal As RequestTreatment) As Integer Implements SmartRetailTester.Interfaces.ICommand.Execute
            _pFunctionInput = FunctionInput
            _input.TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalID, "")
            _input.TimeoutInSeconds = _pFunctionInput.TimeoutInSeconds

            _input.TermNo = _pFunctionInput.TermNo
            ' A 14-digit local timestamp, year through second, mirrored into the form's request ID
            ' box.
            _input.RequestId = Date.Now.ToString("yyyyMMddHHmmss")
            Opener.TextBoxRequestId.Text = _input.RequestId

            _input.SubCommand = _pFunctionInput.SubCommand

            ' Address is set only when SubCommand is exactly "8" and PingAddress compares unequal
            ' to Nothing. For example, "8" with an address sends that address, while "3" leaves
            ' Address at whatever the reused Request already held.
            If (_pFunctionInput.PingAddress <> Nothing) And (_input.SubCommand = "8") Then
                _input.Address = _pFunctionInput.PingAddress
            End If


            Opener.ClearOutputFields()
            Opener.AddToLog(GetXml(), True)

            Dim rc As Integer
            Try
                ' Build-only mode returns 0 after the XML is logged and displayed, without
                ' sending.
                If _pFunctionInput.IsBuildXmlOnly = True Then
                    Return 0
                End If
                rc = deal.PerformingTransactionObj(_input, _globalObj)
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try

            If rc <> 0 Then
                Return rc
            End If

            ' The reply is parsed only when the send returned 0; ParseResponseXml must then also
            ' return 0 before XmlParse runs.
            ResponseXML = _globalObj.Xml
            rc = ParseResponseXml()

            If rc <> 0 Then
                Return rc
            End If

            rc = XmlParse()

            If rc <> 0 Then
                Return rc
            End If

            ' Only a fully parsed reply reaches the response box.
            Opener.txtResponse.Text = ResponseXML

            Return 0
        End Function

        Public Function ExecuteXml(ByVal xml As String) As Integer Implements SmartRetailTester.Interfaces.ICommand.ExecuteXml
            Dim rc As Integer
            Dim response As String = ""
            Try
                If _input Is Nothing Then
                    _input = New Request
                End If
                ' Uses the instance's own RequestTreatment; the xml argument is sent as given.
                rc = _deal.PerformingTransactionXml(xml, response)
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try
            If rc <> 0 Then
                Return rc
            End If
            ResponseXML = response
            rc = ParseResponseXml()
            If rc = 0 Then
                rc = XmlParse()
            End If
            Return rc
        End Function
    End Class

End Namespace
