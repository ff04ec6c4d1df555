' Sends a Request with a language, two Line values and four Align values, under a fresh timestamp
' request ID, then parses the reply. Execute fills the Request from the function input, logs and
' displays its XML and sends it through the RequestTreatment passed in. ExecuteXml sends
' caller-supplied XML through the instance's own RequestTreatment. A send exception becomes 20023,
' and XmlParse runs only after ParseResponseXml returns 0.
Imports SmartRetailTester.Classes.XML
Imports CaspitPayment

Namespace Classes.Commands

    Public Class CommandZennotraMiniInput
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
            ' A 14-digit local timestamp, year through second; it is also written to the form's
            ' request ID box, where other commands can read it.
            _input.RequestId = Date.Now.ToString("yyyyMMddHHmmss")
            Opener.TextBoxRequestId.Text = _input.RequestId

            _input.Language = _pFunctionInput.Language

            ' Only Line1 and Line2 are assigned here; any other Line members keep whatever the
            ' reused Request already held.
            _input.Line1 = _pFunctionInput.Line1
            _input.Line2 = _pFunctionInput.Line2
            _input.Align1 = _pFunctionInput.Align1
            _input.Align2 = _pFunctionInput.Align2
            _input.Align3 = _pFunctionInput.Align3
            _input.Align4 = _pFunctionInput.Align4

            Opener.ClearOutputFields()
            Opener.AddToLog(GetXml(), True)

            Dim rc As Integer
            Try
                ' Build-only mode returns 0 once the XML has been logged and shown, without
                ' sending.
                If _pFunctionInput.IsBuildXmlOnly = True Then
                    Return 0
                End If
                rc = deal.PerformingTransactionObj(_input, _globalObj)
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try

            ' Any nonzero send code, including 20023 from an exception, is returned before
            ' parsing.
            If rc <> 0 Then
                Return rc
            End If

            ResponseXML = _globalObj.Xml
            rc = ParseResponseXml()

            If rc <> 0 Then
                Return rc
            End If

            rc = XmlParse()

            If rc <> 0 Then
                Return rc
            End If

            ' Written only when both parsing steps return 0.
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
                ' Sends the xml argument unchanged through the constructor-initialised
                ' RequestTreatment.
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
