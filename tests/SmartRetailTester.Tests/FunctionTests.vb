Imports CaspitPayment
Imports Functions = CEnums.Functions

''' <summary>
''' Each test picks one function through Execute on the shared form, with PinpadStandIn restarted by
''' FormTest's constructor. It then reads what was sent from txtRequestXML and what came back from
''' txtResponse or the viewer.
''' </summary>
Public Class FunctionTests
    Inherits FormTest

    <Fact>
    Public Sub DisplayShowsTheLinesAndThePinpadsAnswer()
        FunctionInput.Line1 = "Hello"
        Assert.Equal(0, Execute(Functions.ZennotraMiniDisplay))
        Assert.Equal("Success", Form.ResultDescription)
        Assert.Equal("Hello", XElement.Parse(Form.txtRequestXML.Text).Element("Line1").Value)
        Dim response As XElement = XElement.Parse(Form.txtResponse.Text)
        Assert.Equal("0", response.Element("ResultCode").Value)
        ' The pinpad answers with the request id taken from the form's TextBoxRequestId, so this
        ' checks that the form's box and the sent request agree.
        Assert.Equal(Form.TextBoxRequestId.Text, response.Element("RequestId").Value)
    End Sub

    <Fact>
    Public Sub InputPromptsWithItsLines()
        FunctionInput.Line2 = "Enter code"
        ' Only Line2 is set here; the other lines stay as the fresh CFunctionInput from the
        ' constructor leaves them.
        Assert.Equal(0, Execute(Functions.ZennotraMiniInput))
        Assert.Equal("0", XElement.Parse(Form.txtResponse.Text).Element("ResultCode").Value)
    End Sub

    <Fact>
    Public Sub GenericPingSendsTheAddressAndWithoutOneGetsThePinpadsCode()
        FunctionInput.SubCommand = CEnums.SubCommand.Ping
        FunctionInput.PingAddress = "127.0.0.1"
        Assert.Equal(0, Execute(Functions.ZennotraMiniGeneric))
        Assert.Equal("127.0.0.1", XElement.Parse(Form.txtResponse.Text).Element("Address").Value)

        ' An empty address leaves the Address element out of the request altogether. The pinpad
        ' then answers a non-zero code, the description becomes Result code followed by that
        ' number, and the response box stays empty.
        FunctionInput.PingAddress = ""
        Dim rc As Integer = Execute(Functions.ZennotraMiniGeneric)
        Assert.NotEqual(0, rc)
        Assert.Equal("Result code " & rc, Form.ResultDescription)
        Assert.Null(XElement.Parse(Form.txtRequestXML.Text).Element("Address"))
        Assert.Equal("", Form.txtResponse.Text)
    End Sub

    <Fact>
    Public Sub CommitSendsTheFormsRequestIdAndGetsAUid()
        ' RequestId comes from the form's text box, not from FunctionInput, and the pinpad answers
        ' it back unchanged.
        Form.TextBoxRequestId.Text = "20261215120000"
        FunctionInput.Amount = 1500
        Assert.Equal(0, Execute(Functions.ZennotraMiniCommit))
        Dim response As XElement = XElement.Parse(Form.txtResponse.Text)
        Assert.Equal("20261215120000", response.Element("RequestId").Value)
        Assert.NotEmpty(response.Element("Uid").Value)
    End Sub

    <Fact>
    Public Sub ConfigurationSetSendsTheStepFlagsAndAReadGetsThemBack()
        Form.CheckBoxSetPinPadConfiguration2.Checked = True
        FunctionInput.EnableTranSteps = True
        FunctionInput.MustTranSteps = False
        FunctionInput.TranStepsAddress = "steps.local"
        Assert.Equal(0, Execute(Functions.ZennotraMiniPinPadConfiguration))
        Dim request As XElement = XElement.Parse(Form.txtRequestXML.Text)
        Assert.Equal("1", request.Element("EnableTranSteps").Value)
        Assert.Equal("0", request.Element("MustTranSteps").Value)
        Assert.Equal("steps.local", request.Element("TranStepsAddress").Value)

        ' With the set box cleared, the flags go out empty and the call only reads. The values
        ' still seen come from the set made above, because the pinpad keeps its configuration
        ' until the next Restart in the constructor.
        Form.CheckBoxSetPinPadConfiguration2.Checked = False
        Assert.Equal(0, Execute(Functions.ZennotraMiniPinPadConfiguration))
        Assert.Equal("", XElement.Parse(Form.txtRequestXML.Text).Element("EnableTranSteps").Value)
        Assert.Equal("1", Viewer().Element("EnableTranSteps").Value)
        Assert.Equal("steps.local", Viewer().Element("TranStepsAddress").Value)
        Assert.Equal("0880001", Viewer().Element("TerminalId").Value)
    End Sub

    <Fact>
    Public Sub ConfigurationWithoutTerminalIdSendsNoTerminalIdNorSetFields()
        ' Without a terminal id, both TerminalId and the set fields go out empty even though the
        ' set box is checked and EnableTranSteps is True. The answer then carries no TerminalId.
        Form.CheckBoxGetPinPadConfigurationWithoutTerminalId2.Checked = True
        Form.CheckBoxSetPinPadConfiguration2.Checked = True
        FunctionInput.EnableTranSteps = True
        Assert.Equal(0, Execute(Functions.ZennotraMiniPinPadConfiguration))
        Dim request As XElement = XElement.Parse(Form.txtRequestXML.Text)
        Assert.Equal("", request.Element("TerminalId").Value)
        Assert.Equal("", request.Element("EnableTranSteps").Value)
        Assert.Null(Viewer().Element("TerminalId"))
    End Sub

    <Fact>
    Public Sub QueryBeforeAPaymentShowsNoReceiptsAndAfterOneShowsBoth()
        ' The constructor restarted the pinpad, so before any commit in this test it has no
        ' transaction: the query fails and no receipt is shown.
        Dim rc As Integer = Execute(Functions.ZennotraMiniTransactionQuery)
        Assert.NotEqual(0, rc)
        Assert.Equal("", Form.txtCustomerReceipt.Text)

        Form.TextBoxRequestId.Text = "R1"
        FunctionInput.Amount = 1500
        Execute(Functions.ZennotraMiniCommit)
        Dim uid As String = XElement.Parse(Form.txtResponse.Text).Element("Uid").Value
        Assert.Equal(0, Execute(Functions.ZennotraMiniTransactionQuery))
        ' The query asks for LAST rather than the form's R1. The amount 1500 is shown in
        ' hundredths, as 15.00.
        Assert.Equal("LAST", XElement.Parse(Form.txtRequestXML.Text).Element("RequestId").Value)
        Assert.Contains("העתק ללקוח", Form.txtCustomerReceipt.Text)
        Assert.Contains("סכום 15.00", Form.txtCustomerReceipt.Text)
        Assert.Contains("Uid " & uid, Form.txtCustomerReceipt.Text)
        Assert.Contains("העתק לסוחר", Form.txtMerchantReceipt.Text)
    End Sub

    <Fact>
    Public Sub CheckPinPadConnectionAnswersForTheChosenHosts()
        FunctionInput.CheckShva = True
        FunctionInput.CheckTms = True
        Assert.Equal(0, Execute(Functions.CheckPinPadConnection))
        Dim response As XElement = XElement.Parse(Form.txtResponse.Text)
        Assert.Equal("0", response.Element("Shva").Value)
        Assert.Equal("0", response.Element("TMS").Value)
        ' Only Shva and TMS were asked for, and no Switch element comes back.
        Assert.Null(response.Element("Switch"))
    End Sub

    <Fact>
    Public Sub SwipeShowsTheCardsTrack2()
        Assert.Equal(0, Execute(Functions.Swipe))
        ' Swipe sends 001 as TerminalId, where the payment and configuration requests send
        ' 0880001.
        Assert.Equal("001", XElement.Parse(Form.txtRequestXML.Text).Element("TerminalId").Value)
        Assert.NotEmpty(Viewer().Element("Track2").Value)
    End Sub

    <Fact>
    Public Sub PaymentShowsUidAndBothReceipts()
        FunctionInput.Amount = 2550
        FunctionInput.CurrencyCode = CEnums.EnuCurrencyCode.Shekel
        FunctionInput.TransactionType = "1"
        Assert.Equal(0, Execute(Functions.PaymentSyncPcl))
        Dim request As XElement = XElement.Parse(Form.txtRequestXML.Text)
        Assert.Equal("PaymentSyncPcl", request.Element("Command").Value)
        Assert.Equal("0880001", request.Element("TerminalId").Value)
        Assert.NotEmpty(Form.txtTransactionId.Text)
        ' 2550 shows as 25.50, and the merchant copy carries the same Uid that the form shows as
        ' its transaction id.
        Assert.Contains("סכום 25.50", Form.txtCustomerReceipt.Text)
        Assert.Contains("Currency ILS", Form.txtCustomerReceipt.Text)
        Assert.Contains("Uid " & Form.txtTransactionId.Text, Form.txtMerchantReceipt.Text)
    End Sub

    <Fact>
    Public Sub BuildOnlyShowsTheRequestAndSendsNothing()
        FunctionInput.IsBuildXmlOnly = True
        FunctionInput.Amount = 1500
        Assert.Equal(0, Execute(Functions.PaymentSyncPcl))
        Assert.Equal("PaymentSyncPcl", XElement.Parse(Form.txtRequestXML.Text).Element("Command").Value)
        ' With IsBuildXmlOnly the request is built and logged but not sent, so the viewer stays
        ' empty. The query below failing shows that no payment reached the pinpad.
        Assert.Contains("<Command>PaymentSyncPcl</Command>", Form.txtLog.Text)
        Assert.Equal("", Form.txtXmlViewer.Text)

        FunctionInput.IsBuildXmlOnly = False
        Assert.NotEqual(0, Execute(Functions.ZennotraMiniTransactionQuery))
    End Sub

    <Theory>
    <InlineData(GetType(Classes.Commands.CommandZennotraMiniDisplay))>
    <InlineData(GetType(Classes.Commands.CommandZennotraMiniInput))>
    <InlineData(GetType(Classes.Commands.CommandZennotraMiniGeneric))>
    <InlineData(GetType(Classes.Commands.CommandZennotraMiniCommit))>
    <InlineData(GetType(Classes.Commands.CommandZennotraMiniTransactionQuery))>
    <InlineData(GetType(Classes.Commands.CommandCheckPinPadConnection))>
    <InlineData(GetType(Classes.Commands.CommandSwipe))>
    <InlineData(GetType(Classes.Commands.CommandPaymentSyncPcl))>
    Public Sub ARequestThePinpadCannotReadGivesThePinpadsCode(command As Type)
        ' Text that isn't XML goes to the pinpad through ExecuteXml, and each command returns the
        ' pinpad's code 1 as it is.
        Assert.Equal(1, CType(Activator.CreateInstance(command), Interfaces.ICommand).ExecuteXml("not xml"))
    End Sub
End Class
