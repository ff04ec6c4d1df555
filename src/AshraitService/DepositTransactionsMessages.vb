' Defines the SOAP request and response messages for three deposit operations,
' DepositTransactions, DepositTransactionsEx and DepositTransactionsEx2, for use with WCF. Each
' operation has a request class and a response class that each hold a single Body field. Each Body
' is a data contract whose fields become ordered child elements. Because the message contracts are
' unwrapped, the Body element, named by its MessageBodyMember attribute, sits directly inside the
' SOAP body with no outer operation element. A caller fills a request Body with its strings and
' transaction data, passes it to the matching request class, and reads the integer results from
' the matching response Body.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace AshraitService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DepositTransactionsEx2Request
        
        ''' <summary>
        ''' With IsWrapped false there is no extra wrapper element, so this Name and Namespace alone
        ''' decide the XML element that carries the request data; changing either changes the
        ''' element the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DepositTransactionsEx2", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.DepositTransactionsEx2RequestBody
        
        ''' <summary>
        ''' A request built this way carries no body data until Body is assigned, since Body is its
        ''' only member.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given reference without any check, so passing Nothing leaves Body unset just
        ''' as the parameterless constructor does.
        ''' </summary>
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.DepositTransactionsEx2RequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class DepositTransactionsEx2RequestBody
        
        ''' <summary>
        ''' Order fixes each member's position in the XML, 0 first, and the serializer expects that
        ''' sequence when reading. With EmitDefaultValue false, a string left as Nothing is left out
        ''' of the message entirely instead of being written as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' TransArr here is a single String, unlike the ArrayOfString used by the
        ''' DepositTransactions and DepositTransactionsEx request bodies, so data prepared for one
        ''' of those operations cannot be passed unchanged to this one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransArr As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the four arguments in the same sequence as their serialization Order and does no
        ''' validation. Any argument passed as Nothing is simply dropped from the XML because of
        ''' EmitDefaultValue false.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransArr As String)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransArr = TransArr
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DepositTransactionsEx2Response
        
        ''' <summary>
        ''' When a reply is read, its body element is matched against this Name and Namespace to
        ''' fill Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DepositTransactionsEx2Response", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.DepositTransactionsEx2ResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets a response be assembled directly from a body, for example when building a reply by
        ''' hand rather than reading one from the wire.
        ''' </summary>
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.DepositTransactionsEx2ResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class DepositTransactionsEx2ResponseBody
        
        ''' <summary>
        ''' The integer members keep the default EmitDefaultValue, so a zero is still written out.
        ''' When reading, a missing element leaves the field at 0, which cannot be told apart from a
        ''' received 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public DepositTransactionsEx2Result As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public ReferenceNumber As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public TotalDebit As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public TotalCredit As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public TotalNumber As Integer
        
        ''' <summary>
        ''' TransErrRes is the only string in any of the response bodies and the only response
        ''' member that is omitted when Nothing. If the reply lacks it, the field stays Nothing, so
        ''' check it before use.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public TransErrRes As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns each argument to the field of the same name. The parameter sequence follows
        ''' serialization Order 0 to 5, which makes it easy to compare against the XML element
        ''' order.
        ''' </summary>
        Public Sub New(ByVal DepositTransactionsEx2Result As Integer, ByVal ReferenceNumber As Integer, ByVal TotalDebit As Integer, ByVal TotalCredit As Integer, ByVal TotalNumber As Integer, ByVal TransErrRes As String)
            MyBase.New
            Me.DepositTransactionsEx2Result = DepositTransactionsEx2Result
            Me.ReferenceNumber = ReferenceNumber
            Me.TotalDebit = TotalDebit
            Me.TotalCredit = TotalCredit
            Me.TotalNumber = TotalNumber
            Me.TransErrRes = TransErrRes
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DepositTransactionsExRequest
        
        ''' <summary>
        ''' Names the body element DepositTransactionsEx. On the wire, the Ex and Ex2 requests
        ''' differ in this element name and in how TransArr is serialized.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DepositTransactionsEx", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.DepositTransactionsExRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.DepositTransactionsExRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class DepositTransactionsExRequestBody
        
        ''' <summary>
        ''' The first three members match the other two request bodies in name, type, Order and
        ''' EmitDefaultValue, so code filling them can be shared across operations.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' Because TransArr is a reference type with EmitDefaultValue false, leaving it Nothing
        ''' removes the element. When it is set, its inner layout comes from the ArrayOfString
        ''' contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransArr As SmartRetailTester.AshraitService.ArrayOfString
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Same argument order as the Ex2 constructor, but TransArr takes an ArrayOfString instead
        ''' of a String.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransArr As SmartRetailTester.AshraitService.ArrayOfString)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransArr = TransArr
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DepositTransactionsExResponse
        
        ''' <summary>
        ''' The reply element for this operation is expected under this Name in the shared
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DepositTransactionsExResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.DepositTransactionsExResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.DepositTransactionsExResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class DepositTransactionsExResponseBody
        
        ''' <summary>
        ''' This body has the same five integer members and Order values as the Ex2 response body,
        ''' apart from the name of the first field, and it lacks TransErrRes. Code reading Order 0
        ''' to 4 can therefore treat both alike.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public DepositTransactionsExResult As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public ReferenceNumber As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public TotalDebit As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public TotalCredit As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public TotalNumber As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets all five integers. Every one of them is emitted when the body is written, including
        ''' zeros.
        ''' </summary>
        Public Sub New(ByVal DepositTransactionsExResult As Integer, ByVal ReferenceNumber As Integer, ByVal TotalDebit As Integer, ByVal TotalCredit As Integer, ByVal TotalNumber As Integer)
            MyBase.New
            Me.DepositTransactionsExResult = DepositTransactionsExResult
            Me.ReferenceNumber = ReferenceNumber
            Me.TotalDebit = TotalDebit
            Me.TotalCredit = TotalCredit
            Me.TotalNumber = TotalNumber
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DepositTransactionsRequest
        
        ''' <summary>
        ''' The plain DepositTransactions operation follows the same unwrapped pattern, with the
        ''' operation name as the body element name and no suffix.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DepositTransactions", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.DepositTransactionsRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.DepositTransactionsRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class DepositTransactionsRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MerchantNumber As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public UserName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Password As String
        
        ''' <summary>
        ''' TransArr has the same ArrayOfString type as in the Ex request body, so one instance can
        ''' be assigned to both bodies.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransArr As SmartRetailTester.AshraitService.ArrayOfString
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Identical in shape to the Ex request body constructor; only the wrapping request class,
        ''' and so the element name, differs.
        ''' </summary>
        Public Sub New(ByVal MerchantNumber As String, ByVal UserName As String, ByVal Password As String, ByVal TransArr As SmartRetailTester.AshraitService.ArrayOfString)
            MyBase.New
            Me.MerchantNumber = MerchantNumber
            Me.UserName = UserName
            Me.Password = Password
            Me.TransArr = TransArr
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DepositTransactionsResponse
        
        ''' <summary>
        ''' Reading a reply fills Body from the element with this Name in the shared namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DepositTransactionsResponse", [Namespace]:="http://shva.co.il/xmlwebservices/", Order:=0)>  _
        Public Body As SmartRetailTester.AshraitService.DepositTransactionsResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As SmartRetailTester.AshraitService.DepositTransactionsResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.3.1.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://shva.co.il/xmlwebservices/")>  _
    Partial Public Class DepositTransactionsResponseBody
        
        ''' <summary>
        ''' DepositTransactionsResult is the only member of this response. Unlike the Ex and Ex2
        ''' responses, it carries no reference number and no totals, so a caller that needs those
        ''' has to read them from one of the other two operations.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public DepositTransactionsResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the single result. The parameterless constructor leaves it at 0, the same value
        ''' that a missing element would give on reading.
        ''' </summary>
        Public Sub New(ByVal DepositTransactionsResult As Integer)
            MyBase.New
            Me.DepositTransactionsResult = DepositTransactionsResult
        End Sub
    End Class
End Namespace
