' Sends a configuration Request whose content depends on two form checkboxes, then parses the
' reply. Execute resets the terminal ID and three step-related fields to empty, and fills them
' back in from the checkboxes and the function input. It sends the Request through the
' RequestTreatment passed in and records the result code and its description on the form before
' parsing. ExecuteXml sends raw XML through the instance's own RequestTreatment and parses the
' reply without touching those form fields. In both, a send exception becomes 20023, and XmlParse
' runs only when ParseResponseXml returns 0.
Imports System.Xml.Serialization
Imports CaspitPayment

Namespace Classes.Commands

    Public Class CommandZennotraMiniPinPadConfiguration
        Inherits Classes.XML.CXmlCommand
        Implements SmartRetailTester.Interfaces.ICommand

        Private _pFunctionInput As CFunctionInput
        Private ReadOnly _deal As New RequestTreatment
        Private _input As New Request
        Private _output As New CaspitPayment.GlobalObject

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
            ' Re-initialises with the caller's RequestTreatment, the one used for sending below.
            Globals.CommandInit(deal, _input)
            _pFunctionInput = FunctionInput
            _input.TermNo = _pFunctionInput.TermNo
            _input.RequestId = Date.Now.ToString("yyyyMMddHHmmss")
            Opener.TextBoxRequestId.Text = _input.RequestId

            ' Clearing first keeps values from an earlier run out of this request, since the
            ' Request object is reused.
            _input.TranStepsAddress = String.Empty
            _input.TerminalId = String.Empty
            _input.MustTranSteps = String.Empty
            _input.EnableTranSteps = String.Empty

            ' With "without terminal ID" ticked, all four fields go empty. Unticked with "set"
            ' unticked, only the terminal ID is sent. With "set" ticked and EnableTranSteps False,
            ' both flags go as "1" or "0" and the address stays empty.
            If Not Globals.Opener.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Checked Then
                _input.TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalID, "")

                If Globals.Opener.CheckBoxSetPinPadConfiguration2.Checked Then
                    _input.MustTranSteps = IIf(_pFunctionInput.MustTranSteps, "1", "0")
                    _input.EnableTranSteps = IIf(_pFunctionInput.EnableTranSteps, "1", "0")

                    If _pFunctionInput.EnableTranSteps Then
                        _input.TranStepsAddress = _pFunctionInput.TranStepsAddress
                    End If
                End If
            End If

            Opener.ClearOutputFields()
            Opener.AddToLog(GetXml(), True)

            ' rc is a Short here, so any code must fit in -32768 to 32767; 20023 does.
            Dim rc As Short

            Try
                If _pFunctionInput.IsBuildXmlOnly = True Then
                    Return 0
                End If
                rc = deal.PerformingTransactionObj(_input, _output)
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try


            ' Runs for every send outcome, success or failure, but not in build-only mode, which
            ' has already returned.
            Opener.ResultCode = rc
            Opener.ResultDescription = Globals.ErrorHandler.GetResultDescription(rc)

            If rc <> 0 Then
                Return rc
            End If

            ResponseXML = _output.Xml
            rc = ParseResponseXml()

            ' This method does not write the response box.
            If rc = 0 Then
                rc = XmlParse()
            End If

            Return rc

        End Function

        Public Function ExecuteXml(ByVal xml As String) As Integer Implements SmartRetailTester.Interfaces.ICommand.ExecuteXml
            Dim rc As Integer
            Dim response As String = ""
            Try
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
            If rc = 0 Then rc = XmlParse()
            Return rc
        End Function
    End Class

End Namespace
