' Queries the last transaction by sending the fixed request ID "LAST" with an optional terminal
' number and XField, then extracts the result code and receipts from the reply. Execute and
' ExecuteXml both store the raw reply in ResponseXML inside the Try block and map a send exception
' to 20023. ParseResponseXml is overridden here to read the reply with LINQ to XML, and XmlParse
' runs only if it returns 0. The customer and merchant receipts it builds are kept in inherited
' properties and shown on the form.
Imports System.Text
Imports System.Xml.Linq
Imports CaspitPayment

Namespace Classes.Commands

    Public Class CommandZennotraMiniTransactionQuery
        Inherits Classes.XML.CXmlCommand
        Implements SmartRetailTester.Interfaces.ICommand

        Private _pFunctionInput As CFunctionInput
        Private ReadOnly _deal As New RequestTreatment
        Private _input As New Request
        Private _output As New CaspitPayment.GlobalObject

        Public Sub New()
            Globals.CommandInit(_deal, _input)

        End Sub


        ''' <summary>
        ''' Does no building and always returns 20006; the Request is filled in Execute instead.
        ''' </summary>
        Public Overrides Function BuildRequestXml() As Integer
            Return 20006
        End Function

        Public Function IsSupported() As Boolean Implements SmartRetailTester.Interfaces.ICommand.IsSupported
            Return True
        End Function

        Public Function Execute(ByRef deal As RequestTreatment) As Integer Implements SmartRetailTester.Interfaces.ICommand.Execute
            Globals.CommandInit(deal, _input)
            _pFunctionInput = FunctionInput

            ' A fixed ID rather than a timestamp, and nothing is written to the form's request ID
            ' box.
            _input.RequestId = "LAST"
            _input.TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalID, "")

            ' A TermNo of 0 is sent as an empty string instead of "0".
            If _pFunctionInput.TermNo <> 0 Then
                _input.TermNo = _pFunctionInput.TermNo
            Else
                _input.TermNo = ""
            End If

            ' A value equal to Nothing is replaced with an empty string.
            If _pFunctionInput.XField <> Nothing Then
                _input.XField = _pFunctionInput.XField
            Else
                _input.XField = ""
            End If

            Opener.ClearOutputFields()
            Opener.AddToLog(GetXml(), True)

            Dim rc As Integer
            Try
                If _pFunctionInput.IsBuildXmlOnly = True Then Return 0
                rc = deal.PerformingTransactionObj(_input, _output)
                ' Captured right after the send. If the send throws, ResponseXML keeps its
                ' previous value, but the nonzero code stops parsing.
                ResponseXML = _output.Xml
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try

            ' The form shows the send's code. A failed send returns it; otherwise the value
            ' returned comes from parsing below.
            Opener.ResultCode = rc
            Opener.ResultDescription = Globals.ErrorHandler.GetResultDescription(rc)
            If rc <> 0 Then Return rc

            rc = ParseResponseXml()
            If (rc = 0) Then rc = XmlParse()
            Return rc

        End Function

        Public Function ExecuteXml(ByVal xml As String) As Integer Implements SmartRetailTester.Interfaces.ICommand.ExecuteXml
            Dim rc As Integer
            Dim response As String = ""
            Try
                If (_input Is Nothing) Then _input = New Request
                ' Uses the constructor-initialised RequestTreatment and sends the xml argument
                ' unchanged.
                rc = _deal.PerformingTransactionXml(xml, response)
                ResponseXML = response
            Catch ex As Exception
                Opener.AddToLog(ex.Message, True)
                rc = 20023
            End Try
            If rc <> 0 Then Return rc
            rc = ParseResponseXml()
            If rc = 0 Then rc = XmlParse()
            Return rc
        End Function

        Public Function GetXml() As String Implements SmartRetailTester.Interfaces.ICommand.GetXml
            Dim xml As String = _input.GetXml()
            Globals.Opener.txtRequestXML.Text = xml
            Return xml
        End Function

        ''' <summary>
        ''' Any exception while parsing, such as malformed XML or a ResultCode that is not an
        ''' integer, returns 20022. Otherwise the result is 0, even when the expected elements are
        ''' absent.
        ''' </summary>
        Public Overrides Function ParseResponseXml() As Integer

            ' The whole reply is logged before parsing, so it is kept even when parsing fails.
            Opener.AddToLog(String.Format("XML Response is {0}", ResponseXML), True)

            Try

                Dim root = XElement.Parse(ResponseXML)
                Dim temp As XElement

                temp = root.Element("ResultCode")
                ' A missing ResultCode element leaves the inherited ResultCode unchanged.
                If temp IsNot Nothing Then ResultCode = CInt(temp.Value)

                temp = root.Element("EMV_Output")
                If temp IsNot Nothing Then
                    Dim tempChild As XElement

                    tempChild = temp.Element("ReceiptCustomer")
                    If tempChild IsNot Nothing Then

                        Dim sb As New StringBuilder
                        ' Each Line child becomes one text line, in document order, after passing
                        ' through HebrewReverse; three Line elements give three lines, each ending
                        ' in a line break.
                        Dim elements = tempChild.Elements("Line")
                        For i = 0 To elements.Count - 1
                            sb.AppendLine(HebrewReverse(elements(i).Value))
                        Next
                        CustomerReceipt = sb.ToString
                        Opener.txtCustomerReceipt.Text = CustomerReceipt
                    End If

                    ' Handled the same way as the customer receipt. Either receipt may be absent
                    ' on its own, and a missing one leaves its property and text box as they were.
                    tempChild = temp.Element("ReceiptMerchant")
                    If tempChild IsNot Nothing Then

                        Dim sb As New StringBuilder
                        Dim elements = tempChild.Elements("Line")
                        For i = 0 To elements.Count - 1
                            sb.AppendLine(HebrewReverse(elements(i).Value))
                        Next
                        MerchantReceipt = sb.ToString
                        Opener.txtMerchantReceipt.Text = MerchantReceipt
                    End If

                End If
            Catch ex As Exception
                Return 20022
            End Try
            Return 0
        End Function

    End Class

End Namespace
