Imports System.Runtime.Serialization
Imports System.IO
Imports SmartRetailTester.AshraitService

''' <summary>
''' Checks parts that need no device: response parsing, Hebrew reversal and the service body's
''' serialization. It still inherits FormTest, so the shared form and Config.ini are set back around
''' each test.
''' </summary>
Public Class BuildTests
    Inherits FormTest

    <Fact>
    Public Sub ParseResponseXmlGivesEmptyAndUnreadableCodes()
        Dim command As New Classes.Commands.CommandZennotraMiniDisplay
        command.ResponseXML = ""
        ' Empty text and text cut off inside an element give different codes: empty gives 10053,
        ' cut-off XML gives 20022.
        Assert.Equal(10053, command.ParseResponseXml())
        command.ResponseXML = "<Response><ResultCode>"
        Assert.Equal(20022, command.ParseResponseXml())
    End Sub

    <Fact>
    Public Sub HebrewReverseKeepsAmountsAndLatinWordsInOrder()
        ' The letters of the reversed Hebrew word are put right and the word order is flipped,
        ' while 15.00 and ILS keep their own order: ILS 15.00 םוכס becomes סכום 15.00 ILS.
        Assert.Equal("סכום 15.00 ILS", HebrewReverse("ILS 15.00 םוכס"))
        Assert.Equal("Terminal 0880001", HebrewReverse("Terminal 0880001"))
    End Sub

    <Fact>
    Public Sub ServiceBodySerializesInOrderAndLeavesOutNothing()
        Dim body As New DepositTransactionsExRequestBody("123", Nothing, "secret", New ArrayOfString From {"T1", "T2"})
        Dim stream As New MemoryStream
        Call New DataContractSerializer(GetType(DepositTransactionsExRequestBody)).WriteObject(stream, body)
        stream.Position = 0
        Dim xml As XElement = XElement.Load(stream)
        Dim ns As XNamespace = "http://shva.co.il/xmlwebservices/"
        ' The second constructor argument is Nothing and no element appears for it. Only the three
        ' set members come out, in this order.
        Assert.Equal({"MerchantNumber", "Password", "TransArr"}, xml.Elements().Select(Function(e) e.Name.LocalName).ToArray())
        Assert.Equal({"T1", "T2"}, xml.Element(ns + "TransArr").Elements(ns + "string").Select(Function(e) e.Value).ToArray())
        stream.Position = 0
        Dim back As DepositTransactionsExRequestBody = CType(New DataContractSerializer(GetType(DepositTransactionsExRequestBody)).ReadObject(stream), DepositTransactionsExRequestBody)
        Assert.Equal({"T1", "T2"}, back.TransArr.ToArray())
    End Sub
End Class
