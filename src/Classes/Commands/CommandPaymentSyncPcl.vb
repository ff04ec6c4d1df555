' Sends a payment request as hand-built XML and reads back the result and receipts. Execute copies
' the command code, timeout and amount from the shared function input and the terminal id from the
' config file. BuildRequestXml writes these, with the terminal number, transaction type and
' currency, into a Request element. The text is shown and logged before ExecuteXml passes it to
' RequestTreatment. ParseResponseXml pulls the result code, transaction id and both receipts into
' the opener form, and XmlParse runs only after that succeeds.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Text
Imports System.Xml
Imports CaspitPayment
Imports SmartRetailTester.Classes.XML
Imports SmartRetailTester.Interfaces

Namespace Classes.Commands
    Public Class CommandPaymentSyncPcl
        Inherits CXmlCommand
        Implements ICommand

        ''' <summary>
        ''' Set at the start of each Execute and read by BuildRequestXml, so BuildRequestXml needs
        ''' Execute to have run first.
        ''' </summary>
        Private _pFunctionInput As CFunctionInput
        ' ReSharper disable once InconsistentNaming
        Private ReadOnly _deal As New RequestTreatment()
        ''' <summary>
        ''' Execute fills none of this object's fields, so GetXml serialises whatever state
        ''' construction left in it.
        ''' </summary>
        Private _input As New Request
        Private _output As New GlobalObject

        Private Shared _timer As Timers.Timer
        ' ReSharper disable once CollectionNeverUpdated.Local
        Private _property As PropertyDescriptor

        ' ReSharper disable once RedundantOverridden
        Public Sub New()
            Globals.CommandInit(_deal, _input)
        End Sub

        Public Function GetXml() As String Implements ICommand.GetXml
            ' Besides returning the serialised request, this copies it into the request text box.
            Dim output As String = _input.GetXml()
            Globals.Opener.txtRequestXML.Text = output
            Return output
        End Function

        Public Function IsSupported() As Boolean Implements ICommand.IsSupported
            Return True
        End Function

        ''' <summary>
        ''' Builds the request from the function input, shows and logs it, and sends it through
        ''' ExecuteXml. In build-only mode it returns 0 without sending.
        ''' </summary>
        Public Function Execute(ByRef deal As RequestTreatment) As Integer Implements ICommand.Execute
            _pFunctionInput = Globals.FunctionInput
            Command = _pFunctionInput.ApiFunctionCode.ToString
            ' The terminal id is read from the config file's TerminalID entry, with an empty
            ' string when it is absent.
            TerminalId = UtilsLib.UtilsL.ConfigIniValue(UtilsLib.UtilsL.ConfigIniType.TerminalID, "")
            TimeoutInSeconds = _pFunctionInput.TimeoutInSeconds
            Amount = _pFunctionInput.Amount

            Globals.Opener.ClearOutputFields()
            BuildRequestXml()
            Globals.Opener.txtRequestXML.Text = RequestXML
            Globals.Opener.AddToLog(RequestXML, True)
            ' Build-only mode stops after the request has been shown and logged, so nothing is
            ' sent.
            If _pFunctionInput.IsBuildXmlOnly Then Return SmartRetailReturnCode.SRCodesIns.iSuccess
            Return ExecuteXml(RequestXML)
        End Function

        Private Function GetPropertyValue(value As String, [property] As String) As String
            ' Looks the property up on the String type itself. A name that String does not have
            ' yields Nothing here, and the next line then throws.
            Dim props As PropertyInfo = value.GetType().GetProperty([property])
            Return CStr(props.GetValue(value, Nothing))
        End Function

        Public Overrides Function BuildRequestXml() As Integer
            ' The output has no XML declaration and uses four-space indentation. The child
            ' elements always come out in the order written below.
            Dim oSettings As New XmlWriterSettings With {
                .OmitXmlDeclaration = True,
                .Indent = True,
                .IndentChars = "    "
            }
            Dim xmlFinal As New StringBuilder
            Using xw As XmlWriter = XmlWriter.Create(xmlFinal, oSettings)
                xw.WriteStartElement("Request")
                xw.WriteElementString("Command", Command)
                xw.WriteElementString("TerminalId", TerminalId)
                xw.WriteElementString("Timeout", TimeoutInSeconds.ToString)
                xw.WriteElementString("TermNo", _pFunctionInput.TermNo)
                xw.WriteElementString("TranType", _pFunctionInput.TransactionType)
                xw.WriteElementString("Amount", Amount)
                xw.WriteElementString("Currency", _pFunctionInput.CurrencyCode)
            End Using
            ' RequestXML is read only after End Using disposes the writer, which flushes the
            ' closing Request tag into the StringBuilder.
            RequestXML = xmlFinal.ToString()
            Return SmartRetailReturnCode.SRCodesIns.iSuccess
        End Function

        ''' <summary>
        ''' A failed send returns its code. Otherwise the value returned is decided by the response:
        ''' an empty response gives 10053, else ParseResponseXml runs, and XmlParse runs only if that
        ''' succeeds.
        ''' </summary>
        Public Function ExecuteXml(ByVal xml As String) As Integer Implements ICommand.ExecuteXml
            ' printer
            Dim iReturnCode As Integer
            Dim strResponseXml As String = ""
            Try
                ' This only ensures _input exists; the send below uses the xml argument, not
                ' _input.
                If _input Is Nothing Then _input = New Request()
                iReturnCode = _deal.PerformingTransactionXml(xml, strResponseXml)
            Catch ex As Exception
                Globals.Opener.AddToLog(ex.Message, True)
                ' Any exception from the send is logged and turned into 20023, so callers see a
                ' code rather than an exception.
                iReturnCode = 20023
            End Try

            If iReturnCode <> SmartRetailReturnCode.SRCodesIns.iSuccess Then Return iReturnCode

            ResponseXML = strResponseXml
            If String.IsNullOrEmpty(ResponseXML) Then Return 10053

            iReturnCode = ParseResponseXml()
            If iReturnCode = SmartRetailReturnCode.SRCodesIns.iSuccess Then iReturnCode = XmlParse()
            Return iReturnCode
        End Function

        Public Overrides Function ParseResponseXml() As Integer
            ' The empty check is repeated because ParseResponseXml can also be called directly,
            ' outside ExecuteXml.
            If String.IsNullOrEmpty(ResponseXML) Then Return 10053
            Globals.Opener.AddToLog($"XML Response is {ResponseXML}", True)


            Try
                ' Elements are looked up only among the root's direct children. A missing one is
                ' skipped and leaves the earlier property value in place. Malformed XML or a
                ' non-numeric ResultCode (CInt throws) ends in the catch and returns 20022.
                Dim xml As XElement = XElement.Parse(ResponseXML)
                Dim tag As XElement = xml.Element("ResultCode")
                If tag IsNot Nothing Then
                    ResultCode = CInt(tag.Value)
                End If

                tag = xml.Element("Uid")
                If tag IsNot Nothing Then
                    TransactionId = tag.Value
                    Globals.Opener.txtTransactionId.Text = TransactionId
                End If

                tag = xml.Element("ReceiptCustomer")
                If tag IsNot Nothing Then
                    Dim s As New StringBuilder
                    Dim elements As IEnumerable(Of XElement) = tag.Elements("Line")
                    ' Each Line child is passed through HebrewReverse and ends with a newline, so
                    ' two Line elements give two text lines in the receipt.
                    For i As Integer = 0 To elements.Count - 1
                        s.AppendLine(GlobalFunction.HebrewReverse(elements(i).Value))
                    Next
                    CustomerReceipt = s.ToString
                    Globals.Opener.txtCustomerReceipt.Text = CustomerReceipt
                End If

                ' Built the same way as the customer receipt but shown in the merchant receipt
                ' box.
                tag = xml.Element("ReceiptMerchant")
                If tag IsNot Nothing Then
                    Dim s = New StringBuilder
                    Dim elements As IEnumerable(Of XElement) = tag.Elements("Line")
                    For i As Integer = 0 To elements.Count - 1
                        s.AppendLine(GlobalFunction.HebrewReverse(elements(i).Value))
                    Next
                    MerchantReceipt = s.ToString
                    Globals.Opener.txtMerchantReceipt.Text = MerchantReceipt
                End If
                Return SmartRetailReturnCode.SRCodesIns.iSuccess
            Catch ex As Exception
                Return 20022
            End Try
        End Function
    End Class


End Namespace
