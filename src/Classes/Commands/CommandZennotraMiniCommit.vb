' Sends a Request carrying an amount, surcharge, language and action, reusing the request ID
' currently shown on the form, and parses the reply. Execute builds the Request from the function
' input and sends it through the RequestTreatment passed in, while ExecuteXml sends raw XML
' through the instance's own one. In both, an exception during the send gives 20023, and
' ParseResponseXml must return 0 before XmlParse runs. The Request is a reused field, so members
' not set here keep earlier values.
Imports SmartRetailTester.Classes.XML
Imports CaspitPayment

Namespace Classes.Commands

    Public Class CommandZennotraMiniCommit
        Inherits CXmlCommand
        Implements SmartRetailTester.Interfaces.ICommand

        Private _pFunctionInput As CFunctionInput
        Private ReadOnly _deal As New RequestTreatment
        Private _input As New Request
        Private _globalObj As New GlobalObject

        Public Sub New()
            ' The only initialisation this class does; Execute sends through the caller's
            ' RequestTreatment without re-initialising with it.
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
            _input.Amount = _pFunctionInput.Amount
            _input.TermNo = _pFunctionInput.TermNo
            ' The ID is read from the form, not generated, so it matches whatever is in the box,
            ' such as an ID written there by the display, generic or input commands.
            _input.RequestId = Opener.TextBoxRequestId.Text
            _input.Surcharge = _pFunctionInput.Surcharge

            _input.Language = _pFunctionInput.Language
            _input.Action = _pFunctionInput.Action

            Opener.ClearOutputFields()
            Opener.AddToLog(GetXml(), True)

            Dim rc As Integer
            Try
                ' In build-only mode the XML is logged and shown but not sent, and 0 is returned.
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

            ResponseXML = _globalObj.Xml
            rc = ParseResponseXml()

            If rc <> 0 Then
                Return rc
            End If

            rc = XmlParse()

            If rc <> 0 Then
                Return rc
            End If

            ' The response box is updated only after both parsing steps return 0.
            Opener.txtResponse.Text = ResponseXML

            Return 0
        End Function

        Public Function ExecuteXml(ByVal xml As String) As Integer Implements SmartRetailTester.Interfaces.ICommand.ExecuteXml
            Dim rc As Integer
            Dim response As String = ""
            Try
                ' The request sent is the xml argument itself; _input is only recreated when it is
                ' Nothing.
                If _input Is Nothing Then
                    _input = New Request
                End If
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
