Imports System.Globalization
Imports System.Xml.Linq

Namespace CaspitPayment

    ''' <summary>
    ''' Stand-in for the pinpad device that RequestTreatment talks to, which is not to be had here.
    ''' One pinpad serves the whole program, so what one request stores the next one sees. It reads
    ''' each request XML and computes its answer from it: a Response with the ResultCode, the
    ''' request's RequestId and what the Command asks for.
    ''' </summary>
    Public NotInheritable Class PinpadStandIn

        ''' <summary>The codes this pinpad gives besides 0.</summary>
        Private Const UnreadableRequest As Integer = 1
        Private Const MissingData As Integer = 101
        Private Const NoTransaction As Integer = 102
        Private Const UnknownCommand As Integer = 103

        Private Const TestCardTrack2 As String = "4111111111111111=30122010000000000000"
        Private Shared ReadOnly ConfigurationNames As String() = {"EnableTranSteps", "MustTranSteps", "TranStepsAddress"}
        Private Shared ReadOnly Hosts As String() = {"Shva", "Switch", "CaspitHost", "TMS", "CertServer", "ReportServer"}

        Private Shared ReadOnly _lock As New Object
        Private Shared _configuration As New Dictionary(Of String, String)
        Private Shared _lastTransaction As Payment
        Private Shared _uidCounter As Integer

        Private Class Payment
            Public TerminalId, Uid, TranType, Currency As String
            Public Amount As Integer
        End Class

        ''' <summary>
        ''' Switches the pinpad off and on: it forgets its configuration and its last transaction.
        ''' </summary>
        Public Shared Sub Restart()
            SyncLock _lock
                _configuration = New Dictionary(Of String, String)
                _lastTransaction = Nothing
            End SyncLock
        End Sub

        ''' <summary>
        ''' Returns 0 with the answer in responseXml, or UnreadableRequest and no answer when the
        ''' request is not XML.
        ''' </summary>
        Friend Shared Function Answer(requestXml As String, ByRef responseXml As String) As Integer
            Dim request As XElement
            Try
                request = XElement.Parse(requestXml)
            Catch ex As Exception
                Return UnreadableRequest
            End Try
            Dim response As New XElement("Response", New XElement("ResultCode", 0), New XElement("RequestId", Field(request, "RequestId")))
            SyncLock _lock
                response.Element("ResultCode").Value = Handle(request, response).ToString()
            End SyncLock
            responseXml = response.ToString()
            Return 0
        End Function

        Private Shared Function Handle(request As XElement, response As XElement) As Integer
            Select Case Field(request, "Command")
                Case "ZennotraMiniDisplay"
                    Return If(HasValue(request, "Line1", "Line2", "Line3", "Line4"), 0, MissingData)
                Case "ZennotraMiniInput"
                    Return If(HasValue(request, "Line1", "Line2"), 0, MissingData)
                Case "ZennotraMiniGeneric"
                    If Field(request, "SubCommand") <> "8" Then Return 0
                    If Not HasValue(request, "Address") Then Return MissingData
                    response.Add(New XElement("Address", Field(request, "Address")))
                    Return 0
                Case "ZennotraMiniCommit"
                    If Not HasValue(request, "RequestId") OrElse AmountOf(request) <= 0 Then Return MissingData
                    Pay(request, response)
                    Return 0
                Case "ZennotraMiniPinPadConfiguration"
                    For Each name As String In ConfigurationNames
                        If HasValue(request, name) Then _configuration(name) = Field(request, name)
                    Next
                    For Each name As String In ConfigurationNames
                        If _configuration.ContainsKey(name) Then response.Add(New XElement(name, _configuration(name)))
                    Next
                    If HasValue(request, "TerminalId") Then response.Add(New XElement("TerminalId", Field(request, "TerminalId")))
                    Return 0
                Case "ZennotraMiniTransactionQuery"
                    If _lastTransaction Is Nothing Then Return NoTransaction
                    response.Add(New XElement("EMV_Output", Receipts(_lastTransaction)))
                    Return 0
                Case "CheckPinPadConnection"
                    Dim checkedAny As Boolean = False
                    For Each host As String In Hosts
                        If Field(request, "Check" & host) = "1" Then
                            response.Add(New XElement(host, 0))
                            checkedAny = True
                        End If
                    Next
                    Return If(checkedAny, 0, MissingData)
                Case "Swipe"
                    response.Add(New XElement("Track2", TestCardTrack2))
                    Return 0
                Case "PaymentSyncPcl"
                    If AmountOf(request) <= 0 Then Return MissingData
                    Pay(request, response)
                    response.Add(Receipts(_lastTransaction))
                    Return 0
                Case Else
                    Return UnknownCommand
            End Select
        End Function

        ''' <summary>
        ''' Makes the request the last transaction under a new Uid, and answers the Uid.
        ''' </summary>
        Private Shared Sub Pay(request As XElement, response As XElement)
            _uidCounter += 1
            _lastTransaction = New Payment With {
                .TerminalId = Field(request, "TerminalId"),
                .Amount = AmountOf(request),
                .Uid = Date.Now.ToString("yyyyMMddHHmmss") & _uidCounter.ToString("000"),
                .TranType = Field(request, "TranType"),
                .Currency = Field(request, "Currency")}
            response.Add(New XElement("Uid", _lastTransaction.Uid))
        End Sub

        ''' <summary>
        ''' The two receipts of a payment. Hebrew text goes out in visual order, as the device sends
        ''' it: the label's letters reversed and put after the value.
        ''' </summary>
        Private Shared Function Receipts(payment As Payment) As XElement()
            Return {New XElement("ReceiptCustomer", ReceiptLines(payment, "העתק ללקוח")),
                    New XElement("ReceiptMerchant", ReceiptLines(payment, "העתק לסוחר"))}
        End Function

        Private Shared Function ReceiptLines(payment As Payment, copyLabel As String) As XElement()
            Dim lines As New List(Of String) From {StrReverse(copyLabel), "Terminal " & payment.TerminalId}
            If Not String.IsNullOrEmpty(payment.TranType) Then lines.Add("TranType " & payment.TranType)
            lines.Add((payment.Amount / 100).ToString("0.00", CultureInfo.InvariantCulture) & " " & StrReverse("סכום"))
            Select Case payment.Currency
                Case "1" : lines.Add("Currency ILS")
                Case "2" : lines.Add("Currency USD")
            End Select
            lines.Add("Uid " & payment.Uid)
            Return lines.Select(Function(line) New XElement("Line", line)).ToArray()
        End Function

        Private Shared Function Field(request As XElement, name As String) As String
            Dim element As XElement = request.Element(name)
            Return If(element Is Nothing, Nothing, element.Value)
        End Function

        Private Shared Function HasValue(request As XElement, ParamArray names As String()) As Boolean
            Return names.Any(Function(name) Not String.IsNullOrEmpty(Field(request, name)))
        End Function

        Private Shared Function AmountOf(request As XElement) As Integer
            Dim amount As Integer
            Integer.TryParse(Field(request, "Amount"), amount)
            Return amount
        End Function

    End Class

End Namespace
