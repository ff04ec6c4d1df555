Imports System.Net
Imports System.Net.Sockets
Imports SmartRetailTester.Classes

Public Class TerminalTests
    Inherits FormTest

    ''' <summary>
    ''' Binding to port 0 lets the system choose an unused loopback port. The probe is stopped at
    ''' once so the port is free for TerminalServer to take.
    ''' </summary>
    Private Shared Function FreeLoopbackPort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    <Fact>
    Public Sub SaleCommunicationAndConnectionCheckReachTheTerminal()
        Dim port As Integer = FreeLoopbackPort()
        Dim terminal As New TerminalServer("127.0.0.1:" & port)
        terminal.Start()
        Try
            ' SetConfig puts this line before the shipped TerminalPort, and ConfigIniValue returns
            ' the first match, so the form talks to this server. FormTest's Dispose puts
            ' Config.ini back afterwards.
            SetConfig("TerminalPort", port)
            FunctionInput.Amount = 1500
            FunctionInput.CurrencyCode = CEnums.EnuCurrencyCode.Dollar
            ' The & and the space would break the query string if sent raw. The Id, which follows
            ' X in INT_IN, reaching the terminal shows the whole value arrived.
            FunctionInput.XField = "a&b c"
            FunctionInput.Id = 42
            Form.PaymentSync()
            Assert.Equal(0, Form.ResultCode)
            ' Dollar gives the currency digit 2: D0002 is type 00, terms 0 and currency 2, which
            ' TerminalServer counts under its dollar total.
            Assert.Contains("C1500D0002", Form.txtLog.Text)
            Assert.Equal("1500", Viewer().Element("Amount").Value)
            Assert.Equal("0880001", Viewer().Element("TerminalId").Value)
            Assert.Equal("000000042", Viewer().Element("Id").Value)

            Form.ShvaFullCommunication()
            Assert.Equal(0, Form.ResultCode)
            ' The communication answers the totals since the last one and then clears them, so
            ' only this test's 1500 is there.
            Assert.Equal("1500", Viewer().Element("Dollar").Element("Total").Value)

            Form.CheckPosConnection()
            Assert.Equal(0, Form.ResultCode)
        Finally
            ' Closing the listener makes GetContext throw, which ends the serving thread.
            terminal.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RefusedConnectionAndTimeoutGive20006()
        SetConfig("TerminalPort", FreeLoopbackPort())
        FunctionInput.Amount = 1500
        Form.PaymentSync()
        Assert.Equal(20006, Form.ResultCode)
        Assert.Equal("Terminal communication failed", Form.ResultDescription)

        ' This listener accepts TCP connections but never answers, so the request waits for the
        ' one-second timeout.
        Dim silentTerminal As New TcpListener(IPAddress.Loopback, 0)
        silentTerminal.Start()
        Try
            SetConfig("TerminalPort", CType(silentTerminal.LocalEndpoint, IPEndPoint).Port)
            FunctionInput.TimeoutInSeconds = 1
            Dim started As Date = Date.Now
            Form.PaymentSync()
            Assert.Equal(20006, Form.ResultCode)
            Assert.InRange((Date.Now - started).TotalSeconds, 0, 30)
        Finally
            silentTerminal.Stop()
        End Try
    End Sub

    Private Shared Function NewIntIn() As CIntIn
        Dim intIn As New CIntIn
        intIn.ClearFields()
        intIn.TerminalId = "0880001"
        Return intIn
    End Function

    <Fact>
    Public Sub AmountTagAndCodeWidths()
        Dim intIn As CIntIn = NewIntIn()
        intIn.Amount = 1500
        intIn.StarsAmount = 200
        intIn.TransactionType = CEnums.TransactionTypes.Debit
        intIn.CreditTerm = CEnums.EnuCreditTerms.Regular
        intIn.CurrencyCode = CEnums.EnuCurrencyCode.Shekel
        intIn.TransactionCode = CEnums.Enu_PanEntryMode_EntryMode.Telephone
        intIn.BuildINT_IN()
        ' An amount of 1500 with 200 as the stars part gives C1500*200. Debit, Regular, Shekel and
        ' Telephone give the D codes 01, 1, 1 and 50.
        Assert.Equal("C1500*200D011150J0S0880001", intIn.INT_IN)

        intIn = NewIntIn()
        intIn.BuildINT_IN()
        ' With every field cleared, the codes keep their widths as zeros and only J0 and S follow.
        Assert.Equal("C0D000000J0S0880001", intIn.INT_IN)
    End Sub

    <Fact>
    Public Sub InstallmentsComeTogetherOrNotAtAll()
        Dim intIn As CIntIn = NewIntIn()
        intIn.FirstPayment = 400
        intIn.NotFirstPayment = 300
        intIn.BuildINT_IN()
        ' Two of the three installment values are not enough: F, G and H are written only once
        ' NoPayments is set too.
        Assert.DoesNotContain("F", intIn.INT_IN)

        intIn.NoPayments = 3
        intIn.BuildINT_IN()
        Assert.Contains("D000000F400G300H3J0", intIn.INT_IN)
    End Sub

    <Fact>
    Public Sub Track2TakesThePlaceOfTheCardNumber()
        Dim intIn As CIntIn = NewIntIn()
        intIn.CardNumber = "4580123412341234"
        intIn.Track2 = "4580123412341234=2812"
        intIn.BuildINT_INWithTrack2()
        ' The track-2 build writes A with the track in place of B with the card number.
        Assert.StartsWith("A4580123412341234=2812C0", intIn.INT_IN)
        intIn.BuildINT_IN()
        Assert.StartsWith("B4580123412341234C0", intIn.INT_IN)
    End Sub

    <Fact>
    Public Sub IdIsPaddedAndLeftOutFor0AndSpacesKeepE()
        Dim intIn As CIntIn = NewIntIn()
        intIn.ID = 42
        intIn.AuthorizationNumber = "  "
        intIn.CardNumber = "  "
        intIn.BuildINT_IN()
        ' ID 42 is padded to nine digits after Y. An authorization number of spaces still writes E
        ' with those spaces, while a card number of spaces writes no B.
        Assert.Equal("C0D000000E  J0S0880001Y000000042", intIn.INT_IN)

        intIn.ID = 0
        intIn.BuildINT_IN()
        Assert.EndsWith("S0880001", intIn.INT_IN)
    End Sub
End Class
