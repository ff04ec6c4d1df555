' Sends HTTP GET commands to a payment terminal, which is addressed by TerminalIpAddress,
' TerminalTcpPortNumber and TerminalId, so these must be set before any call. Each method builds a
' query URL and sends a request without keep-alive, using an optional timeout. It then reads the
' whole response body and returns 0 on success, or 20006 if any step throws. PaymentSync sends an
' INT_IN string and returns the reply through sIntOt, and the full-communication call passes its
' reply to Opener for display.
Imports System.Net

Namespace Classes
Public Class CHttpRequest

    Property TerminalId As String
    Property TimeoutInSeconds As Short
    Property TerminalIpAddress As String
    Property TerminalTcpPortNumber As Integer

    Function PaymentSync(sIntIn As String, ByRef sIntOt As String) As Short
        Dim sCall As String
        ' sIntIn is escaped so that characters such as '&' or spaces in the tag string cannot
        ' split the query, while TerminalId is inserted as it stands.
        sCall = "http://" & TerminalIpAddress & ":" & TerminalTcpPortNumber & "/CASPITPAYMENTSYNC?TERMINALID=" & TerminalId & "&INT_IN=" & Uri.EscapeDataString(sIntIn) & "&RANDOM=123456"
        Opener.DisplayHTTPRequestOnXmlViewer(sCall)
        ' Lets the UI handle pending messages, such as repainting the viewer, before the blocking
        ' GetResponse call.
        Application.DoEvents()
        Debug.Print(sCall)
        Try
            Dim hwrq As HttpWebRequest = CType(WebRequest.Create(sCall), HttpWebRequest)
            hwrq.KeepAlive = False
            ' The timeout is given in milliseconds, so 30 seconds becomes 30000, and a value of
            ' zero or less keeps the HttpWebRequest default.
            If TimeoutInSeconds > 0 Then hwrq.Timeout = TimeoutInSeconds * 1000
            ' GetResponse throws on timeouts and on error status codes, so those cases also end in
            ' the catch block and return 20006.
            Dim hwrp As WebResponse = hwrq.GetResponse()
            Dim objReader As New System.IO.StreamReader(hwrp.GetResponseStream())
            sIntOt = objReader.ReadToEnd
            objReader.Close()
            hwrp.Close()
            Opener.DisplayXmlOnXmlViewer(sIntOt)
        Catch ex As Exception
            ' On failure sIntOt is left holding whatever the caller passed in, so callers must
            ' check the return code before using it.
            Return 20006
        End Try
        Return 0
    End Function

    Function ShvaFullCommunication(ByRef sStatisNis As String, ByRef sStatisDollar As String) As Short
        Dim sCall As String
        sCall = "http://" & TerminalIpAddress & ":" & TerminalTcpPortNumber & "/CASPITSHVAFULLCOMMUNICATION?TERMINALID=" & TerminalId & "&RANDOM=123456"
        Debug.Print(sCall)
        Try
            Dim hwrq As HttpWebRequest = CType(WebRequest.Create(sCall), HttpWebRequest)
            hwrq.KeepAlive = False
            If TimeoutInSeconds > 0 Then hwrq.Timeout = TimeoutInSeconds * 1000
            ' Unlike the other two calls, this one does not follow redirects.
            hwrq.AllowAutoRedirect = False
            Dim hwrp As WebResponse = hwrq.GetResponse()
            Dim objReader As New System.IO.StreamReader(hwrp.GetResponseStream())
            Dim sTableXmlOt As String = objReader.ReadToEnd
            objReader.Close()
            hwrp.Close()
            Opener.DisplayXmlOnXmlViewer(sTableXmlOt)
        Catch ex As Exception
            Return 20006
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Works as a reachability probe: the body is read and thrown away, so 0 only means the
    ''' terminal answered.
    ''' </summary>
    Function CheckPosConnection() As Short
        Dim sCall As String
        sCall = "http://" & TerminalIpAddress & ":" & TerminalTcpPortNumber & "/CASPITCHECKPOSCONNECTION?TERMINALID=" & TerminalId & "&RANDOM=123456"
        Debug.Print(sCall)
        Try
            Dim hwrq As HttpWebRequest = CType(WebRequest.Create(sCall), HttpWebRequest)
            hwrq.KeepAlive = False
            If TimeoutInSeconds > 0 Then hwrq.Timeout = TimeoutInSeconds * 1000
            Dim hwrp As WebResponse = hwrq.GetResponse()
            Dim objReader As New System.IO.StreamReader(hwrp.GetResponseStream())
            objReader.ReadToEnd()
            objReader.Close()
            hwrp.Close()
        Catch ex As Exception
            Return 20006
        End Try
        Return 0
    End Function

    Public Sub New()
    End Sub
End Class
End Namespace
