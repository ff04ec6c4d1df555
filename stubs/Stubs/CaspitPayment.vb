Imports System.Xml.Linq

Namespace CaspitPayment

    ''' <summary>
    ''' Stand-in for CaspitPayment's Request, which is not to be had here: the request fields the
    ''' program's commands set, written out as XML by GetXml.
    ''' </summary>
    Public Class Request
        Public Property Command As String
        Public Property RequestId As String
        Public Property TerminalId As String
        Public Property TimeoutInSeconds As String
        Public Property TermNo As String
        Public Property Language As String
        Public Property Line1 As String
        Public Property Line2 As String
        Public Property Line3 As String
        Public Property Line4 As String
        Public Property Align1 As String
        Public Property Align2 As String
        Public Property Align3 As String
        Public Property Align4 As String
        Public Property Amount As String
        Public Property Surcharge As String
        Public Property Action As String
        Public Property SubCommand As String
        Public Property Address As String
        Public Property TranStepsAddress As String
        Public Property MustTranSteps As String
        Public Property EnableTranSteps As String
        Public Property XField As String
        Public Property CheckShva As String
        Public Property CheckSwitch As String
        Public Property CheckCaspitHost As String
        Public Property CheckTMS As String
        Public Property CheckCertServer As String
        Public Property CheckReportServer As String

        ''' <summary>
        ''' Writes a Request element with one child per property that is not Nothing, in the order
        ''' above. An empty string gives an empty element.
        ''' </summary>
        Public Function GetXml() As String
            Dim fields As String(,) = {
                {"Command", Command}, {"RequestId", RequestId}, {"TerminalId", TerminalId},
                {"TimeoutInSeconds", TimeoutInSeconds}, {"TermNo", TermNo}, {"Language", Language},
                {"Line1", Line1}, {"Line2", Line2}, {"Line3", Line3}, {"Line4", Line4},
                {"Align1", Align1}, {"Align2", Align2}, {"Align3", Align3}, {"Align4", Align4},
                {"Amount", Amount}, {"Surcharge", Surcharge}, {"Action", Action},
                {"SubCommand", SubCommand}, {"Address", Address}, {"TranStepsAddress", TranStepsAddress},
                {"MustTranSteps", MustTranSteps}, {"EnableTranSteps", EnableTranSteps}, {"XField", XField},
                {"CheckShva", CheckShva}, {"CheckSwitch", CheckSwitch}, {"CheckCaspitHost", CheckCaspitHost},
                {"CheckTMS", CheckTMS}, {"CheckCertServer", CheckCertServer}, {"CheckReportServer", CheckReportServer}}
            Dim root As New XElement("Request")
            For i As Integer = 0 To fields.GetLength(0) - 1
                If fields(i, 1) IsNot Nothing Then root.Add(New XElement(fields(i, 0), fields(i, 1)))
            Next
            Return root.ToString()
        End Function
    End Class

    ''' <summary>
    ''' Stand-in for CaspitPayment's GlobalObject: carries the pinpad's response XML back.
    ''' </summary>
    Public Class GlobalObject
        Public Property Xml As String
    End Class

    ''' <summary>
    ''' Stand-in for CaspitPayment's RequestTreatment: hands each request to the one pinpad
    ''' stand-in that the whole program shares.
    ''' </summary>
    Public Class RequestTreatment

        ''' <summary>
        ''' Sends request.GetXml() as PerformingTransactionXml does and puts the answer into
        ''' output.Xml.
        ''' </summary>
        Public Function PerformingTransactionObj(request As Request, output As GlobalObject) As Integer
            Dim response As String = ""
            Dim rc As Integer = PerformingTransactionXml(request.GetXml(), response)
            output.Xml = response
            Return rc
        End Function

        ''' <summary>
        ''' Returns 0 when the pinpad answered, whatever result code the answer holds.
        ''' </summary>
        Public Function PerformingTransactionXml(xml As String, ByRef response As String) As Integer
            Return PinpadStandIn.Answer(xml, response)
        End Function

    End Class

End Namespace
