Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' Stand-in for the card terminal, a device not to be had here: an HTTP server answering the three
''' calls the program's CHttpRequest makes. It reads the sale from INT_IN, answers an XML INT_OT and
''' keeps the totals per currency until the next Shva full communication.
''' </summary>
Public Class TerminalServer

    ''' <summary>
    ''' INT_IN's tags in their fixed order: A (track 2) or B (card number), C amount with an optional
    ''' *stars part, D codes (two digits transaction type, one credit terms, one currency, two
    ''' transaction code), E, F/G/H installments, I, J, Z, S terminal, X and Y id.
    ''' </summary>
    Private Shared ReadOnly IntInPattern As New Regex(
        "^(?:A[\d=]*|B\d*)?C(?<amount>\d+)(?:\*(?<StarsAmount>\d+))?D(?<type>\d\d)(?<terms>\d)(?<currency>\d)(?<code>\d\d)" &
        "(?:E.*?)?(?:F(?<FirstPayment>\d+)G(?<NotFirstPayment>\d+)H(?<NoPayments>\d+))?(?:I\d{3})?J\d(?:Z.*?)?(?:S(?<terminal>.*?))?(?:X.*?)?(?:Y(?<Id>\d{9}))?$")

    Private ReadOnly _listener As New HttpListener
    Private ReadOnly _lock As New Object
    Private _transactionNumber As Integer
    Private _shekel As New Total
    Private _dollar As New Total

    Private Class Total
        Public Count As Integer
        Public Amount As Long
    End Class

    ''' <summary>address is host:port, such as 127.0.0.1:8080.</summary>
    Public Sub New(address As String)
        _listener.Prefixes.Add("http://" & address & "/")
    End Sub

    Public Sub Start()
        _listener.Start()
        Dim server As New Thread(AddressOf Serve) With {.IsBackground = True}
        server.Start()
    End Sub

    Public Sub [Stop]()
        _listener.Close()
    End Sub

    Private Sub Serve()
        While _listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = _listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim status As Integer = 200
            Dim body As XElement
            Dim terminalId As String = context.Request.QueryString("TERMINALID")
            SyncLock _lock
                Select Case context.Request.Url.AbsolutePath.ToUpperInvariant()
                    Case "/CASPITPAYMENTSYNC"
                        body = PaymentSync(terminalId, context.Request.QueryString("INT_IN"))
                        If body Is Nothing Then status = 400
                    Case "/CASPITSHVAFULLCOMMUNICATION"
                        body = ShvaFullCommunication(terminalId)
                    Case "/CASPITCHECKPOSCONNECTION"
                        body = New XElement("PosConnection", New XElement("TerminalId", terminalId), New XElement("Status", "Connected"))
                    Case Else
                        body = Nothing
                        status = 404
                End Select
            End SyncLock
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(If(body Is Nothing, "", body.ToString()))
            context.Response.StatusCode = status
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        End While
    End Sub

    ''' <summary>
    ''' Answers INT_OT for a sale, or Nothing for an empty terminal id, an INT_IN it can't read or
    ''' an amount of 0.
    ''' </summary>
    Private Function PaymentSync(terminalId As String, intIn As String) As XElement
        Dim sale As Match = IntInPattern.Match(If(intIn, ""))
        If String.IsNullOrEmpty(terminalId) OrElse Not sale.Success Then Return Nothing
        Dim amount As Long = Long.Parse(sale.Groups("amount").Value)
        If amount = 0 Then Return Nothing

        _transactionNumber += 1
        Dim total As Total = If(sale.Groups("currency").Value = "2", _dollar, _shekel)
        total.Count += 1
        total.Amount += amount

        Dim intOt As New XElement("INT_OT",
            New XElement("ResultCode", 0),
            New XElement("Amount", amount),
            New XElement("TerminalId", If(sale.Groups("terminal").Success, sale.Groups("terminal").Value, terminalId)),
            New XElement("TransactionNumber", _transactionNumber.ToString("000000")),
            New XElement("TransactionType", sale.Groups("type").Value),
            New XElement("CreditTerms", sale.Groups("terms").Value),
            New XElement("Currency", sale.Groups("currency").Value),
            New XElement("TransactionCode", sale.Groups("code").Value))
        For Each name As String In {"StarsAmount", "FirstPayment", "NotFirstPayment", "NoPayments", "Id"}
            If sale.Groups(name).Success Then intOt.Add(New XElement(name, sale.Groups(name).Value))
        Next
        Return intOt
    End Function

    ''' <summary>
    ''' Answers the count and the totals per currency since the last communication, then starts
    ''' them afresh.
    ''' </summary>
    Private Function ShvaFullCommunication(terminalId As String) As XElement
        Dim answer As New XElement("ShvaFullCommunication",
            New XElement("ResultCode", 0),
            New XElement("TerminalId", terminalId),
            New XElement("Count", _shekel.Count + _dollar.Count),
            New XElement("Shekel", New XElement("Count", _shekel.Count), New XElement("Total", _shekel.Amount)),
            New XElement("Dollar", New XElement("Count", _dollar.Count), New XElement("Total", _dollar.Amount)))
        _shekel = New Total
        _dollar = New Total
        Return answer
    End Function

End Class
